''' <summary>
''' A report parameter form built on PodgOpst collects a firm, a date range and a status, then
''' passes them to IzvIzvestai.PreglEvPotRabot. NacrtajEkran lays out the fields, DrugoLoad fills in
''' the defaults, NaknPoPotv moves focus back after confirmation, and IzvrsiPrikaz reads the
''' controls and runs the report. The controls built in NacrtajEkran are the same ones that
''' DrugoLoad presets and IzvrsiPrikaz reads.
''' </summary>
Public Class PodgEvPotRabot
    Inherits PodgOpst

    Private WithEvents MojOprema As BazaOprema

    Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)
        Me.InitializeComponent()
    End Sub

    Protected Overloads Overrides Function DaliMozePrekin() As Boolean
        Return True
    End Function

    Protected Overloads Overrides Function ImeInterno() As String
        Return modPrv.ImeNaUserot & "PodgEvPotRab"
    End Function

    Protected Overloads Overrides Function ImeIzvestaj() As String
        Return ""
    End Function

    Protected Overloads Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me

        Call OpstiPodatociForma("", 550, LorriBex.fontTekNum, 9, 880)

        Call SetirajParamForma(LorriBex.TipoviMaski.Gusta)

        ' Fields added from here go into the left panel until ZavrsiNovBezGroup closes the
        ' ungrouped block, so the field calls must stay between these two.
        Call NovContainer(Me.pnlLev)

        Call NovBezGroup()

        Call NadoluTekMe(1)

        ' The firm field pairs a code list with a name label, and IzvrsiPrikaz later reads the
        ' list's SelektiranaSifra.
        Call DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblIme_Firma, 10)

        Call DodPoleMe("m-datumod", 8, lblDatum_Od, txtDatum_Od)
        Call DodPoleMe("m-datumdo", 8, lblDatum_Do, txtDatum_Do)

        ' The status field also gets a description label with its own key.
        Call DodPoleMe("m-status", 3, lblStatus, txtStatus, lblStatusOpis, _
                    "m-statusopis")

        Call ZavrsiNovBezGroup()

    End Sub

    Protected Overloads Overrides Sub DrugoLoad()
        Me.ActiveControl = Me.lstSifra_Firma

        ' With an empty default firm the list stays unselected, and the user picks the firm.
        If TekParam.DefFirma <> "" Then
            Call lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
        End If

        ' Only the start date is preset, to what DatVre.PrvDatumMesec returns for the current
        ' time, and the end date keeps its initial value.
        Me.txtDatum_Od.Value = DatVre.PrvDatumMesec(Now)

        Call IminjataPostavi()
    End Sub

    Private Sub IminjataPostavi()
    End Sub

    Protected Overloads Overrides Function TocnaVisina() As Integer
        Return Me.ZgolemenaVisina(2.9)
    End Function

    Protected Overloads Overrides Sub NaknPoPotv()
        ' After confirmation, focus returns to the firm list, as it does on load.
        Me.ActiveControl = Me.lstSifra_Firma
    End Sub

    Protected Overloads Overrides Sub IzvrsiPrikaz()

        ' The selected firm is posted as current before the report call.
        Call UnvFunkcii.PostTekFirma(Me.lstSifra_Firma.SelektiranaSifra)

        ' CDate parses both date boxes with the current culture and throws if either text is not a
        ' date, while the status goes through as raw text.
        Call IzvIzvestai.PreglEvPotRabot(Me.KadeIzv, Me.lstSifra_Firma.SelektiranaSifra, CDate(Me.txtDatum_Od.Text), CDate(Me.txtDatum_Do.Text), Me.txtStatus.Text)

    End Sub


    Protected Overloads Overrides Function DefMeniLevo() As String()
        Return New String() {"", "a-vlizl", "a-prisutnost", "a-popravivlizl", "a-rabkalendar", "a-pregvlzil", _
                    "a-rekapsati", "a-edenkod", "h-F8p", "h-F11", "h-F12"}
    End Function

End Class
