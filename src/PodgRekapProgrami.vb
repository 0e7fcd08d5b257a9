''' <summary>
''' Collects the parameters for a recap report and passes them to PreglRekapPoProgrami. On load,
''' focus goes to lstSifra_Firma, which shows TekParam's default entry when one is set. The first
''' validation of that list loads the matching BazaFirmi record and copies its Tek_GodMes_Pres into
''' txtGodMes. NacrtajEkran lays out the fields in pnlLev plus a radio group, and IzvrsiPrikaz turns
''' the chosen radio button into the mode letter it sends.
''' </summary>
Public Class PodgRekapProgrami
    Inherits PodgOpst

    ''' <summary>
    ''' Cleared after the first Validated event, so the txtGodMes prefill runs at most once per form
    ''' and a later selection never overwrites a value typed by hand.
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
        ' Makes "R" the default mode letter that IzvrsiPrikaz sends.
        btnRabotnik.Checked = True
    End Sub
    Private Sub IminjataPostavi()

        lstSifra_Firma.Name = "tFirma"
    End Sub

    Protected Overrides Sub NacrtajEkran()

        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("", Me.Height, LorriBex.fontTekNum, CInt(LorriBex.fontGol))

        ' Form-wide settings are applied before the first container opens, and each field added
        ' below sits between its Nov... and Zavrsi... pair.
        SetirajParamForma()

        NovContainer(Me.pnlLev)
        NovBezGroup()
        NadoluTekMe(1)

        DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblIme_Firma, 20)
        DodPoleMe("m-godmes", 8, lblGodMes, txtGodMes)

        ZavrsiNovBezGroup()

        NovGroupRadio(grBoxPodred, pnlLev, "p-podr")
        DodPoleRadio("p-rab", btnRabotnik)
        DodPoleRadio("p-program", btnProgrami)

        ZavrsiGroupRadio(192)

    End Sub

    Protected Overrides Function ImeInterno() As String
        ImeInterno = ImeNaUserot & "RekapProgrami"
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
            ' When Podigni returns False, or the record's Tek_GodMes_Pres is empty, txtGodMes
            ' keeps its current text, and wPrvoVl is still cleared below.
            If ObjFirma.Podigni(lstSifra_Firma.SelektiranaSifra, PodigniOpcii.Postoecki, g) Then
                If ObjFirma.Tek_GodMes_Pres <> "" Then
                    txtGodMes.Text = ObjFirma.Tek_GodMes_Pres
                End If
            End If
            wPrvoVl = False
        End If
    End Sub

    Protected Overrides Sub IzvrsiPrikaz()
        Dim pPost As String

        PostTekFirma(lstSifra_Firma.SelektiranaSifra)
        ' Example: with btnProgrami checked the mode is "P"; in every other state, including
        ' btnRabotnik checked, it stays "R".
        pPost = "R"
        If btnProgrami.Checked Then pPost = "P"

        PreglRekapPoProgrami(Me.KadeIzv, lstSifra_Firma.SelektiranaSifra, txtGodMes.Text, pPost, "")

    End Sub

    Protected Overrides Function DefMeniLevo() As String()
        Return {"", "a-vlizl", "a-prisutnost", "a-popravivlizl", "a-rabkalendar", "a-pregvlzil", "a-rekapsati", "a-edenkod", "h-F8p", "h-F11", "h-F12"}
    End Function

End Class
