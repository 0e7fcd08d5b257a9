''' <summary>
''' Collects filter values and passes them to PreglRekapZadrski. NacrtajEkran stacks seven labelled
''' fields in pnlLev, then opens pnlDesen and calls DefContainer. On load, lstSifra_Firma gets focus
''' and shows TekParam's default entry if one is set, and chStavki starts checked. The first
''' validation of lstSifra_Firma loads the BazaFirmi record and copies Tek_GodMes_Pres into
''' txtDatDo. IzvrsiPrikaz sends the selected code, the text fields and both checkbox states in a
''' single call.
''' </summary>
Public Class PodgRekapZadrski
    Inherits PodgOpst

    ''' <summary>
    ''' Cleared after the first Validated event, so txtDatDo is prefilled at most once per form and
    ''' later selections leave a typed value alone.
    ''' </summary>
    Private wPrvoVl As Boolean = True

    Public Sub New(ByVal AktMoznost As String)

        ' This call is required by the Windows Form Designer.
        ' Add any initialization after the InitializeComponent() call.
        MyBase.New("", AktMoznost)
        InitializeComponent()

    End Sub

    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = lstSifra_Firma
        If TekParam.DefFirma <> "" Then
            lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
        End If

        IminjataPostavi()
        chStavki.Checked = True
    End Sub
    Private Sub IminjataPostavi()

        ' Both controls get run-time names that differ from their designer names; lstSifra_Firma
        ' becomes "tRabot" here.
        lstSifra_Firma.Name = "tRabot"
        txtDatDo.Name = "dDatDo"
    End Sub

    Protected Overrides Sub NacrtajEkran()

        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("", Me.Height, LorriBex.fontTekNum, CInt(LorriBex.fontGol))

        SetirajParamForma()

        NovContainer(Me.pnlLev)
        NovBezGroup()
        NadoluTekMe(1)

        DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblIme_Firma, 10)
        DodPoleOpisMe("m-sifoe", 6, lblSifra_Oe, txtOe, lblIme_Oe, 10)
        ' txtDatDo sits under the "m-godmes" caption and is the field that
        ' lstSifra_Firma_Validated fills from Tek_GodMes_Pres.
        DodPoleMe("m-godmes", 8, lblDat, txtDatDo)
        DodPoleOpisMe("m-primatel", 6, lblSif_Primatel, txtPrimatel, lblIme_Primatel, 10)
        DodPoleOpisMe("m-sifzadr", 5, lblSif_Zadr, txtSif_Zadr, lblImeZadr, 30)

        DodPoleMe("m-iznrazlodnula", 8, lblIznRazlOdNula, chIznRazlOdNula)
        DodPoleMe("m-stavki", 8, lblStavki, chStavki)

        ZavrsiNovBezGroup()

        NovContainer(Me.pnlDesen)

        DefContainer()

    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return ZgolemenaVisina(2.9)
    End Function

    Protected Overrides Function ImeInterno() As String
        ImeInterno = ImeNaUserot & "PodgRekapZadrski"
    End Function

    Protected Overrides Function ImeIzvestaj() As String
        ImeIzvestaj = ""
    End Function

    Protected Overrides Sub NaknPoPotv()
        Me.ActiveControl = Me.lstSifra_Firma
    End Sub

    Protected Overrides Function DaliMozePrekin() As Boolean
        Return True
    End Function

    Private Sub lstSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifra_Firma.Validated
        Dim g As Greski
        Dim ObjFirma As BazaFirmi
        If wPrvoVl Then
            ObjFirma = New BazaFirmi
            If ObjFirma.Podigni(lstSifra_Firma.SelektiranaSifra, PodigniOpcii.Postoecki, g) Then
                If ObjFirma.Tek_GodMes_Pres <> "" Then
                    txtDatDo.Text = ObjFirma.Tek_GodMes_Pres
                End If
            End If
            ' Cleared even when Podigni fails, so a failed load is not retried on later
            ' validations.
            wPrvoVl = False
        End If
    End Sub

    Protected Overrides Sub IzvrsiPrikaz()
        PostTekFirma(lstSifra_Firma.SelektiranaSifra)

        ' Only txtSif_Zadr is trimmed; txtOe and txtPrimatel are passed as typed, the sixth
        ' argument is always False, and the two checkboxes are passed as their Checked states.
        PreglRekapZadrski(KadeIzv, lstSifra_Firma.SelektiranaSifra, txtOe.Text, txtDatDo.Text, txtPrimatel.Text, False, chIznRazlOdNula.Checked, txtSif_Zadr.Text.Trim, chStavki.Checked)

    End Sub

    Protected Overrides Function DefMeniLevo() As String()
        Return {"", "a-vlizl", "a-prisutnost", "a-popravivlizl", "a-rabkalendar", "a-pregvlzil", "a-rekapsati", "a-edenkod", "h-F8p", "h-F11", "h-F12"}
    End Function

End Class
