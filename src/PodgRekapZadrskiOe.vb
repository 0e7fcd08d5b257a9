''' <summary>
''' Collects parameters for PreglRekapZadrskiOe, including a multi-selection from lstSifra_Oe.
''' DrugoLoad resizes that list and its group box, then fills the list with PopolniLista("OrgEd").
''' NacrtajEkran places the list in grboxOe below three labelled fields. The first validation of
''' lstSifra_Firma copies the loaded BazaFirmi record's Tek_GodMes_Pres into txtDatDo, guarded by
''' wPrvoVl. IzvrsiPrikaz builds two strings from the checked entries before making the report call.
''' </summary>
Public Class PodgRekapZadrskiOe
    Inherits PodgOpst

    ''' <summary>
    ''' Cleared after the first Validated event, so the txtDatDo prefill runs at most once per form
    ''' and later selections leave it alone.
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
        ' The list is sized to 205 by 100, and grboxOe is set 20 taller than the list it holds.
        lstSifra_Oe.Width = 205
        lstSifra_Oe.Height = 100
        grboxOe.Height = 120


        ' The list is filled after the resize and after IminjataPostavi.
        lstSifra_Oe.PopolniLista("OrgEd")

    End Sub
    Private Sub IminjataPostavi()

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
        DodPoleOpisMe("m-sifzadr", 6, lblSif_Zadr, txtZadr, lblImeZadr, 10)
        DodPoleMe("m-godmes", 8, lblDat, txtDatDo)

        ZavrsiNovBezGroup()

        NovGroup(grboxOe, pnlLev, "m-sifoe")
        DodPole("", 5, lblSifra_Oe, lstSifra_Oe)
        ZavrsiGroup(390)

        NovContainer(Me.pnlDesen)

        DefContainer()
    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return ZgolemenaVisina(2.9)
    End Function

    Protected Overrides Function ImeInterno() As String
        ImeInterno = ImeNaUserot & "PodgRekapZadrskiOe"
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
            wPrvoVl = False
        End If
    End Sub

    Protected Overrides Sub IzvrsiPrikaz()
        Dim i As Integer
        Dim t As String
        Dim p As String

        PostTekFirma(lstSifra_Firma.SelektiranaSifra)


        ' t is taken from DajCekiraniPoNovo however many entries are checked.
        t = lstSifra_Oe.DajCekiraniPoNovo
        p = ""

        i = 0
        i = lstSifra_Oe.KolkuImaCekirani
        ' Example: with none, one or two entries checked, p holds DajImeCekirani's result; with
        ' three or more, it holds DajCekirani's.
        If i < 3 Then
            p = lstSifra_Oe.DajImeCekirani
        Else
            p = lstSifra_Oe.DajCekirani
        End If

        ' txtZadr.Text and txtDatDo.Text are passed untrimmed, together with the two strings built
        ' above.
        PreglRekapZadrskiOe(Me.KadeIzv, lstSifra_Firma.SelektiranaSifra, txtZadr.Text, txtDatDo.Text, t, p)


    End Sub

    Protected Overrides Function DefMeniLevo() As String()
        Return {"", "a-vlizl", "a-prisutnost", "a-popravivlizl", "a-rabkalendar", "a-pregvlzil", "a-rekapsati", "a-edenkod", "h-F8p", "h-F11", "h-F12"}
    End Function

End Class
