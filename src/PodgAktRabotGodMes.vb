' Parameter form for a report of active workers by year-month. NacrtajEkran lays out the controls:
' on the left, a company field, a year-month box, an org-unit checklist and two check boxes; on
' the right, a choice between ordering by code or by name. DrugoLoad fills and presets those
' controls. IzvrsiPrikaz reads them into short codes and calls one of two IzvIzvestai report
' methods. The overrides share state only through the form's controls.
Imports System.ComponentModel

Public Class PodgAktRabotGodMes

    ''' <summary>
    ''' Checking the summary box also selects btnEkran. Clearing it only unchecks btnPreview and
    ''' leaves the other output buttons as they were.
    ''' </summary>
    Private Sub chZbirno_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chZbirno.CheckedChanged
        If chZbirno.Checked Then
            btnEkran.Checked = True
        Else
            btnPreview.Checked = False
        End If
    End Sub

    Public Sub New(ByVal AktMoznost As String)
        ' Passes an empty table code and the caller's menu option to the base form. VB requires
        ' the base constructor to run before InitializeComponent builds the controls.
        MyBase.New("", AktMoznost, True)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Protected Overrides Function DaliMozePrekin() As Boolean
        Return True
    End Function

    Protected Overrides Function ImeInterno() As String
        ' Appends a fixed suffix to the current user's name, so the internal name differs per
        ' user.
        Return ImeNaUserot & "PodgRabotnik"
    End Function

    Protected Overrides Function ImeIzvestaj() As String
        Return ""
    End Function

    Protected Overrides Sub NacrtajEkran()

        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("", 550, LorriBex.fontTekNum, 9, 880)
        SetirajParamForma(LorriBex.TipoviMaski.Sredna)

        NovContainer(pnlLev)

        NovBezGroup()
        NadoluTekMe(1)
        ' Fields are placed in screen order between NovBezGroup and ZavrsiNovBezGroup. The company
        ' field also gets a description label.
        DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblIme_Firma, 20)
        DodPoleMe("m-godmes", 7, lblGodMes, txtGodMes)
        ZavrsiNovBezGroup()

        NovGroup(grboxOrgEd, pnlLev, "m-sifoe")
        DodPole("", 5, lblSifra_Oe, lstSifra_Oe)
        ZavrsiGroup(390)

        NovBezGroup()
        NadoluTekMe(2)
        DodPoleMe("prazno", 18, lblBlankoLista, chBlankoLista)
        DodPoleMe("prazno", 18, lblZbirno, chZbirno)
        ZavrsiNovBezGroup()

        NovContainer(pnlDesen)

        ' IzvrsiPrikaz maps btnIme to TipS "I" and anything else to "S".
        NovGroupRadio(grBoxPodred, pnlDesen, "p-podr")
        DodPoleRadio("m-sifra", btnSifra)
        DodPoleRadio("m-ime", btnIme)
        ZavrsiGroupRadio(192)

        DefContainer()

    End Sub

    Protected Overrides Sub DrugoLoad()

        Me.ActiveControl = lstSifra_Firma
        If TekParam.DefFirma <> "" Then
            lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
        End If

        ' The group box is set to 120 so the 100-high list fits inside it.
        lstSifra_Oe.Width = 205
        lstSifra_Oe.Height = 100
        lstSifra_Oe.PopolniLista("OrgEd")
        grboxOrgEd.Height = 120

        btnSifra.Checked = True
        chBlankoLista.Text = resTek.GetStrRob("m-blankolista")

        chZbirno.Text = resTek.GetStrRob("zbirno")

    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return ZgolemenaVisina(2.9F)
    End Function

    Protected Overrides Sub NaknPoPotv()
        Me.ActiveControl = lstSifra_Firma
    End Sub

    Protected Overrides Sub IzvrsiPrikaz()

        Dim SifriOe As String

        ' Checked org-unit codes are read fresh on each run and passed unchanged to whichever
        ' report call runs.
        SifriOe = lstSifra_Oe.DajCekiraniPoNovo

        Dim TipS As String = "S"
        Dim ZbirenP As String = "N"
        ' Example: btnIme on and chZbirno off give TipS "I" and ZbirenP "N". The blank-list call
        ' takes no ZbirenP, so chZbirno has no effect while chBlankoLista is checked.
        If btnIme.Checked = True Then TipS = "I"
        If chZbirno.Checked Then ZbirenP = "D"

        If chBlankoLista.Checked Then
            IzvIzvestai.PreglAktRabotniciPoMeseciZaBlankoListi(KadeIzv, lstSifra_Firma.SelektiranaSifra.Trim, SifriOe, txtGodMes.Text, TipS)
        Else
            IzvIzvestai.PreglAktRabotniciPoMeseci(KadeIzv, lstSifra_Firma.SelektiranaSifra.Trim, SifriOe, txtGodMes.Text, TipS, ZbirenP)
        End If

    End Sub

    Protected Overrides Function DefMeniLevo() As String()

        ' Keys for the left menu, in display order. The first entry is empty.
        DefMeniLevo = New String() {"", "a-vlizl", "a-prisutnost", "a-popravivlizl", "a-rabkalendar", _
        "a-pregvlzil", "a-rekapsati", "a-edenkod", "h-F8p", "h-F11", "h-F12"}

    End Function

End Class
