' Collects parameters for a single report, IzvIzvestai.PreglTopListaBoled: a company, a from/to
' year-month range, a unit code and a checked list of items. NacrtajEkran lays out the fields.
' DrugoLoad selects the default company, fills the checked list from a stored procedure and checks
' btnEkran. IzvrsiPrikaz first passes the unit and company to ProveriPrivil and runs the report
' only if that returns True. As in PodgStatIzv, the first validation of the company picker
' prefills the end year-month from the company record.
Imports System.Windows.Forms
Public Class PodgTopListaBoled
    Inherits PodgOpst


    Private GreskaProv As New ErrorProvider

	Private lblSifra_Firma As New Label
	Private lblIme_Firma As New Label
    Private WithEvents lstSifra_Firma As New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)

	Private lblSifra_Oe As New Label
	Private lblIme_Oe As New Label
	''' <summary>
	''' Unit code field bound to "OrgEd", 6 characters wide, with its name shown in lblIme_Oe.
	''' </summary>
	Private WithEvents txtOe As New BridanoSifra("OrgEd", 6, lblIme_Oe, Nothing)

	Private lblSif_Zarab As New Label
	Private lblIme_Zarab As New Label
	Private WithEvents lstSif_Zarab As New OpstChkListBox

	Private lblDatDo As New Label
	Private WithEvents txtDatDo As New txtGodinaMesec(GreskaProv)

	Private lblDatOd As New Label
	''' <summary>
	''' Both year-month fields share GreskaProv for error display.
	''' </summary>
	Private WithEvents txtDatOd As New txtGodinaMesec(GreskaProv)
    Private grboxRabMesto As New GroupBox
    ''' <summary>
    ''' Stays True only until the company picker first validates, so the end-date prefill runs once.
    ''' </summary>
    Private wPrvoVl As Boolean = True
    Public Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.
    End Sub
    Protected Overrides Function DaliMozePrekin() As Boolean
        Return True
    End Function
    Protected Overrides Function ImeInterno() As String
        Return modPrv.ImeNaUserot & "PodgSpisokOdrZarab"

    End Function
    Protected Overrides Function ImeIzvestaj() As String
        Return ""

    End Function
    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me
        OpstiPodatociForma("", Me.Height, LorriBex.fontTekNum, 9, 550)
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)
        NovContainer(Me.pnlLev)
        NovBezGroup()
        NadoluTekMe()
        DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblIme_Firma, 10)
        DodPoleMe("m-godmesod", 8, lblDatOd, Me.txtDatOd)
        DodPoleMe("m-godmesdo", 8, lblDatDo, Me.txtDatDo)
        'tOrgEd m-sifoe
        DodPoleOpisMe("m-sifoe", 6, lblSifra_Oe, txtOe, lblIme_Oe, 10)
        ZavrsiNovBezGroup()
        NovGroup(grboxRabMesto, Me.pnlLev, "Zarabotki")
        DodPole("", 20, lblSif_Zarab, lstSif_Zarab)
        ZavrsiGroup(380)
        NovContainer(Me.pnlDesen)
        DefContainer()
    End Sub

    Private Sub IminjataPostavi()

    End Sub

    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = Me.lstSifra_Firma
        If TekParam.DefFirma <> "" Then
            Me.lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
        End If
        IminjataPostavi()

        ' The list and its group get a fixed size after the layout in NacrtajEkran has run.
        lstSif_Zarab.Width = 200
        lstSif_Zarab.Height = 70
        grboxRabMesto.Height = 100
        ' Items come from the stored procedure pl_PreglBoled called with "-1", and each entry
        ' shows its ime_zarab column.
        lstSif_Zarab.PopolLstOdProcedura("pl_PreglBoled", "ime_zarab", "-1")

        ' Checks the base form's btnEkran option each time the form loads.
        btnEkran.Checked = True
    End Sub
    Protected Overrides Function TocnaVisina() As Integer
        Return ZgolemenaVisina(2.9)
    End Function 'TocnaVisina
    Protected Overrides Sub NaknPoPotv()
        Me.ActiveControl = Me.lstSifra_Firma
    End Sub
    ''' <summary>
    ''' Reads the checked items before posting the company. The company is posted even when
    ''' ProveriPrivil then rejects the unit and company pair and no report runs.
    ''' </summary>
    Protected Overrides Sub IzvrsiPrikaz()
        Dim Stroj As String

        Stroj = lstSif_Zarab.DajCekiraniPoNovo()

        UnvFunkcii.PostTekFirma(Me.lstSifra_Firma.SelektiranaSifra())

        If Not ProveriPrivil(Me.txtOe.Text(), Me.lstSifra_Firma.SelektiranaSifra()) Then
            Exit Sub
        End If

        ' The argument order is company, from-date, unit, checked items and then the to-date last.
        IzvIzvestai.PreglTopListaBoled(Me.KadeIzv, Me.lstSifra_Firma.SelektiranaSifra(), Me.txtDatOd.Text, Me.txtOE.Text, Stroj, Me.txtDatDo.Text)
    End Sub
    Protected Overrides Function DefMeniLevo() As String()
        Return New String() {"", "a-vlizl", "a-prisutnost", "a-popravivlizl", "a-rabkalendar", "a-pregvlzil", _
            "a-rekapsati", "a-edenkod", "h-F8p", "h-F11", "h-F12"}
    End Function

    ''' <summary>
    ''' Loads the company as an existing record and copies a non-empty stored year-month into
    ''' txtDatDo only; txtDatOd is left unchanged.
    ''' </summary>
    Private Sub lstSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifra_Firma.Validated
        If wPrvoVl = True Then
            Dim bf As New BazaFirmi
            If bf.Podigni(lstSifra_Firma.SelektiranaSifra(), PodigniOpcii.Postoecki) Then
                If bf.Tek_GodMes_Pres <> "" Then
                    txtDatDo.Text = bf.Tek_GodMes_Pres
                End If
            End If
            ' Cleared whether or not the load succeeded, so the prefill is attempted only once.
            wPrvoVl = False
        End If
    End Sub
End Class
