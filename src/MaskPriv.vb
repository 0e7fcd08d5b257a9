''' <summary>
''' Builds and runs a privilege editing screen over a BazaPriv object whose SitePrivil is a jagged
''' array. Each outer entry becomes one tab; the first shares MojTabGlaven with the group field
''' txtGrupa. Element 0 of each entry only supplies the tab title, and elements 1 onward become rows
''' of seven check boxes. Each row's boxes are stored in that Privilegija's NaEkranPrez and carry
''' XPole/YPole, the outer and inner indexes, so every CheckedChanged handler can find its row again
''' in MoiPriv.SitePrivil. PostaviTekCheck copies the stored flags onto the boxes, while the
''' handlers keep the columns exclusive and write the flags back as "D"/"N" through PovratnoZapisi.
''' The per-tab buttons check a whole column through SiteCheck, which fires those same handlers.
''' </summary>
Public Class MaskPriv

    Private WithEvents MoiPriv As BazaPriv

    Public Sub New(ByVal LokObj As BazaPriv, ByVal AktMoznost As String)
        MyBase.New(LokObj, AktMoznost)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' MoiPriv must be assigned before PolniPrivilegii is called on it. NacrtajEkran later
        ' reads SitePrivil(0)(0) and the outer count, so by then SitePrivil needs at least one
        ' entry that has an element 0.
        MoiPriv = LokObj

        MoiPriv.PolniPrivilegii()

        ' Add any initialization after the InitializeComponent() call
    End Sub

    Protected Overrides Function MozeKopceNavig() As Boolean
        Return False
    End Function
    Protected Overrides Function MozeKopcePregled() As Boolean
        Return False
    End Function
    ''' <summary>
    ''' First tab page. It holds the group field and also receives the first SitePrivil entry, so
    ''' DodajPanel is handed this page for index 0 instead of creating a new one.
    ''' </summary>
    Dim WithEvents MojTabGlaven As New OpstEdenTabPage("")

    Dim GreskaProv As New ErrorProvider
    Dim lblImeGrKor As New Label
    ''' <summary>
    ''' VB runs field initializers in declaration order, so lblImeGrKor and GreskaProv must be
    ''' declared above this box, which receives both at construction.
    ''' </summary>
    Dim WithEvents txtGrupa As New BridanoSifra("SYSUSERS", 6, lblImeGrKor, True, GreskaProv)
    Dim lblGrupa As New Label
    Dim WithEvents txtNisto As New OpstTextBox
    Dim lblNisto As New Label
    Dim PanelGlaven As New System.Windows.Forms.Panel
    Dim WithEvents chk As OpstCheckBox
    Protected Overrides Sub NacrtajEkran()
        Dim ImeModul As String
        Dim i As Integer
        ' PocX is passed as DodajPanel's VisinaPanel argument and PocY as its OffsetPanelY,
        ' whatever the X/Y names suggest; every tab gets the same 420 and 60.
        Dim PocX As Integer = 420
        Dim PocY As Integer = 60
        GreskaProv.ContainerControl = Me


        OpstiPodatociForma("a-privil", 600, LorriBex.fontTekNum, 9, 830)

        MyBase.SetirajParamForma(LorriBex.TipoviMaski.Mala)
        ForsirajNajlevo()
        NovTabCelAnchorGore(MojTabCel, 495)
        ' The tab title comes from element 0 of the first entry; DodajPanel names every later tab
        ' by the same element-0 rule.
        ImeModul = MeniAktSite.MeniMapIme(MoiPriv.SitePrivil(0)(0).Operacija)
        NovTabEden(MaskOpst.PrefixNeKod & ImeModul, MojTabGlaven, MojTabCel)
        NovContainer(MojTabGlaven)
        NovBezGroup()
        DodPoleOpisMe("priv-grupa-korisnik", 17, lblGrupa, txtGrupa, lblImeGrKor, 20)
        txtGrupa.DelOdKluc = True
        NadoluTekMe(-0.5)
        DodPoleMe("prazen", 1, lblNisto, txtNisto)
        ZavrsiNovBezGroup()

        ' The outer index i is passed as KadeX and becomes each box's XPole, which the handlers
        ' use as the first SitePrivil index. Only i = 0 reuses MojTabGlaven. An entry holding only
        ' element 0 gets a tab with headers and buttons but no rows.
        For i = 0 To UBound(MoiPriv.SitePrivil)
            If i = 0 Then
                DodajPanel(MojTabGlaven, MoiPriv.SitePrivil(i), PocX, PocY, i)
            Else
                DodajPanel(Nothing, MoiPriv.SitePrivil(i), PocX, PocY, i)
            End If
        Next

        DefContainer()

    End Sub
    Private Sub DodajPanel(ByVal wPrethTab As OpstEdenTabPage, ByVal acPole() As BazaPriv.Privilegija, ByVal VisinaPanel As Integer, ByVal OffsetPanelY As Integer, ByVal KadeX As Integer)
        Dim tab As OpstEdenTabPage
        Dim MojPanel As New System.Windows.Forms.Panel
        Dim SITEbut As System.Windows.Forms.Button
        Dim cmdNeMoze, cmdPregled As System.Windows.Forms.Button
        Dim ImeModul As String
        Dim I As Integer
        Dim x1 As New Label
        Dim x2 As New Label
        Dim x3 As New Label
        Dim x4 As New Label
        Dim x5 As New Label
        Dim x6 As New Label
        Dim x7 As New Label
        Dim tmp As Single

        ImeModul = MeniAktSite.MeniMapIme(acPole(0).Operacija)

        ' With no page given, a new tab is created and titled, and the shift passed to NadoluTekMe
        ' is 0.7. On the shared first page it is -0.6, below the group field already placed there.
        If wPrethTab Is Nothing Then
            tab = New OpstEdenTabPage("")
            NovTabEden(MaskOpst.PrefixNeKod & ImeModul, tab, MojTabCel)
            NovContainer(tab)
            tmp = 0.7
        Else
            tab = wPrethTab
            tmp = -0.6
        End If
        NovBezGroup()
        NadoluTekMe(tmp)
        ' The seven column headers are placed before the panel exists; their X positions are
        ' corrected once the first row's boxes have been laid out.
        DodLabelaMeDesno(0, 5, x1, modPrv.resTek.GetString("priv-opst-dozv"), KonfOffXDesnoChkVoNiza)
        DodLabelaMeDesno(1, 5, x2, modPrv.resTek.GetString("priv-gener-moze"), KonfOffXDesnoChkVoNiza)
        DodLabelaMeDesno(2, 5, x3, modPrv.resTek.GetString("priv-gener-nemoze"), KonfOffXDesnoChkVoNiza)
        DodLabelaMeDesno(3, 5, x4, modPrv.resTek.GetString("priv-vnes"), KonfOffXDesnoChkVoNiza)
        DodLabelaMeDesno(4, 5, x5, modPrv.resTek.GetString("priv-izmena"), KonfOffXDesnoChkVoNiza)
        DodLabelaMeDesno(5, 5, x6, modPrv.resTek.GetString("priv-brisenje"), KonfOffXDesnoChkVoNiza)
        DodLabelaMeDesno(6, 5, x7, modPrv.resTek.GetString("priv-pregled"), KonfOffXDesnoChkVoNiza)
        ZavrsiNovBezGroup()
        ' The buttons and all rows go into this panel, which SiteCheck later scans.
        NovPanel(MojPanel, VisinaPanel, OffsetPanelY)
        NovContainer(MojPanel)
        NovBezGroup()
        NadoluTekMe(0.2)
        SITEbut = New Button
        SITEbut.Location = New System.Drawing.Point(25, 5)
        SITEbut.Size = New System.Drawing.Size(120, 20)
        SITEbut.Text = modPrv.resTek.GetString("site") & " " & modPrv.resTek.GetString("priv-gener-moze")
        MojPanel.Controls.Add(SITEbut)
        AddHandler SITEbut.Click, AddressOf cmdSiteMoze_Click
        ' Tag holds the panel so SiteCheck can reach this tab's boxes from the clicked button; the
        ' other two buttons get the same Tag.
        SITEbut.Tag = MojPanel
        SITEbut.TabStop = False
        cmdNeMoze = New Button
        cmdNeMoze.Location = New System.Drawing.Point(160, 5)
        cmdNeMoze.Size = New System.Drawing.Size(120, 20)
        cmdNeMoze.Text = modPrv.resTek.GetString("site") & " " & modPrv.resTek.GetString("priv-gener-nemoze")
        MojPanel.Controls.Add(cmdNeMoze)
        AddHandler cmdNeMoze.Click, AddressOf cmdSiteNeMoze_Click
        cmdNeMoze.Tag = MojPanel
        cmdNeMoze.TabStop = False
        cmdPregled = New Button
        cmdPregled.Location = New System.Drawing.Point(295, 5)
        cmdPregled.Size = New System.Drawing.Size(120, 20)
        cmdPregled.Text = modPrv.resTek.GetString("site") & " " & modPrv.resTek.GetString("priv-pregled")
        MojPanel.Controls.Add(cmdPregled)
        AddHandler cmdPregled.Click, AddressOf cmdSitePregled_Click
        cmdPregled.Tag = MojPanel
        cmdPregled.TabStop = False
        Dim CheckGen As OpstCheckBox
        Dim CheckGenMoze As OpstCheckBox
        Dim CheckGenNeMoze As OpstCheckBox
        Dim CheckVnes As OpstCheckBox
        Dim CheckIzmena As OpstCheckBox
        Dim CheckBrisenje As OpstCheckBox
        Dim CheckPregled As OpstCheckBox
        Dim lblla As System.Windows.Forms.Label

        ' Rows start at 1 because element 0 only supplies the tab title. The order of the seven
        ' boxes in NaEkranPrez (0 through 6) is the index that PostaviTekCheck, PovratnoZapisi and
        ' every handler rely on.
        For I = 1 To UBound(acPole)
            lblla = New Label
            CheckGen = New OpstCheckBox
            CheckGenMoze = New OpstCheckBox
            CheckGenNeMoze = New OpstCheckBox
            CheckVnes = New OpstCheckBox
            CheckIzmena = New OpstCheckBox
            CheckBrisenje = New OpstCheckBox
            CheckPregled = New OpstCheckBox

            ' The first box only shows Operac_DefMoze. It is disabled, gets no handler, and
            ' PovratnoZapisi never writes it back.
            CheckGen.MozeEnabled = False

            DodPoleMe(EkranOpst.PrefixNeKod & MeniAktSite.MeniMapIme(acPole(I).Operacija), 1, lblla, CheckGen, EkranOpst.KonfSirinaLabelaTockiSiroka, EkranOpst.KonfOffXSirokaLbl)
            DodPoleMeDesnoTxt(2, 4, lblla, CheckGenMoze, KonfOffXDesnoChkVoNiza)
            DodPoleMeDesnoTxt(3, 4, lblla, CheckGenNeMoze, KonfOffXDesnoChkVoNiza)
            DodPoleMeDesnoTxt(4, 4, lblla, CheckVnes, KonfOffXDesnoChkVoNiza)
            DodPoleMeDesnoTxt(5, 4, lblla, CheckIzmena, KonfOffXDesnoChkVoNiza)
            DodPoleMeDesnoTxt(6, 4, lblla, CheckBrisenje, KonfOffXDesnoChkVoNiza)
            DodPoleMeDesnoTxt(7, 4, lblla, CheckPregled, KonfOffXDesnoChkVoNiza)

            ' The handlers are attached before PostaviTekCheck runs below, so the initial checking
            ' already applies the exclusivity rules and the write-back.
            AddHandler CheckGenMoze.CheckedChanged, AddressOf GenerMoze_CheckedChanged
            AddHandler CheckGenNeMoze.CheckedChanged, AddressOf GenerNeMoze_CheckedChanged
            AddHandler CheckVnes.CheckedChanged, AddressOf Vnes_CheckedChanged
            AddHandler CheckIzmena.CheckedChanged, AddressOf Izmena_CheckedChanged
            AddHandler CheckBrisenje.CheckedChanged, AddressOf Brisenje_CheckedChanged
            AddHandler CheckPregled.CheckedChanged, AddressOf Pregled_CheckedChanged
            ' XPole and YPole are the outer and inner SitePrivil indexes; for example, row 3 on
            ' the second tab gets XPole 1 and YPole 3.
            CheckGen.XPole = KadeX
            CheckGen.YPole = I
            CheckGenMoze.XPole = KadeX
            CheckGenMoze.YPole = I
            ' SpecOzn marks the columns the three tab buttons target: "M" for box 1, "N" for box
            ' 2, "P" for box 6. The other boxes get no mark here.
            CheckGenMoze.SpecOzn = "M"
            CheckGenNeMoze.XPole = KadeX
            CheckGenNeMoze.YPole = I
            CheckGenNeMoze.SpecOzn = "N"
            CheckVnes.XPole = KadeX
            CheckVnes.YPole = I
            CheckIzmena.XPole = KadeX
            CheckIzmena.YPole = I
            CheckBrisenje.XPole = KadeX
            CheckBrisenje.YPole = I
            CheckPregled.XPole = KadeX
            CheckPregled.YPole = I
            CheckPregled.SpecOzn = "P"
            ' Only the first row's box positions are used to align the column headers.
            If I = 1 Then
                x1.Location = New Point(CheckGen.Location.X, x1.Location.Y)
                x2.Location = New Point(CheckGenMoze.Location.X, x2.Location.Y)
                x3.Location = New Point(CheckGenNeMoze.Location.X, x3.Location.Y)
                x4.Location = New Point(CheckVnes.Location.X, x4.Location.Y)
                x5.Location = New Point(CheckIzmena.Location.X, x5.Location.Y)
                x6.Location = New Point(CheckBrisenje.Location.X, x6.Location.Y)
                x7.Location = New Point(CheckPregled.Location.X, x7.Location.Y)
            End If
            CheckGen.Enabled = False
            acPole(I).NaEkranPrez = New OpstCheckBox() {CheckGen, CheckGenMoze, CheckGenNeMoze, CheckVnes, CheckIzmena, CheckBrisenje, CheckPregled}
            'tuka treba na pocetokot za Read da se postavat Checkiranje
            PostaviTekCheck(acPole(I))
        Next

        ZavrsiNovBezGroup()

    End Sub
    ''' <summary>
    ''' Maps each stored flag to one box by index: "D" checks it and any other value unchecks it.
    ''' NaEkranPrez must already be built. Changing a box can raise the handlers attached in
    ''' DodajPanel, so these assignments may also clear conflicting boxes and write flags back.
    ''' </summary>
    Private Sub PostaviTekCheck(ByVal Privil As BazaPriv.Privilegija)
        Privil.NaEkranPrez(0).Checked = CBool(IIf(Privil.Operac_DefMoze = "D", True, False))
        Privil.NaEkranPrez(1).Checked = CBool(IIf(Privil.Gener_Moze = "D", True, False))
        Privil.NaEkranPrez(2).Checked = CBool(IIf(Privil.Gener_NeMoze = "D", True, False))
        Privil.NaEkranPrez(3).Checked = CBool(IIf(Privil.Vnes = "D", True, False))
        Privil.NaEkranPrez(4).Checked = CBool(IIf(Privil.Izmena = "D", True, False))
        Privil.NaEkranPrez(5).Checked = CBool(IIf(Privil.Brisenje = "D", True, False))
        Privil.NaEkranPrez(6).Checked = CBool(IIf(Privil.Pregled = "D", True, False))
    End Sub
    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = txtGrupa
    End Sub

    ''' <summary>
    ''' Resets the BazaPriv object, then pushes its state onto the screen the same way the
    ''' DodeliOdObj event does. Focus returns to txtGrupa only when it is visible and enabled.
    ''' </summary>
    Protected Overrides Sub OdPocetok()
        MoiPriv.Odnovo()
        MoiPriv_DodeliOdObj()
        If txtGrupa.Visible And txtGrupa.Enabled Then Me.ActiveControl = txtGrupa
    End Sub

    ''' <summary>
    ''' Raised by MoiPriv; copies the group code into the text box and re-applies every row's flags
    ''' to the existing boxes.
    ''' </summary>
    Private Sub MoiPriv_DodeliOdObj() Handles MoiPriv.DodeliOdObj
        txtGrupa.Text = MoiPriv.Grupa
        DodeliPrivilegii()
    End Sub
    ''' <summary>
    ''' A null outer array or null entries are skipped, and element 0 of each entry is skipped
    ''' because it has no boxes. The remaining rows need the NaEkranPrez arrays that DodajPanel
    ''' built, so the screen must be drawn first.
    ''' </summary>
    Private Sub DodeliPrivilegii()
        Dim X, Y As Integer
        Dim PrivilArr() As BazaPriv.Privilegija

        If MoiPriv.SitePrivil Is Nothing Then Exit Sub
        For X = 0 To UBound(MoiPriv.SitePrivil)
            PrivilArr = MoiPriv.SitePrivil(X)

            If PrivilArr Is Nothing Then
            Else
                For Y = 1 To UBound(PrivilArr)
                    PostaviTekCheck(PrivilArr(Y))
                Next
            End If
        Next

    End Sub
    Protected Overrides Function DefMeniLevo() As String()
        ' mm(-1) declares a zero-length array, so this override supplies no entries.
        Dim mm(-1) As String
        Return mm
    End Function
    ''' <summary>
    ''' Writes boxes 1 to 6 of one row back into MoiPriv.SitePrivil(x)(y), as "D" for checked and
    ''' "N" otherwise. Box 0 and Operac_DefMoze are left alone. It assigns through the array, so the
    ''' element in SitePrivil is updated in place.
    ''' </summary>
    Private Sub PovratnoZapisi(ByVal xKoor As Integer, ByVal yKoor As Integer, ByVal InternaPrez() As OpstCheckBox)
        Dim as1()() As BazaPriv.Privilegija
        Dim x, y As Integer

        as1 = MoiPriv.SitePrivil
        x = xKoor
        y = yKoor
        as1(x)(y).Gener_Moze = IIf(InternaPrez(1).Checked, "D", "N").ToString
        as1(x)(y).Gener_NeMoze = IIf(InternaPrez(2).Checked, "D", "N").ToString
        as1(x)(y).Vnes = IIf(InternaPrez(3).Checked, "D", "N").ToString
        as1(x)(y).Izmena = IIf(InternaPrez(4).Checked, "D", "N").ToString
        as1(x)(y).Brisenje = IIf(InternaPrez(5).Checked, "D", "N").ToString
        as1(x)(y).Pregled = IIf(InternaPrez(6).Checked, "D", "N").ToString

    End Sub


    ''' <summary>
    ''' Box 1 excludes all others. Checking it clears boxes 2 to 6, and each cleared box runs its
    ''' own handler, which then only writes back. Unchecking it clears nothing. Example: a row with
    ''' boxes 3 and 4 checked ends with only box 1 checked, Gener_Moze "D" and the other five flags
    ''' "N".
    ''' </summary>
    Private Sub GenerMoze_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ip As OpstCheckBox = CType(sender, OpstCheckBox)
        Dim CheckBoxovi() As OpstCheckBox
        Dim x, y As Integer
        x = ip.XPole
        y = ip.YPole
        CheckBoxovi = MoiPriv.SitePrivil(x)(y).NaEkranPrez
        CheckBoxovi(1).Checked = ip.Checked
        If ip.Checked Then
            CheckBoxovi(2).Checked = False
            CheckBoxovi(3).Checked = False
            CheckBoxovi(4).Checked = False
            CheckBoxovi(5).Checked = False
            CheckBoxovi(6).Checked = False
        End If
        PovratnoZapisi(x, y, CheckBoxovi)
        ' DoEvents lets pending messages, such as repaints of the boxes just cleared, run before
        ' the handler returns.
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Mirror of GenerMoze_CheckedChanged for box 2: checking it clears box 1 and boxes 3 to 6.
    ''' </summary>
    Private Sub GenerNeMoze_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ip As OpstCheckBox = CType(sender, OpstCheckBox)
        Dim CheckBoxovi() As OpstCheckBox
        Dim x, y As Integer
        x = ip.XPole
        y = ip.YPole
        CheckBoxovi = MoiPriv.SitePrivil(x)(y).NaEkranPrez
        CheckBoxovi(2).Checked = ip.Checked
        If ip.Checked Then
            CheckBoxovi(1).Checked = False
            CheckBoxovi(3).Checked = False
            CheckBoxovi(4).Checked = False
            CheckBoxovi(5).Checked = False
            CheckBoxovi(6).Checked = False
        End If
        PovratnoZapisi(x, y, CheckBoxovi)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Boxes 3 to 6 may be combined freely. Checking any of them clears only boxes 1 and 2, so
    ''' through these handlers the first two columns stay apart from the last four.
    ''' </summary>
    Private Sub Vnes_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ip As OpstCheckBox = CType(sender, OpstCheckBox)
        Dim CheckBoxovi() As OpstCheckBox
        Dim x, y As Integer
        x = ip.XPole
        y = ip.YPole
        CheckBoxovi = MoiPriv.SitePrivil(x)(y).NaEkranPrez
        If ip.Checked Then
            CheckBoxovi(1).Checked = False
            CheckBoxovi(2).Checked = False
        End If
        CheckBoxovi(3).Checked = ip.Checked
        PovratnoZapisi(x, y, CheckBoxovi)
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Same rule as Vnes_CheckedChanged, applied to box 4.
    ''' </summary>
    Private Sub Izmena_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ip As OpstCheckBox = CType(sender, OpstCheckBox)
        Dim CheckBoxovi() As OpstCheckBox
        Dim x, y As Integer
        x = ip.XPole
        y = ip.YPole
        CheckBoxovi = MoiPriv.SitePrivil(x)(y).NaEkranPrez
        If ip.Checked Then
            CheckBoxovi(1).Checked = False
            CheckBoxovi(2).Checked = False
        End If
        CheckBoxovi(4).Checked = ip.Checked
        PovratnoZapisi(x, y, CheckBoxovi)
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Same rule as Vnes_CheckedChanged, applied to box 5.
    ''' </summary>
    Private Sub Brisenje_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ip As OpstCheckBox = CType(sender, OpstCheckBox)
        Dim CheckBoxovi() As OpstCheckBox
        Dim x, y As Integer
        x = ip.XPole
        y = ip.YPole
        CheckBoxovi = MoiPriv.SitePrivil(x)(y).NaEkranPrez
        If ip.Checked Then
            CheckBoxovi(1).Checked = False
            CheckBoxovi(2).Checked = False
        End If
        CheckBoxovi(5).Checked = ip.Checked
        PovratnoZapisi(x, y, CheckBoxovi)
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Same rule as Vnes_CheckedChanged, applied to box 6, which is also the column the "P" button
    ''' fills.
    ''' </summary>
    Private Sub Pregled_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ip As OpstCheckBox = CType(sender, OpstCheckBox)
        Dim CheckBoxovi() As OpstCheckBox
        Dim x, y As Integer
        x = ip.XPole
        y = ip.YPole
        CheckBoxovi = MoiPriv.SitePrivil(x)(y).NaEkranPrez
        If ip.Checked Then
            CheckBoxovi(1).Checked = False
            CheckBoxovi(2).Checked = False
        End If
        CheckBoxovi(6).Checked = ip.Checked
        PovratnoZapisi(x, y, CheckBoxovi)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The typed group code reaches MoiPriv only on validation, so a value still being edited is
    ''' not yet in Grupa.
    ''' </summary>
    Private Sub txtGrupa_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGrupa.Validated
        MoiPriv.Grupa = txtGrupa.Text
    End Sub

    Dim sPoraka As String = ""

#Region "Tagovi za Site"
    ''' <summary>
    ''' Only checks, never unchecks, each box directly in the button's panel whose SpecOzn equals
    ''' wSpecOzn. Each check runs that box's handler, so the "M" button also clears boxes 2 to 6 on
    ''' every row of the tab. The type test compares the exact type name, so a subclass of
    ''' OpstCheckBox would not match.
    ''' </summary>
    Private Sub SiteCheck(ByVal sender As Object, ByVal wSpecOzn As String)
        'wSpecOzn e "M" Check 1, "N" SpeczCheck 2, ili "P"  Select 3
        Dim pp As System.Windows.Forms.Button = CType(sender, Button)
        Dim ctl As System.Windows.Forms.Control
        Dim okp As OpstCheckBox
        Dim p As System.Windows.Forms.Panel
        p = CType(pp.Tag, System.Windows.Forms.Panel)

        For Each ctl In p.Controls
            If ctl.GetType.Name = "OpstCheckBox" Then
                okp = CType(ctl, OpstCheckBox)
                If okp.SpecOzn = wSpecOzn Then okp.Checked = True
            End If
        Next ctl

    End Sub

    ''' <summary>
    ''' Each of the three buttons passes the SpecOzn mark that DodajPanel gave its column.
    ''' </summary>
    Private Sub cmdSiteMoze_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SiteCheck(sender, "M")
    End Sub

    Private Sub cmdSiteNeMoze_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SiteCheck(sender, "N")
    End Sub

    Private Sub cmdSitePregled_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SiteCheck(sender, "P")
    End Sub
#End Region

End Class
