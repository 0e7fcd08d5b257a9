''' <summary>
''' Builds and runs a screen that edits one user group's privileges over two lists of entries held
''' by a BazaPrivOrgTip, the first on the main tab under the group code field and the second on its
''' own tab. Each entry gets a row of six check boxes whose XPole/YPole tags point back to
''' MoiPriv.SitePrivil(x)(y), while the entry's NaEkranPrez array points forward to those boxes.
''' PostaviTekCheck copies stored "D"/"N" flags onto the boxes. Each box change goes through a
''' CheckedChanged handler that enforces the exclusivity rules and writes all six flags back via
''' PovratnoZapisi. Before saving, DrugoProveriAkc rewrites any list whose rows all share one
''' general flag.
''' </summary>
Public Class MaskPrivOrgTip
    Inherits MaskOpst

    ''' <summary>
    ''' Same object that is passed to MyBase.New, kept with its own type so the privilege arrays,
    ''' the group code and the DodeliOdObj event can be reached.
    ''' </summary>
    Private WithEvents MoiPriv As BazaPrivOrgTip

    ''' <summary>
    ''' Holds the group code field and also receives the first privilege list, because DodajPanel is
    ''' given this tab instead of creating a new one.
    ''' </summary>
    Private WithEvents MojTabGlaven As New OpstEdenTabPage("")
    Private GreskaProv As New ErrorProvider
    Private lblImeGrKor As New Label
    Private WithEvents txtGrupa As New BridanoSifra("SYSUSERS", 6, lblImeGrKor, True, GreskaProv)
    Private lblGrupa As New Label
    Private WithEvents txtNisto As New OpstTextBox()
    Private lblNisto As New Label
    Private PanelGlaven As New Panel

    Private WithEvents chk As OpstCheckBox

    Private sPoraka As String = ""

    Public Sub New(ByVal LokObj As BazaPrivOrgTip, ByVal AktMoznost As String)
        MyBase.New(LokObj, AktMoznost)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        MoiPriv = LokObj
        ' SitePrivil(0) and SitePrivil(1) must be filled before NacrtajEkran builds its rows from
        ' them.
        MoiPriv.PolniPrivilegii()

    End Sub


    Protected Overrides Function MozeKopceNavig() As Boolean
        Return False
    End Function
    Protected Overrides Function MozeKopcePregled() As Boolean
        Return False
    End Function

    Protected Overrides Sub NacrtajEkran()

        Dim VisinaPanel As Integer = 420
        Dim OffsetPanelY As Integer = 60

        GreskaProv.ContainerControl = Me 'opt

        OpstiPodatociForma("a-privil", 600, LorriBex.fontTek, 9, 830)
        SetirajParamForma(TipoviMaski.Sredna) 'opt
        ForsirajNajlevo()

        NovTabCelAnchorGore(MojTabCel, 495)
        NovTabEden(PrefixNeKod + "Org.Edinici", MojTabGlaven, MojTabCel)
        NovContainer(MojTabGlaven)

        NovBezGroup()
        DodPoleOpisMe("priv-grupa-korisnik", 17, lblGrupa, txtGrupa, lblImeGrKor, 20)
        txtGrupa.DelOdKluc = True
        NadoluTekMe(-0.5)
        DodPoleMe("prazen", 1, lblNisto, txtNisto)

        ZavrsiNovBezGroup()

        'izgradba na Panelite za privilegii

        DodajPanel(MojTabGlaven, MoiPriv.SitePrivil(0), VisinaPanel, OffsetPanelY, 0, "")
        DodajPanel(Nothing, MoiPriv.SitePrivil(1), VisinaPanel, OffsetPanelY, 1, "Firmi")

        DefContainer()


    End Sub

    ''' <summary>
    ''' Adds a header row, then a panel holding one row per entry of acPole. A non-Nothing wPrethTab
    ''' means the rows go on that existing tab and ImePodmeni is ignored. KadeX is stored in every
    ''' box as the SitePrivil index of this list.
    ''' </summary>
    Private Sub DodajPanel(ByVal wPrethTab As OpstEdenTabPage, ByVal acPole() As BazaPrivOrgTip.PrivOrgTip, ByVal VisinaPanel As Integer, ByVal OffsetPanelY As Integer, ByVal KadeX As Integer, ByVal ImePodmeni As String)

        Dim i As Integer

        Dim MyPanel As New Panel


        Dim lblGener_Moze As New Label
        Dim lblGener_NeMoze As New Label

        Dim lblVnes As New Label
        Dim lblIzmena As New Label
        Dim lblBrisenje As New Label
        Dim lblPregled As New Label
        Dim MyFont As New Font(fontTek, 9)



        Dim MojTabDruga As OpstEdenTabPage
        Dim yOfs As Single
        ' The header row is moved by -0.6 when it follows the group field on an existing tab and
        ' by 0.7 at the top of a freshly created tab.
        If wPrethTab IsNot Nothing Then
            MojTabDruga = wPrethTab
            yOfs = -0.6
        Else
            MojTabDruga = New OpstEdenTabPage("")
            NovTabEden(EkranOpst.PrefixNeKod + ImePodmeni, MojTabDruga, MojTabCel)
            NovContainer(MojTabDruga)
            yOfs = 0.7
        End If


        'hederi
        NovBezGroup()
        NadoluTekMe(yOfs)
        DodLabelaMeDesno(0, 5, lblGener_Moze, modPrv.resTek.GetString("priv-gener-moze"), KonfOffXDesnoChkVoNiza)
        DodLabelaMeDesno(1, 5, lblGener_NeMoze, modPrv.resTek.GetString("priv-gener-nemoze"), KonfOffXDesnoChkVoNiza)
        DodLabelaMeDesno(2, 5, lblVnes, modPrv.resTek.GetString("priv-vnes"), KonfOffXDesnoChkVoNiza)
        DodLabelaMeDesno(3, 5, lblIzmena, modPrv.resTek.GetString("priv-izmena"), KonfOffXDesnoChkVoNiza)
        DodLabelaMeDesno(4, 5, lblBrisenje, modPrv.resTek.GetString("priv-brisenje"), KonfOffXDesnoChkVoNiza)
        DodLabelaMeDesno(5, 5, lblPregled, modPrv.resTek.GetString("pregled"), KonfOffXDesnoChkVoNiza)

        ZavrsiNovBezGroup()

        ' Headers go on the tab itself. The rows go into MyPanel, which is VisinaPanel high and
        ' placed OffsetPanelY down.
        NovPanel(MyPanel, VisinaPanel, OffsetPanelY)
        NovContainer(MyPanel)

        NovBezGroup()

        For i = 0 To UBound(acPole) 'Linije

            Dim lblNaslov As New Label

            Dim chkGener_Moze As New OpstCheckBox
            Dim chkGener_NeMoze As New OpstCheckBox
            Dim chkVnes As New OpstCheckBox
            Dim chkIzmena As New OpstCheckBox
            Dim chkBrisenje As New OpstCheckBox
            Dim chkPregled As New OpstCheckBox
            ' The row label reads "(Sifra) Opis", so Sifra "01" with Opis "Centar" shows "(01)
            ' Centar". The general-can box sits beside the label, and the other five boxes take
            ' slots 2 to 6 to its right on the same line.
            DodPoleMe(PrefixNeKod + "(" + acPole(i).Sifra + ") " + acPole(i).Opis, 1, lblNaslov, chkGener_Moze, KonfSirinaLabelaTockiSiroka, KonfOffXSirokaLbl)
            lblNaslov.Font = MyFont
            DodPoleMeDesnoTxt(2, 4, lblNaslov, chkGener_NeMoze, KonfOffXDesnoChkVoNiza)
            DodPoleMeDesnoTxt(3, 4, lblNaslov, chkVnes, KonfOffXDesnoChkVoNiza)
            DodPoleMeDesnoTxt(4, 4, lblNaslov, chkIzmena, KonfOffXDesnoChkVoNiza)
            DodPoleMeDesnoTxt(5, 4, lblNaslov, chkBrisenje, KonfOffXDesnoChkVoNiza)
            DodPoleMeDesnoTxt(6, 4, lblNaslov, chkPregled, KonfOffXDesnoChkVoNiza)
            ' Only the second and third rows (i = 1 and 2) carry the bulk buttons, so a list with
            ' fewer rows gets none. A given wPrethTab selects the set-0 handlers; otherwise KadeX
            ' 2 selects set 2 and any other value selects set 1. With the calls in NacrtajEkran,
            ' the second list uses set 1.
            If i = 1 Then
                Dim cmdMoze0 As New Button
                DodPoleMeDesnoTxt(6, 11, lblNaslov, cmdMoze0, KonfOffXDesnoChkVoNiza)
                cmdMoze0.Text = modPrv.resTek.GetString("site") + " " + modPrv.resTek.GetString("priv-gener-moze")
                ' The button keeps the Y position it was given but sits 20 pixels right of the
                ' view box. BringToFront keeps it above any control it overlaps.
                cmdMoze0.Location = New Point(chkPregled.Location.X + 20, cmdMoze0.Location.Y)
                If wPrethTab IsNot Nothing Then
                    AddHandler cmdMoze0.Click, AddressOf SiteMoze0_Click
                Else
                    If KadeX = 2 Then
                        AddHandler cmdMoze0.Click, AddressOf SiteMoze2_Click
                    Else
                        AddHandler cmdMoze0.Click, AddressOf SiteMoze1_Click
                    End If
                End If
                cmdMoze0.BringToFront()
            ElseIf i = 2 Then
                Dim cmdNeMoze0 As New Button
                DodPoleMeDesnoTxt(6, 11, lblNaslov, cmdNeMoze0, KonfOffXDesnoChkVoNiza)
                cmdNeMoze0.Text = modPrv.resTek.GetString("site") + " " + modPrv.resTek.GetString("priv-gener-nemoze")
                cmdNeMoze0.Location = New Point(chkPregled.Location.X + 20, cmdNeMoze0.Location.Y)
                If wPrethTab IsNot Nothing Then
                    AddHandler cmdNeMoze0.Click, AddressOf SiteNeMoze0_Click
                Else
                    If KadeX = 2 Then
                        AddHandler cmdNeMoze0.Click, AddressOf SiteNeMoze2_Click
                    Else
                        AddHandler cmdNeMoze0.Click, AddressOf SiteNeMoze1_Click
                    End If
                End If
                cmdNeMoze0.BringToFront()
            End If

            ' Handlers are attached before PostaviTekCheck below, so setting the initial box
            ' states already runs them.
            AddHandler chkGener_Moze.CheckedChanged, AddressOf GenerMoze_CheckedChanged
            AddHandler chkGener_NeMoze.CheckedChanged, AddressOf GenerNeMoze_CheckedChanged
            AddHandler chkVnes.CheckedChanged, AddressOf Vnes_CheckedChanged
            AddHandler chkIzmena.CheckedChanged, AddressOf Izmena_CheckedChanged
            AddHandler chkBrisenje.CheckedChanged, AddressOf Brisenje_CheckedChanged
            AddHandler chkPregled.CheckedChanged, AddressOf Pregled_CheckedChanged

            ' The shared handlers use these tags to find their row: a box tagged (KadeX, i)
            ' belongs to MoiPriv.SitePrivil(KadeX)(i).
            chkGener_Moze.XPole = KadeX
            chkGener_Moze.YPole = i
            chkGener_NeMoze.XPole = KadeX
            chkGener_NeMoze.YPole = i
            chkVnes.XPole = KadeX
            chkVnes.YPole = i
            chkIzmena.XPole = KadeX
            chkIzmena.YPole = i
            chkBrisenje.XPole = KadeX
            chkBrisenje.YPole = i
            chkPregled.XPole = KadeX
            chkPregled.YPole = i

            ' Headers are aligned to the box positions of row 1. In a list with fewer than two
            ' rows they keep the positions given by DodLabelaMeDesno.
            If i = 1 Then
                lblGener_Moze.Location = New Point(chkGener_Moze.Location.X, lblGener_Moze.Location.Y)
                lblGener_NeMoze.Location = New Point(chkGener_NeMoze.Location.X, lblGener_NeMoze.Location.Y)
                lblVnes.Location = New Point(chkVnes.Location.X, lblVnes.Location.Y)
                lblIzmena.Location = New Point(chkIzmena.Location.X, lblIzmena.Location.Y)
                lblBrisenje.Location = New Point(chkBrisenje.Location.X, lblBrisenje.Location.Y)
                lblPregled.Location = New Point(chkPregled.Location.X, lblPregled.Location.Y)
            End If

            ' The box order is fixed: 0 general-can, 1 general-cannot, 2 Vnes, 3 Izmena, 4
            ' Brisenje, 5 Pregled. PostaviTekCheck, PovratnoZapisi and every handler index by this
            ' order.
            acPole(i).NaEkranPrez = New OpstCheckBox() {chkGener_Moze, chkGener_NeMoze, chkVnes, chkIzmena, chkBrisenje, chkPregled}
            PostaviTekCheck(acPole(i))

        Next i

        ZavrsiNovBezGroup()
    End Sub

    ''' <summary>
    ''' A box is checked only when its flag equals "D"; "N", an empty string or any other value
    ''' unchecks it. Each assignment that changes a box raises its CheckedChanged handler, which may
    ''' clear other boxes and writes all six flags back into MoiPriv.SitePrivil. So a later
    ''' assignment here can alter a box set earlier.
    ''' </summary>
    Private Sub PostaviTekCheck(ByVal Privil As BazaPrivOrgTip.PrivOrgTip)

        Dim wTekGenerMoze As String = Privil.Gener_Moze 'vo mojata baza
        Dim wTekGenerNeMoze As String = Privil.Gener_NeMoze

        Privil.NaEkranPrez(0).Checked = Convert.ToBoolean(IIf(Privil.Gener_Moze = "D", True, False))
        Privil.NaEkranPrez(1).Checked = Convert.ToBoolean(IIf(Privil.Gener_NeMoze = "D", True, False))
        Privil.NaEkranPrez(2).Checked = Convert.ToBoolean(IIf(Privil.Vnes = "D", True, False))
        Privil.NaEkranPrez(3).Checked = Convert.ToBoolean(IIf(Privil.Izmena = "D", True, False))
        Privil.NaEkranPrez(4).Checked = Convert.ToBoolean(IIf(Privil.Brisenje = "D", True, False))
        Privil.NaEkranPrez(5).Checked = Convert.ToBoolean(IIf(Privil.Pregled = "D", True, False))

    End Sub

    Protected Overrides Sub DrugoLoad()

        'postavuva control na nekoja kontrola 
        Me.ActiveControl = txtGrupa

    End Sub

    ''' <summary>
    ''' The object is reset first and then the screen is redrawn from it explicitly. Focus moves to
    ''' the group field only when that field can take it.
    ''' </summary>
    Protected Overrides Sub OdPocetok()

        MoiPriv.Odnovo()

        MoiPriv_DodeliOdObj()

        'stavam e destupno ove prateno so SetEnabled
        If txtGrupa.Visible And txtGrupa.Enabled Then
            Me.ActiveControl = txtGrupa
        End If

    End Sub


    ''' <summary>
    ''' Runs on the object's DodeliOdObj event and is also called directly from OdPocetok.
    ''' </summary>
    Private Sub MoiPriv_DodeliOdObj() Handles MoiPriv.DodeliOdObj
        txtGrupa.Text = MoiPriv.Grupa
        DodeliPrivilegii()
    End Sub

    ''' <summary>
    ''' Only lists 0 and 1 are redrawn from their stored flags.
    ''' </summary>
    Private Sub DodeliPrivilegii()
        Dodeli_1_Privilegii(MoiPriv.SitePrivil(0), MojTabCel.TabPages(0))
        Dodeli_1_Privilegii(MoiPriv.SitePrivil(1), MojTabCel.TabPages(1))
    End Sub

    Private Sub Dodeli_1_Privilegii(ByVal acPriv() As BazaPrivOrgTip.PrivOrgTip, ByVal EdenTab As TabPage)
        ' A list that was never filled is skipped instead of reaching UBound.
        If acPriv Is Nothing Then Exit Sub

        Dim i As Integer
        For i = 0 To UBound(acPriv)
            PostaviTekCheck(acPriv(i))
        Next i
    End Sub

    ''' <summary>
    ''' ReDim with upper bound -1 gives a zero-length array, so the left menu gets no entries.
    ''' </summary>
    Protected Overrides Function DefMeniLevo() As String()

        Dim sMeni() As String
        ReDim sMeni(-1)

        Return sMeni

    End Function

    ''' <summary>
    ''' Writes each box state as "D" or "N" into the row at (xKoor, yKoor), which is the row whose
    ''' NaEkranPrez array is passed in.
    ''' </summary>
    Private Sub PovratnoZapisi(ByVal xKoor As Integer, ByVal yKoor As Integer, ByVal InternaPrez() As OpstCheckBox)

        With MoiPriv.SitePrivil(xKoor)(yKoor)
            .Gener_Moze = IIf(InternaPrez(0).Checked, "D", "N").ToString()
            .Gener_NeMoze = IIf(InternaPrez(1).Checked, "D", "N").ToString()
            .Vnes = IIf(InternaPrez(2).Checked, "D", "N").ToString()
            .Izmena = IIf(InternaPrez(3).Checked, "D", "N").ToString()
            .Brisenje = IIf(InternaPrez(4).Checked, "D", "N").ToString()
            .Pregled = IIf(InternaPrez(5).Checked, "D", "N").ToString()
        End With
    End Sub

    ''' <summary>
    ''' Ticking general-can clears the other five boxes, while unticking only stores the new state.
    ''' Each cleared box that changes fires its own handler, which writes the row again, and the
    ''' final PovratnoZapisi stores the end state. For example, a row at N,N,D,D,N,N becomes
    ''' D,N,N,N,N,N.
    ''' </summary>
    Private Sub GenerMoze_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim MyChk As OpstCheckBox = sender
        Dim xKoord As Integer = MyChk.XPole
        Dim yKoord As Integer = MyChk.YPole
        Dim InternaPrez() As OpstCheckBox = MoiPriv.SitePrivil(xKoord)(yKoord).NaEkranPrez

        InternaPrez(0).Checked = MyChk.Checked 'gener moze

        If MyChk.Checked Then
            'znaci ako e vclucena zacopamGenerMoze(), ostale da se isklcat
            InternaPrez(1).Checked = False 'gener ne moze
            InternaPrez(2).Checked = False
            InternaPrez(3).Checked = False
            InternaPrez(4).Checked = False
            InternaPrez(5).Checked = False
        End If

        PovratnoZapisi(xKoord, yKoord, InternaPrez)
        ' Lets pending window messages such as repaints be processed before the handler returns.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Mirrors general-can: ticking general-cannot clears general-can and the four specific rights.
    ''' </summary>
    Private Sub GenerNeMoze_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim MyChk As OpstCheckBox = sender
        Dim xKoord As Integer = MyChk.XPole
        Dim yKoord As Integer = MyChk.YPole
        Dim InternaPrez() As OpstCheckBox = MoiPriv.SitePrivil(xKoord)(yKoord).NaEkranPrez

        InternaPrez(1).Checked = MyChk.Checked
        If MyChk.Checked Then
            InternaPrez(0).Checked = False 'gener moze
            InternaPrez(2).Checked = False
            InternaPrez(3).Checked = False
            InternaPrez(4).Checked = False
            InternaPrez(5).Checked = False
        End If
        PovratnoZapisi(xKoord, yKoord, InternaPrez)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Ticking a specific right clears only the two general boxes, so specific rights can be
    ''' combined. For example, D,N,N,N,N,N with Vnes ticked becomes N,N,D,N,N,N.
    ''' </summary>
    Private Sub Vnes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim MyChk As OpstCheckBox = sender
        Dim xKoord As Integer = MyChk.XPole
        Dim yKoord As Integer = MyChk.YPole
        Dim InternaPrez() As OpstCheckBox = MoiPriv.SitePrivil(xKoord)(yKoord).NaEkranPrez
        If MyChk.Checked Then
            InternaPrez(0).Checked = False 'gener moze
            InternaPrez(1).Checked = False 'gener ne moze
        End If
        InternaPrez(2).Checked = MyChk.Checked
        PovratnoZapisi(xKoord, yKoord, InternaPrez)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Same rule as Vnes_CheckedChanged, applied to the edit flag at index 3.
    ''' </summary>
    Private Sub Izmena_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim MyChk As OpstCheckBox = sender
        Dim xKoord As Integer = MyChk.XPole
        Dim yKoord As Integer = MyChk.YPole
        Dim InternaPrez() As OpstCheckBox = MoiPriv.SitePrivil(xKoord)(yKoord).NaEkranPrez
        If MyChk.Checked Then
            InternaPrez(0).Checked = False
            InternaPrez(1).Checked = False
        End If
        InternaPrez(3).Checked = MyChk.Checked
        PovratnoZapisi(xKoord, yKoord, InternaPrez)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Same rule, applied to the delete flag at index 4.
    ''' </summary>
    Private Sub Brisenje_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim MyChk As OpstCheckBox = sender
        Dim xKoord As Integer = MyChk.XPole
        Dim yKoord As Integer = MyChk.YPole
        Dim InternaPrez() As OpstCheckBox = MoiPriv.SitePrivil(xKoord)(yKoord).NaEkranPrez
        If MyChk.Checked Then
            InternaPrez(0).Checked = False
            InternaPrez(1).Checked = False
        End If
        InternaPrez(4).Checked = MyChk.Checked
        PovratnoZapisi(xKoord, yKoord, InternaPrez)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Same rule, applied to the view flag at index 5.
    ''' </summary>
    Private Sub Pregled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim MyChk As OpstCheckBox = sender
        Dim xKoord As Integer = MyChk.XPole
        Dim yKoord As Integer = MyChk.YPole
        Dim InternaPrez() As OpstCheckBox = MoiPriv.SitePrivil(xKoord)(yKoord).NaEkranPrez
        If MyChk.Checked Then
            InternaPrez(0).Checked = False
            InternaPrez(1).Checked = False
        End If
        InternaPrez(5).Checked = MyChk.Checked
        PovratnoZapisi(xKoord, yKoord, InternaPrez)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The group code reaches the object only when the field raises Validated, not on each
    ''' keystroke.
    ''' </summary>
    Private Sub txtGrupa_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGrupa.Validated
        MoiPriv.Grupa = txtGrupa.Text
    End Sub

    ''' <summary>
    ''' Both lists are normalized on every accept. The result is always True, so this step never
    ''' blocks saving.
    ''' </summary>
    Protected Overrides Function DrugoProveriAkc() As Boolean

        Sredi_1_Site(MoiPriv.SitePrivil(0), "Org.Ed")
        Sredi_1_Site(MoiPriv.SitePrivil(1), "Firmi")

        Return True 'uvek zapishuva za da ja restartira aplikacijata

    End Function

    ''' <summary>
    ''' Changes a list only when every row has general-can "D", or every row has general-cannot "D".
    ''' In either case all rows become general-can "N" and general-cannot "D", and a message naming
    ''' the list is shown. For example, three rows all at general-can "D" are turned into
    ''' general-cannot, while a mixed list is left as it is. The four specific flags are never
    ''' touched, and the check boxes are not redrawn here.
    ''' </summary>
    Private Sub Sredi_1_Site(ByVal acPriv() As BazaPrivOrgTip.PrivOrgTip, ByVal wImeTab As String)
        Dim cc As Integer
        Dim NeMozeSiteVo_1_Site As Boolean = True
        Dim MozeSiteVo_1_Site As Boolean = True

        If acPriv Is Nothing Then Exit Sub

        'ova e za da proveri dali ima nekoja privilegija koja ne e ni vo nemoze ni vo moze  
        'za taa mu ja setiram posebna kratica
        For cc = 0 To UBound(acPriv)
            With acPriv(cc)
                If .Gener_Moze <> "D" Then MozeSiteVo_1_Site = False
                If .Gener_NeMoze <> "D" Then NeMozeSiteVo_1_Site = False
            End With
        Next cc


        ' For an empty list neither loop runs, so both flags stay True and the message is still
        ' shown.
        If MozeSiteVo_1_Site = True OrElse NeMozeSiteVo_1_Site = True Then
            For cc = 0 To UBound(acPriv)
                With acPriv(cc)
                    .Gener_Moze = "N"
                    .Gener_NeMoze = "D"
                End With
            Next cc
            Msg.Por("priv-se-dozv", wImeTab)
        End If
    End Sub

    ''' <summary>
    ''' The digit in each bulk handler's name is the SitePrivil index it rewrites.
    ''' </summary>
    Private Sub SiteMoze0_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Site_Moze_NeMoze(MoiPriv.SitePrivil(0), "D", "N")
    End Sub

    Private Sub SiteNeMoze0_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Site_Moze_NeMoze(MoiPriv.SitePrivil(0), "N", "D")
    End Sub

    Private Sub SiteMoze1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Site_Moze_NeMoze(MoiPriv.SitePrivil(1), "D", "N")
    End Sub

    Private Sub SiteNeMoze1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Site_Moze_NeMoze(MoiPriv.SitePrivil(1), "N", "D")
    End Sub

    Private Sub SiteMoze2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Site_Moze_NeMoze(MoiPriv.SitePrivil(2), "D", "N")
    End Sub

    Private Sub SiteNeMoze2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Site_Moze_NeMoze(MoiPriv.SitePrivil(2), "N", "D")
    End Sub
    ''' <summary>
    ''' Sets every row of the list to the given general pair and clears the four specific rights, so
    ''' "D","N" turns each row into D,N,N,N,N,N. The boxes are then redrawn through
    ''' DodeliPrivilegii, which covers only lists 0 and 1.
    ''' </summary>
    Private Sub Site_Moze_NeMoze(ByVal acPriv() As BazaPrivOrgTip.PrivOrgTip, ByVal wMoze As String, ByVal wNeMoze As String)
        Dim cc As Integer

        If acPriv Is Nothing Then Exit Sub

        For cc = 0 To UBound(acPriv)
            With acPriv(cc)
                .Gener_Moze = wMoze
                .Gener_NeMoze = wNeMoze
                .Vnes = "N"
                .Izmena = "N"
                .Brisenje = "N"
                .Pregled = "N"
            End With
        Next cc
        DodeliPrivilegii()
    End Sub

End Class
