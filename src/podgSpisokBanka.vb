' Collects parameters for a bank list and for three special lists, then runs the matching report
' routines when output is requested. NacrtajEkran places the fields in the left panel, DrugoLoad
' preselects the default firm and fills the org-unit checklist, and the firm combo's first
' validation fills the year-month from the stored firm record. IzvrsiPrikaz sets the current firm,
' then runs one SpisokBonoviPrevoz call per checked special box or, when none is checked, the bank
' list with its bank, payment, signature, list and org-unit filters. Checking the net-pay box also
' moves the output target to screen.
Imports TextBoxKontorole3

Public Class podgSpisokBanka
    Inherits PodgOpst


    Dim GreskaProv As New ErrorProvider
    Dim lblSifra_Firma As New Label, lblIme_Firma As New Label
    Dim WithEvents lstSifra_Firma As New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Dim lblDat As New Label
    Dim WithEvents txtDatDo As New txtGodinaMesec(GreskaProv)
    ''' <summary>
    ''' One-shot flag: only the first validation of the firm combo may prefill the year-month, so
    ''' later firm changes leave a typed date alone.
    ''' </summary>
    Dim wPrvoVl As Boolean = True
    'dBanka
    Dim lblSif_Banka As New Label, lblImeBanka As New Label
    ''' <summary>
    ''' Bank code field tied to lblImeBanka as its description label; its text is trimmed before it
    ''' reaches the bank list.
    ''' </summary>
    Dim WithEvents txtBanka As New BridanoSifra("Banki", 6, lblImeBanka)
    'lstIsplata_sif
    Dim lblSif_Isplata As New Label, lblVid_Isplata As New Label
    Dim WithEvents lstSif_Isplata As New OpstBridanoComboBox("Isplati", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Dim lblPotpis As New Label
    Dim WithEvents chPotpis As New OpstCheckBox
    '4 mi trebaat
    Dim lblSpisok As New Label
    Dim WithEvents chSpisok As New OpstCheckBox
    Dim lblSpisokBonovi As New Label
    Dim WithEvents chSpisokBonovi As New OpstCheckBox
    Dim lblSpisokPrevoz As New Label
    Dim WithEvents chSpisokPrevoz As New OpstCheckBox

    Dim lblSifra_Oe As New Label, lblIme_Oe As New Label
    Dim WithEvents lstSifra_Oe As New OpstChkListBox
    Dim WithEvents chVrabOsnNetoPlata As New OpstCheckBox
    Dim lblVrabOsnNetoPlata As New Label

    Public Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)


        '   This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Protected Overrides Function DaliMozePrekin() As Boolean
        Return True
    End Function

    Protected Overrides Function ImeInterno() As String
        Return ImeNaUserot & "PodgSpisokBanka"
    End Function

    Protected Overrides Function ImeIzvestaj() As String
        Return ""
    End Function

    Protected Overrides Sub NacrtajEkran()

        GreskaProv.ContainerControl = Me
        OpstiPodatociForma("", 550, fontTekNum, 9, 880)
        SetirajParamForma(TipoviMaski.Gusta)

        NovContainer(pnlLev)
        NovBezGroup()
        NadoluTekMe()
        DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblIme_Firma)


        DodPoleMe("m-sifoe", 5, lblSifra_Oe, lstSifra_Oe)
        NadoluTekMe()

        DodPoleMe("m-godmes", 8, lblDat, txtDatDo)

        DodPoleOpisMe("m-sifban", 6, lblSif_Banka, txtBanka, lblImeBanka)
        DodPoleOpisMe("m-sifispl", 20, lblSif_Isplata, lstSif_Isplata, lblVid_Isplata)

        NadoluTekMe()
        DodPoleMe("m-spisokzapotpis", 18, lblPotpis, chPotpis)

        ' Half-step spacing separates the list checkboxes from the signature option.
        NadoluTekMe(0.5)
        DodPoleMe("m-spisok", 18, lblSpisok, chSpisok)

        NadoluTekMe(0.5)
        DodPoleMe("m-spisokbonovi", 18, lblSpisokBonovi, chSpisokBonovi)

        DodPoleMe("m-spisokprevoz", 18, lblSpisokPrevoz, chSpisokPrevoz)

        '!!! ZASEGA EDNA OPCIJA
        DodPoleMe("m-vrabosnnetoplata", 18, lblVrabOsnNetoPlata, chVrabOsnNetoPlata)

        ZavrsiNovBezGroup()

        NovContainer(pnlDesen)

        DefContainer()
    End Sub

    Protected Overrides Sub DrugoLoad()

        Me.ActiveControl = lstSifra_Firma
        If TekParam.DefFirma <> "" Then
            lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
        End If
        IminjataPostavi()

        ' The checklist is sized and filled from OrgEd here on load, after the layout has placed
        ' it.
        lstSifra_Oe.Width = 205
        lstSifra_Oe.Height = 60
        lstSifra_Oe.PopolniLista("OrgEd")

    End Sub


    Private Sub IminjataPostavi()

        lstSifra_Firma.Name = "tRabot"
        txtDatDo.Name = "dDatDo"

    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return ZgolemenaVisina(3)
    End Function

    Protected Overrides Sub NaknPoPotv()
        Me.ActiveControl = lstSifra_Firma
    End Sub

    Protected Overrides Sub IzvrsiPrikaz()

        ' The selected firm becomes current before any report routine runs.
        PostTekFirma(lstSifra_Firma.SelektiranaSifra)

        ' The checked org units are read up front but reach only the bank list below.
        Dim sSpisOe As String = lstSifra_Oe.DajCekiraniPoNovo

        ' The three special lists are independent: with B and P both checked, two lists run in
        ' that order and the bank list is skipped.
        If chSpisokBonovi.Checked Then
            SpisokBonoviPrevoz(KadeIzv, lstSifra_Firma.SelektiranaSifra, txtDatDo.Text, "B")
        End If

        If chSpisokPrevoz.Checked Then
            SpisokBonoviPrevoz(KadeIzv, lstSifra_Firma.SelektiranaSifra, txtDatDo.Text, "P")
        End If
        If chVrabOsnNetoPlata.Checked Then
            SpisokBonoviPrevoz(KadeIzv, lstSifra_Firma.SelektiranaSifra, txtDatDo.Text, "N")
        End If

        ' The bank list runs only when no special list is checked, with the bank and payment codes
        ' trimmed.
        If Not chSpisokBonovi.Checked And Not chSpisokPrevoz.Checked And Not chVrabOsnNetoPlata.Checked Then

            PreglSpisokBanka(KadeIzv, lstSifra_Firma.SelektiranaSifra, txtDatDo.Text,
                            txtBanka.Text.Trim, lstSif_Isplata.SelektiranaSifra.Trim,
                            chPotpis.Checked, chSpisok.Checked, sSpisOe)

        End If

    End Sub

    Protected Overrides Function DefMeniLevo() As String()

        ' A leading empty entry followed by menu keys for the left-hand menu.
        Dim defSrc() As String = {"", "a-vlizl", "a-prisutnost", "a-popravivlizl",
          "a-rabkalendar", "a-pregvlzil", "a-rekapsati",
          "a-edenkod", "h-F8p", "h-F11", "h-F12"}
        Return defSrc
    End Function

    Private Sub lstSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifra_Firma.Validated

        If wPrvoVl Then

            Dim PodFirmi As New BazaFirmi, Greska As Greski

            ' If the firm record can't be loaded, or it has no current year-month, the date field
            ' keeps its value.
            If PodFirmi.Podigni(lstSifra_Firma.SelektiranaSifra, PodigniOpcii.Postoecki, Greska) Then

                If PodFirmi.Tek_GodMes_Pres <> "" Then
                    txtDatDo.Text = PodFirmi.Tek_GodMes_Pres
                End If

            End If

            ' Cleared whether or not the load succeeded, so a failed first attempt is not retried.
            wPrvoVl = False
        End If

    End Sub


    Private Sub chSpisokBonovi_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chSpisokBonovi.CheckedChanged
        If chSpisokBonovi.Checked Then
        End If
    End Sub

    Private Sub chSpisokPrevoz_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chSpisokPrevoz.CheckedChanged
        If chSpisokPrevoz.Checked Then

        End If
    End Sub

    Private Sub chVrabOsnNetoPlata_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chVrabOsnNetoPlata.CheckedChanged

        ' Ticking net-pay selects screen output; unticking selects preview rather than restoring
        ' the earlier choice.
        If chVrabOsnNetoPlata.Checked Then

            btnEkran.Checked = True ' samo ekran 1 sled drug
        Else
            btnPreview.Checked = True

        End If
    End Sub

End Class
