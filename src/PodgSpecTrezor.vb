' Lays out a report-parameter form on PodgOpst and, when output is requested, passes the chosen
' firm, year-month, folio and two text fields to one of two report routines. NacrtajEkran builds
' the left panel of fields, DrugoLoad sets focus and the default firm once the form loads, and
' IzvrsiPrikaz reads the controls to pick the routine. The option field decides which routine
' runs, while the volunteer checkbox reaches only the general one.
Imports TextBoxKontorole3

Public Class PodgSpecTrezor
    Inherits PodgOpst

    Dim GreskaProv As New ErrorProvider

    Dim lblSifra_Firma As New Label, lblOpis2 As New Label, lblIme_Firma As New Label
    Dim WithEvents lstSifra_Firma As New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Dim lblFolio As New Label
    Dim WithEvents txtFolio As New OpstTextBox()
    Dim lblDat As New Label
    Dim WithEvents txtDatDo As New txtGodinaMesec(GreskaProv)
    Dim lblDatum As New Label, lblTreSka As New Label, lblRKB As New Label
    Dim WithEvents txtDatum As New DatumTextBox, txtTreSka As New StrTextBox(18), txtRKB As New StrTextBox(18)
    Dim WithEvents txtOpis2 As New StrTextBox(0)
    Dim lblZadr As New Label, chZadr As New OpstCheckBox
    Dim lblOpc As New Label, lblOpcOpis As New Label
    Dim WithEvents txtOpc As New StrTextBox(1, "1234")
    Dim lblVolonteri As New Label
    Dim WithEvents chVolonteri As New OpstCheckBox

    Public Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)

        '   This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Protected Overrides Function DaliMozePrekin() As Boolean
        Return True
    End Function

    Protected Overrides Function ImeInterno() As String
        Return ImeNaUserot & "PodgRekapPlata"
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
  
        'NOVATA VARIJANTA SO OPISNI POLIINJA
        NadoluTekMe()
        ' The firm field comes first and is placed with a description label beside its code.
        DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblIme_Firma)

        DodPoleMe("m-godmes", 8, lblDat, txtDatDo)

        DodPoleMe("m-folio", 17, lblFolio, txtFolio)

        DodPoleMe("m-treska", 15, lblTreSka, txtTreSka)
        DodPoleMe("m-rkb", 15, lblRKB, txtRKB)


        '??OPCIJA
        DodPoleOpisMe("m-sto", 2, lblOpc, txtOpc, lblOpcOpis, 20)
        ' The description next to the option field is set once from the resource text, not from
        ' the value entered.
        lblOpcOpis.Text = resTek.GetStrRob("opc-file")

        '??OPCIJA
        DodPoleMe("opc-file2", 0, lblOpis2, txtOpis2)
        ' The second description box is kept out of the tab order, so tabbing passes from the
        ' option field straight on to the volunteer checkbox.
        txtOpis2.TabStop = False

        DodPoleMe("m-volonteri", 10, lblVolonteri, chVolonteri)

        ZavrsiNovBezGroup()

        NovContainer(pnlDesen)
        ' The right panel is opened and closed empty; DefContainer then finishes the layout.
        NovBezGroup()
        ZavrsiNovBezGroup()

        DefContainer()
    End Sub

    Protected Overrides Function ImaDodOpc() As Boolean
        Return False
    End Function

    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = lstSifra_Firma
        ' With no default firm in the current parameters, the combo box is left as it was loaded.
        If TekParam.DefFirma <> "" Then
            lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
        End If
        IminjataPostavi()
        Me.Width += 160
    End Sub

    Private Sub IminjataPostavi()

        lstSifra_Firma.Name = "tRabot"
        txtDatDo.Name = "dDatDo"
    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return ZgolemenaVisina(2.9)
    End Function

    Protected Overrides Sub NaknPoPotv()
        Me.ActiveControl = lstSifra_Firma
    End Sub

    Protected Overrides Sub IzvrsiPrikaz()

        ' TREZOR OBA IZVESTAI DOAGA NA KRAJ 
        If txtOpc.Text = "3" Then
            SpecTrezorZadr(KadeIzv, lstSifra_Firma.SelektiranaSifra, txtDatDo.Text, txtFolio.Text, txtTreSka.Text, txtRKB.Text)
        Else
            SpecTrezor(KadeIzv, lstSifra_Firma.SelektiranaSifra, txtDatDo.Text, txtFolio.Text, txtTreSka.Text, txtRKB.Text, txtOpc.Text, chVolonteri.Checked)


        End If
    End Sub

    Protected Overrides Function DefMeniLevo() As String()
        Dim defSrc() As String = {""}
        Return defSrc
    End Function

End Class
