''' <summary>
''' Edits a record keyed by a year on a MaskOpst-based screen. The constructor hands the record to
''' the base and builds a Kluc year key tied to the navigation buttons. NacrtajEkran places the year
''' and Dan_Osl fields, and adds the Dan_Osl_Volonteri field when the country setting is not "KS".
''' When the record raises DodeliOdObj, its numeric values are turned into text with ObjVoStr, and
''' each numeric box's Validated handler converts its text back with ObjVoDec and stores it. The
''' year box is only range-checked on validation, not written back here. OdPocetok resets the
''' record, refreshes the boxes and focuses the year.
''' </summary>
Public Class MaskPodGod
    Inherits MaskOpst

#Region " Windows Form Designer generated code "

    Public Sub New(ByVal LokObj As BazaPodGod, ByVal AktMoznost As String)
        MyBase.New(LokObj, AktMoznost)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        MojPodGod = LokObj
        txtGodina = New Kluc("PodGod", MojPodGod, cmdNazad, cmdNapred, cmdPrv, cmdPosleden)
    End Sub

#End Region

    Private WithEvents MojPodGod As BazaPodGod

    Private GreskaProv As New ErrorProvider
    Private lblGodina As New Label
    Private lblDan_Osl As New Label
    Private lblDan_Osl_Volonteri As New Label
    Private lblMes_Bruto_Limit1 As New Label
    Private lblMes_Bruto_Limit2 As New Label
    Private WithEvents txtDan_Osl As New NumTextBox
    Private WithEvents txtDan_Osl_Volonteri As New NumTextBox
    Private WithEvents txtMes_Bruto_Limit1 As New NumTextBox
    Private WithEvents txtMes_Bruto_Limit2 As New NumTextBox
    Private grboxOsn As New GroupBox
    Private WithEvents txtGodina As Kluc
    Private sPoraka As String = ""

    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me
        OpstiPodatociForma("meni-podgr", 550, LorriBex.fontTekNum, 9)
        SetirajParamForma(LorriBex.TipoviMaski.Mala)
        NovGroup(grboxOsn)
        DodPole("m-godina", 4, lblGodina, txtGodina)
        DodPole("m-danosl", 5, lblDan_Osl, txtDan_Osl)
        ' When this field is not placed, its box is still filled by MojPodGod_DodeliOdObj and its
        ' handler still stores its text.
        If TekParam.Drzava <> "KS" Then
            DodPole("m-danoslvolonteri", 5, lblDan_Osl_Volonteri, txtDan_Osl_Volonteri)
        End If
        NadoluTekMe(0.2)
        ZavrsiGroup(624)
    End Sub

    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = txtGodina
    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return 500
    End Function

    ''' <summary>
    ''' Odnovo runs before the refresh so the boxes show the reset values rather than those of the
    ''' previous record.
    ''' </summary>
    Protected Overrides Sub OdPocetok()
        MojPodGod.Odnovo()
        MojPodGod_DodeliOdObj()
        If txtGodina.Visible And txtGodina.Enabled Then
            Me.ActiveControl = txtGodina
        End If
    End Sub

    Private Sub MojPodGod_DodeliOdObj() Handles MojPodGod.DodeliOdObj
        With MojPodGod
            txtGodina.Text = .Godina
            txtDan_Osl.Text = ObjVoStr(.Dan_Osl)
            txtMes_Bruto_Limit1.Text = ObjVoStr(.Mes_Bruto_Limit1)
            txtMes_Bruto_Limit2.Text = ObjVoStr(.Mes_Bruto_Limit2)
            txtDan_Osl_Volonteri.Text = ObjVoStr(.Dan_Osl_Volonteri)
        End With
    End Sub

    Private Sub txtGodina_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGodina.Validated
        ' The bounds are inclusive: 1990 and 2050 pass, while 1989 or 2051 shows the message and
        ' puts focus back on the year box.
        If ObjVoInt(txtGodina.Text) < 1990 Or ObjVoInt(txtGodina.Text) > 2050 Then
            MsgBox("Vnesenata godina treba da e od 1990 do 2050")
            txtGodina.Focus()
        End If
    End Sub

    Private Sub txtDan_Osl_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDan_Osl.Validated
        ' The text is converted with ObjVoDec before storing, the reverse of the ObjVoStr
        ' conversion used when the boxes are filled.
        MojPodGod.Dan_Osl = ObjVoDec(txtDan_Osl.Text)
    End Sub

    Private Sub txtMes_Bruto_Limit1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMes_Bruto_Limit1.Validated
        MojPodGod.Mes_Bruto_Limit1 = ObjVoDec(txtMes_Bruto_Limit1.Text)
    End Sub

    Private Sub txtMes_Bruto_Limit2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMes_Bruto_Limit2.Validated
        MojPodGod.Mes_Bruto_Limit2 = ObjVoDec(txtMes_Bruto_Limit2.Text)
    End Sub

    Private Sub txtDan_Osl_Volonteri_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDan_Osl_Volonteri.Validated
        MojPodGod.Dan_Osl_Volonteri = ObjVoDec(txtDan_Osl_Volonteri.Text)
    End Sub

    Protected Overrides Function DefMeniLevo() As String()
        Return New String() {"a-pregpgr", "a-grupi", "a-pregpgr"}
    End Function
End Class
