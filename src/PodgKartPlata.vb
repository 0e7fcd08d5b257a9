' Builds a parameter form whose fields and report depend on the string held in sKojIzv. With "KLD"
' it shows a firm list, two text fields and a year picker. With any other value it shows a
' year-month field instead, and "RPD" also adds a three-button radio group on the right panel.
' KojIzv must be set before NacrtajEkran runs, because the layout is chosen once from sKojIzv. The
' first validation of the firm list can fill the year-month field from the firm record.
' IzvrsiPrikaz posts the firm and sends the field values to the IzvIzvestai call that matches
' sKojIzv.
#Region " Imports "

Imports wMaski.Opsti
Imports System.Windows.Forms

#End Region

Public Class PodgKartPlata

	Public Sub New(ByVal AktMoznost As String)
		MyBase.New("", AktMoznost)

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
	End Sub

#Region " Deklaracii "

    ''' <summary>
    ''' Written through KojIzv; it decides both which fields NacrtajEkran draws and which report
    ''' call IzvrsiPrikaz makes.
    ''' </summary>
    Private sKojIzv As String
    ''' <summary>
    ''' Stays True until the firm list has been validated once, so the firm's year-month value is
    ''' copied only on that first validation.
    ''' </summary>
    Private wPrvoVl As Boolean = True

#End Region

#Region " Metodi "

	Protected Overrides Function DaliMozePrekin() As Boolean
		Return True
	End Function


	Protected Overrides Function ImeIzvestaj() As String
        If sKojIzv = "KLD" Then
            Return ""
        ElseIf KojIzv = "RPD" Then
            Return ""
        End If

	End Function

	Protected Overrides Sub NacrtajEkran()
		GreskaProv.ContainerControl = Me

		OpstiPodatociForma("", 550, LorriBex.fontTekNum, 9, 880)
		SetirajParamForma(LorriBex.TipoviMaski.Gusta)

		NovContainer(pnlLev)

		NovBezGroup()
		NadoluTekMe(1.0F)

        DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblIme_Firma, 20)
        If sKojIzv = "KLD" Then
            DodPoleOpisMe("p-rab", 6, lblRab, txtRab, lblImeRab, 30)
            ' The second field of the pair goes on the same row, to the right of txtRab.
            DodPoleMeDesnoTxt(1, 6, lblRab, txtRabDo)
            DodPoleMe("prazen", 30, lblImeRabDo, lblImeRab)
            DodPoleMe("p-god", 6, lblGod, txtGod)
        Else
            DodPoleMe("m-godmes", 7, lblGodMes, txtGodMes)
        End If


		ZavrsiNovBezGroup()

        NovContainer(pnlDesen)
        If sKojIzv = "RPD" Then
            NovGroupRadio(grBoxKojIzv, pnlDesen, "p-kojrab")
            DodPoleRadio("p-site", rbSite)
            DodPoleRadio("p-inv", rbInvalid)
            DodPoleRadio("p-zdr", rbZdravi)
            ZavrsiGroupRadio(390)
        End If
        DefContainer()

    End Sub

	Protected Overrides Sub DrugoLoad()
		Me.ActiveControl = lstSifra_Firma
        txtGod.Format = DateTimePickerFormat.Custom
        txtGod.CustomFormat = "yyyy"
        ' The picker shows only the year and defaults to today's date; IzvrsiPrikaz reads just
        ' Value.Year.
        txtGod.Value = Date.Now
        lblImeRab.Left = txtRab.Left
        If TekParam.DefFirma <> "" Then lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
        txtRab.VoForma = Me
        txtRabDo.VoForma = Me
        ' Makes "S" the starting code, so ProgIzv is "S" unless the user picks another button.
        rbSite.Checked = True

	End Sub


	Protected Overrides Sub NaknPoPotv()
		Me.ActiveControl = lstSifra_Firma
	End Sub


    Protected Overrides Sub IzvrsiPrikaz()

        UnvFunkcii.PostTekFirma(lstSifra_Firma.SelektiranaSifra)
        Dim ProgIzv As String
        ' Maps the radio group to a one-letter code; for example, rbInvalid checked gives "I". The
        ' code is passed on only in the non-KLD branch.
        If rbSite.Checked Then
            ProgIzv = "S"
        ElseIf rbInvalid.Checked Then
            ProgIzv = "I"
        Else
            ProgIzv = "Z"
        End If
        If sKojIzv = "KLD" Then
            ' This branch trims the firm code, while the other branch passes it as selected.
            IzvIzvestai.KartPlata(KadeIzv, lstSifra_Firma.SelektiranaSifra.Trim, txtRab.Text, txtRabDo.Text, txtGod.Value.Year)
        Else
            IzvIzvestai.RekapPersDan(KadeIzv, lstSifra_Firma.SelektiranaSifra, txtGodMes.Text, ProgIzv)
        End If


    End Sub

    Protected Overrides Function DefMeniLevo() As String()

        Dim Opcii() As String
        Return Opcii

    End Function


    Public Property KojIzv() As String
        Get
            Return sKojIzv
        End Get
        Set(ByVal Value As String)
            sKojIzv = Value
        End Set
    End Property


    Private Sub lstSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifra_Firma.Validated
        Dim GGreski As Greski
        If wPrvoVl = True Then
            Dim GFirma As New BazaFirmi
            If GFirma.Podigni(lstSifra_Firma.SelektiranaSifra, PodigniOpcii.Postoecki, GGreski) Then
                ' An empty period on the firm leaves whatever txtGodMes already holds.
                If GFirma.Tek_GodMes_Pres <> "" Then
                    txtGodMes.Text = GFirma.Tek_GodMes_Pres
                End If
            End If
            ' Cleared even when Podigni fails, so later validations never reload the firm.
            wPrvoVl = False
        End If

    End Sub
#End Region

End Class
