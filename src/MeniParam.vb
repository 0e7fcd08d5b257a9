''' <summary>
''' Menu settings taken at start-up, after sign-in and TekParam.OderdiMenija: builds the menu
''' definitions of MeniDef for the program variant (P/K/2/R) and country, and picks the menu set
''' that Konfig.xml (MeniProdDali) or the MAG= argument ask for. mdiPrv's menu, toolbar and tile
''' menu are drawn from the set picked here.
''' </summary>
Public Class MeniParam

    Private Shared bMdiMeni()() As String
    Private Shared bKvadrMeni()() As String
    Private Shared bToolMeni() As String
    Private Shared bToolSliki() As String

    Public Shared Sub ZemiOdKonfig()
        ' InicDefMenija reads the variant, the country, KonfPL ImaProgrami/FirmaRPT and Konfig
        ' DaliRabPL and MeniProdMatDok.
        MeniDef.InicDefMenija()
        ' The toolbar keeps only keys that some main menu of this variant holds, e.g. no a-plata
        ' in the HR-only (K) variant.
        MeniDef.ReduciranToolBar()
        ' InicDefMenija drops the image map, so it is filled again here.
        MeniDef.InicSlikiMap()

        bToolMeni = MeniDef.ToolMeniDefinicija
        bToolSliki = MeniDef.ToolMeniSliki
        If Zemi.MeniProdDali = "D" Then
            ' Production set: mdiPrv does not show the toolbar in this case.
            bMdiMeni = MeniDef.MdiMeniSamoProdDefinicija
            bKvadrMeni = MeniDef.KvadrMeniSamoProdDefinicija
        ElseIf modPrv.SpecMeniMag = "D" Then
            ' MAG=D: the reduced set (system and help menus only, an empty toolbar).
            bMdiMeni = MeniDef.MdiMeniSamoXDefinicija
            bKvadrMeni = MeniDef.KvadrMeniSamoXDefinicija
            bToolMeni = MeniDef.ToolMeniSamoXDefinicija
            bToolSliki = bToolMeni
        Else
            bMdiMeni = MeniDef.MdiMeniDefinicija
            bKvadrMeni = MeniDef.KvadrMeniDefinicija
        End If
    End Sub

    Public Shared ReadOnly Property MdiMeni() As String()()
        Get
            Return bMdiMeni
        End Get
    End Property

    Public Shared ReadOnly Property KvadrMeni() As String()()
        Get
            Return bKvadrMeni
        End Get
    End Property

    ''' <summary>
    ''' Toolbar keys; ToolSliki holds the image code for the same position.
    ''' </summary>
    Public Shared ReadOnly Property ToolMeni() As String()
        Get
            Return bToolMeni
        End Get
    End Property

    Public Shared ReadOnly Property ToolSliki() As String()
        Get
            Return bToolSliki
        End Get
    End Property

End Class
