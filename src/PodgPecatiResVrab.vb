' Builds a parameter screen for a report and starts it with the values entered. NacrtajEkran lays
' out the fields: a firm list, a date range, an organisational-unit range and a worker range.
' DrugoLoad preselects the default firm and focuses the firm list. IzvrsiPrikaz makes the selected
' firm current, checks privileges on both unit bounds, and only then calls PreglPecResvrab. A
' one-time flag makes the firm's first validation load its record.
#Region " Option and Imports  "

Option Explicit On 
Option Strict On

#End Region

Public Class PodgPecatiResVrab

#Region " Constructor "

    Public Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)

        InitializeComponent()

    End Sub

#End Region

#Region " Deklarac. "

    ''' <summary>
    ''' Stays True until the firm list is first validated, so the firm lookup in
    ''' lstSifra_Firma_Validated runs once per form instance.
    ''' </summary>
    Dim wPrvoVl As Boolean = True

#End Region

#Region " Overrides "

    Protected Overrides Function DaliMozePrekin() As Boolean
        Return True
    End Function

    Protected Overrides Function ImeInterno() As String
        Return ImeNaUserot & "PodgPecatiResVrab"
    End Function

    Protected Overrides Function ImeIzvestaj() As String
        Return ""
    End Function

    Protected Overrides Sub NacrtajEkran()

        GreskaProv.ContainerControl = Me

        'Vo ova procedura se dodeluvaat svojstva i 
        'se nacrtuvaat elementite (kontrolite) na ekranot

        OpstiPodatociForma("", 550, _
                                 LorriBex.fontTekNum, _
                                 9, 880)
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)

        ' All input fields go into the left panel in tab order: firm, dates, unit range, then
        ' worker range. The right panel is opened and closed with nothing in it.
        NovContainer(pnlLev)
        NovBezGroup()
        NadoluTekMe(1)

        DodPoleOpisMe("m-siffirma", 20, _
                      lblSifra_Firma, lstSifra_Firma, lblIme_Firma, 10)
        DodPoleMe("m-datumod", 8, lblDatOd, txtDatOd)
        DodPoleMe("m-datumdo", 8, lblDatDo, txtDatDo)
        DodPoleOpisMe("m-orgedod", 6, _
                      lblSifra_OeOd, txtOeOd, lblIme_OeOd, 10)
        DodPoleOpisMe("m-orgeddo", 6, _
                      lblSifra_OeDo, txtOeDo, lblIme_OeDo, 10)
        DodPoleOpisMe("m-sifrabod", 6, _
                      lblSif_RabOd, txtRabOd, lblIme_RabOd, 30)
        DodPoleOpisMe("m-sifrabdo", 6, _
                      lblSif_RabDo, txtRabDo, lblIme_RabDo, 30)

        ZavrsiNovBezGroup()
        NovContainer(pnlDesen)
        NovBezGroup()
        ZavrsiNovBezGroup()
        DefContainer()

    End Sub

    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = lstSifra_Firma


        ' With no default firm configured, the list is left empty and the user must pick one.
        If TekParam.DefFirma <> "" Then
            lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
        End If
        IminjataPostavi()

    End Sub


    Private Sub IminjataPostavi()

    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return ZgolemenaVisina(2.9F)

    End Function

    Protected Overrides Sub NaknPoPotv()
        Me.ActiveControl = lstSifra_Firma

    End Sub

    Protected Overrides Sub IzvrsiPrikaz()
        PostTekFirma(lstSifra_Firma.SelektiranaSifra)
        ' Each unit bound is checked against the selected firm, and a failure on either stops
        ' before the report is run. PostTekFirma above has already run by then.
        If Not ProveriPrivil(txtOeOd.Text, lstSifra_Firma.SelektiranaSifra) Then Return
        If Not ProveriPrivil(txtOeDo.Text, lstSifra_Firma.SelektiranaSifra) Then Return
        ' An empty firm code goes as 0, for which PreglPecResvrab asks for a firm.
        PreglPecResvrab(KadeIzv, Konv.ObjVoInt(lstSifra_Firma.SelektiranaSifra), txtDatOd.Text, txtDatDo.Text, _
                        txtOeOd.Text, txtOeDo.Text, txtRabOd.Text, txtRabDo.Text)


    End Sub


    Protected Overrides Function DefMeniLevo() As String()
        Return New String() {"", "a-vlizl", "a-prisutnost", "a-popravivlizl", _
                                 "a-rabkalendar", "a-pregvlzil", "a-rekapsati", _
                                         "a-edenkod", "h-F8p", "h-F11", "h-F12"}

    End Function


    Private Sub lstSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles lstSifra_Firma.Validated

        ' Loads the chosen firm with the Postoecki option on the first validation only, and clears
        ' the flag whatever the outcome.
        If wPrvoVl Then
            Dim Firma As New BazaFirmi
            With Firma
                Dim mojagreska As Greski
                .Podigni(lstSifra_Firma.SelektiranaSifra, PodigniOpcii.Postoecki, _
                            mojagreska)
                wPrvoVl = False
            End With
        End If
    End Sub

#End Region

End Class
