''' <summary>
''' Builds a report-options form: a title, a left panel of options with an output-destination radio
''' group, an optional right panel of extra options behind a splitter, and a row of buttons along
''' the bottom. The Load handler lays these out in a fixed order and fills the controls through
''' overridable hooks that derived forms replace. The show or print buttons, or F8, go through
''' CistoIzvrsiPrikaz. It turns the checked destination into a code in KadeIzv, disables the
''' buttons, and runs IzvrsiPrikaz or IzvrsiDirPec under a wait message. Afterwards it restores the
''' buttons. While a run is in progress, Escape or End sets BaraPrekin, which the running report
''' sees by polling SakaPrekin. Closing the form is refused until the run ends.
''' </summary>
Public Class PodgOpst
    Inherits EkranOpst

    Protected btnEkran As New OpstRadioButton
    Protected btnPreview As New OpstRadioButton
    Protected btnPrint As New OpstRadioButton
    Protected btnXML As New OpstRadioButton
    Protected WithEvents btnXLS As New OpstRadioButton
    ''' <summary>
    ''' Lets Me_Paint refresh the first tab's check-list boxes on the first paint only.
    ''' </summary>
    Dim PustenPaint As Boolean = False
    Protected WithEvents btnTxt As New Button
    Protected WithEvents cmdUserPref As New Button
    Protected pnlLev As New Panel
    Protected pnlDesen As New Panel
    Public splitVert As New Splitter

    ''' <summary>
    ''' True means the form is currently wide, so the next StesniRasiriForma call narrows it. It
    ''' starts True so that the first call takes the branch that does the initial sizing.
    ''' </summary>
    Dim FormaRasirena As Boolean = True
    ''' <summary>
    ''' True until StesniRasiriForma has done its first sizing, which uses the configured widths
    ''' instead of the panel's current width.
    ''' </summary>
    Dim PrvoTesnenje As Boolean = True
    Dim lblPor As New Label

    ''' <summary>
    ''' Pixel sizes. The narrow form is KonfSirinaLevPanel + 15 wide, and the widened form is
    ''' KonfSirinaForma wide.
    ''' </summary>
    Private KonfSirinaLevPanel As Integer = 425
    Private KonfSirinaForma As Integer = 865
    ''' <summary>
    ''' Buttons sit at Height - 90. Button n starts at x = 16 + n * (80 + 15), so button 2 starts at
    ''' 16 + 190 = 206.
    ''' </summary>
    Private KonfPrvCmdOdDolu As Integer = 90
    Private KonfPrvCmdOdLevo As Integer = 16
    Private KonfSledenCmdOdLevo As Integer = 15
    Private KonfCmdVisina As Integer = 40
    Private KonfCmdSirina As Integer = 80
    Private KonfCmdNavigSirina As Integer = 36
    ''' <summary>
    ''' Gap kept between the bottom of the destination group and the top of the buttons.
    ''' </summary>
    Private KonfOffOdKopcinjaNagore As Integer = 20

    ''' <summary>
    ''' PocnaPecatenje is True only inside CistoIzvrsiPrikaz. BaraPrekin is set by Escape or End
    ''' during that time and is consumed by SakaPrekin.
    ''' </summary>
    Dim PocnaPecatenje As Boolean = False
    Dim BaraPrekin As Boolean = False

    Protected WithEvents cmdPrikazi As New Button
    Protected WithEvents cmdKraj As New Button
    Protected WithEvents cmdDodatni As New Button
    Protected WithEvents cmdDirPecati As New Button
    Protected grpKadePrikazi As New GroupBox
    Protected WithEvents MojTabCel As New TabControl

    ''' <summary>
    ''' Destination code passed to the report: "T" text, "G" screen, "E" preview, "X", "XLS", or
    ''' "P".
    ''' </summary>
    Protected KadeIzv As String
    Protected PorakaCekaj As JaviPor
    ''' <summary>
    ''' An empty code makes the default IzvrsiPrikaz do nothing.
    ''' </summary>
    Private KodTekTabela As String = ""
    ''' <summary>
    ''' While True, frm_Closing cancels any attempt to close the form.
    ''' </summary>
    Private bPocnaPodg As Boolean = False
    Private bPocniRasireno As Boolean = False

    ''' <summary>
    ''' VoTxtFormat makes CistoIzvrsiPrikaz use "T" whatever radio button is checked.
    ''' </summary>
    Private Enum SpecFormatPrikaz
        Neutralen
        VoTxtFormat
    End Enum


    Public Sub New(ByVal KodTabela As String, ByVal AktMoznost As String)

        MyBase.New(AktMoznost)

        InitializeComponent()

        DrugoInic(KodTabela)

    End Sub

    ''' <summary>
    ''' Same as the other constructor, but a True PocniRasireno makes the form open widened, with
    ''' the right panel visible.
    ''' </summary>
    Public Sub New(ByVal KodTabela As String, ByVal AktMoznost As String, ByVal PocniRasireno As Boolean)
        MyBase.New(AktMoznost)

        InitializeComponent()

        bPocniRasireno = PocniRasireno

        DrugoInic(KodTabela)

    End Sub

    ''' <summary>
    ''' Text shown in the title label. By default it is the name that Tabeli.KodVoImeTabela gives
    ''' for the table code.
    ''' </summary>
    Protected Overridable Function ImeIzvestaj() As String
        Return Tabeli.KodVoImeTabela(KodTekTabela)
    End Function
    ''' <summary>
    ''' Key used for saved user preferences. An empty value keeps the "opc" button out of the
    ''' destination group.
    ''' </summary>
    Protected Overridable Function ImeInterno() As String
        Return ""
    End Function

    Protected Overridable Sub DrugoLoad()

    End Sub
    ''' <summary>
    ''' Runs after any saved user preferences have been applied in Load, so it sees the restored
    ''' values.
    ''' </summary>
    Protected Overridable Sub DrugoLoadPoUserPref()

    End Sub
    ''' <summary>
    ''' Lets outside code run the derived form's DrugoLoad again.
    ''' </summary>
    Public Sub OdnadvorLoad()
        DrugoLoad()
    End Sub

    ''' <summary>
    ''' Default destination code. It is only consulted when TekParam.EkranDef is "D"; otherwise
    ''' preview is chosen.
    ''' </summary>
    Protected Overridable Function PregledKadeDef() As String
        Return "E"
    End Function
    ''' <summary>
    ''' A non-empty "P", "G" or "XLS" overrides the default destination unconditionally.
    ''' </summary>
    Protected Overridable Function PregledKadeFors() As String
        Return ""
    End Function

    ''' <summary>
    ''' False makes the left panel fill the form. It also leaves out the right panel, the splitter
    ''' and the extra-options button, and fixes the narrow width.
    ''' </summary>
    Protected Overridable Function ImaDodOpc() As Boolean
        Return True
    End Function

    Protected Overridable Function ImaDirPecati() As Boolean
        Return False
    End Function

    Protected Overridable Sub NacrtajEkran()

    End Sub

    ''' <summary>
    ''' Called after every run, but only when the form was not disposed during that run.
    ''' </summary>
    Protected Overridable Sub NaknPoPotv()

    End Sub

    ''' <summary>
    ''' Returning False leaves the show, print, text and preferences buttons disabled after the
    ''' first run, so only closing stays possible.
    ''' </summary>
    Protected Overridable Function DaliMozePak() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' This and DaliSamoPrinter are called from the constructor through DrugoInic. In VB that
    ''' happens before a derived class's own field initializers run.
    ''' </summary>
    Protected Overridable Function DaliMozePrekin() As Boolean
        Return False
    End Function

    Protected Overridable Function DaliSamoPrinter() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Priority for the destination is: text button first, then screen, preview, XML, XLS, and
    ''' otherwise "P". If none of the listed buttons is checked, the result is also "P".
    ''' </summary>
    Private Sub CistoIzvrsiPrikaz(ByVal wPrikazVsPec As Boolean, ByVal wSpecFormat As SpecFormatPrikaz)

        If wSpecFormat = SpecFormatPrikaz.VoTxtFormat Then
            KadeIzv = "T"
        ElseIf btnEkran.Checked Then
            KadeIzv = "G"
        ElseIf btnPreview.Checked Then
            KadeIzv = "E"
        ElseIf btnXML.Checked Then
            KadeIzv = "X"
        ElseIf btnXLS.Checked Then
            KadeIzv = "XLS"
        Else
            KadeIzv = "P"
        End If
        cmdPrikazi.Enabled = False
        cmdKraj.Enabled = False
        cmdDirPecati.Enabled = False
        cmdUserPref.Enabled = False
        btnTxt.Enabled = False

        bPocnaPodg = True

        ' Cleared again at the end of the method even if the form was disposed, so a later
        ' SakaPrekin sees no pending stop.
        PocnaPecatenje = True
        BaraPrekin = False

        PorakaCekaj.Javi()

        ' Pumps messages so the wait message and the disabled buttons are painted before the long
        ' run blocks the UI thread.
        Application.DoEvents()
        Try
            If wPrikazVsPec Then
                IzvrsiPrikaz()
            Else
                IzvrsiDirPec()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.GetBaseException.ToString + " " + ex.Message)
        End Try
        ' The run may have disposed the form. Touching its controls then would fail, so only the
        ' flags are reset.
        If Not Me.IsDisposed Then
            bPocnaPodg = False
            PorakaCekaj.Brisi()
            If DaliMozePak() Then
                cmdPrikazi.Enabled = True
                cmdDirPecati.Enabled = True
                cmdUserPref.Enabled = True
                btnTxt.Enabled = True
            End If
            ' The close button comes back even when DaliMozePak keeps the others disabled.
            cmdKraj.Enabled = True
            NaknPoPotv()
        End If
        BaraPrekin = False
        PocnaPecatenje = False
    End Sub

    Protected Overridable Sub IzvrsiPrikaz()
        If KodTekTabela <> "" Then
            IzvMatic.PregledMatic(KadeIzv, KodTekTabela)
        End If
    End Sub
    Protected Overridable Sub IzvrsiDirPec()

    End Sub

    ''' <summary>
    ''' Only moves the group down: its bottom is put 20 px above the buttons when it sits higher
    ''' than that. With buttons at Y = 400 and a group 80 high, the group moves to Y = 300.
    ''' </summary>
    Private Sub NamestiGrupaPrikaziNa()
        If grpKadePrikazi.Location.Y + grpKadePrikazi.Height < cmdPrikazi.Location.Y - KonfOffOdKopcinjaNagore Then
            grpKadePrikazi.Location = New Point(grpKadePrikazi.Location.X, cmdPrikazi.Location.Y - KonfOffOdKopcinjaNagore - grpKadePrikazi.Height)
        End If
    End Sub

    Private Sub NacrtajLevPanel()

        ' The height of 0 is ignored because the panel is docked. The width of 425 applies only
        ' when it docks left.
        pnlLev.Size = New Size(KonfSirinaLevPanel, 0)
        pnlLev.AutoScroll = True
        pnlLev.BorderStyle = BorderStyle.Fixed3D
        If ImaDodOpc() Then
            pnlLev.Dock = DockStyle.Left
        Else
            pnlLev.Dock = DockStyle.Fill
        End If

        pnlLev.BackColor = Color.FromArgb(204, 232, 214)
    End Sub

    Private Sub NacrtajDesenPanel()

        pnlDesen.AutoScroll = True
        pnlDesen.BorderStyle = BorderStyle.Fixed3D
        pnlDesen.Dock = DockStyle.Fill

        pnlDesen.BackColor = Color.FromArgb(204, 232, 214)
    End Sub

    Protected Overrides Function BojaPozadina() As System.Drawing.Color
        Return Color.FromArgb(204, 232, 214)
    End Function

    ''' <summary>
    ''' Picks the wait-message variant: a printing level when DaliSamoPrinter is True, otherwise a
    ''' preview level. It adds the stop option only when DaliMozePrekin is True.
    ''' </summary>
    Private Sub DrugoInic(ByVal KodTabela As String)
        KodTekTabela = KodTabela
        KojTipEkran = TipoviEkrani.Podg

        If DaliSamoPrinter() Then
            If DaliMozePrekin() Then
                PorakaCekaj = New JaviPor(JaviPor.OpasNivo.Pecatenje, Me, JaviPor.JaviDodOpc.Prekin)
            Else
                PorakaCekaj = New JaviPor(JaviPor.OpasNivo.Pecatenje, Me, JaviPor.JaviDodOpc.Nisto)
            End If
        Else
            If DaliMozePrekin() Then
                PorakaCekaj = New JaviPor(JaviPor.OpasNivo.Pregled, Me, JaviPor.JaviDodOpc.Prekin)
            Else
                PorakaCekaj = New JaviPor(JaviPor.OpasNivo.Pregled, Me, JaviPor.JaviDodOpc.Nisto)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The order matters. NacrtajZaednicki sets Height before placing the buttons relative to it.
    ''' NamestiGrupaPrikaziNa needs the buttons' final positions. Saved preferences are applied
    ''' after DrugoLoad so they override its defaults.
    ''' </summary>
    Private Sub MaskOpst_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.SuspendLayout()

        PrikaziNaslov()
        NacrtajEkran()

        StesniRasiriForma()
        NacrtajPrikaziNa()

        NacrtajZaednicki()
        NacrtajPaneli()
        NamestiGrupaPrikaziNa()
        Me.ResumeLayout(False)

        NajdiLocation()

        ' Lets the form's KeyUp handler see keys pressed inside child controls.
        Me.KeyPreview = True

        MojTabCel.Location = New System.Drawing.Point(0, 20)

        Me.DrugoLoad()

        If Zemi.UsrPreferDozv = "D" Then
            UsrPrefer.GetUserPref(Me, ImeInterno())
        End If
        Me.DrugoLoadPoUserPref()

        DodeliHandleri(Me)
        DefDozvoli(cmdPrikazi, cmdDirPecati)

        If bPocniRasireno Then
            ForsirajNajlevo()
        End If
    End Sub

    ''' <summary>
    ''' WinForms docks controls from the end of the collection backwards. So pnlLev takes the left
    ''' edge, the splitter docks just right of it, and pnlDesen fills the rest. MinSize and MinExtra
    ''' of 0 let either side be dragged to nothing.
    ''' </summary>
    Private Sub NacrtajPaneli()

        NacrtajLevPanel()
        NacrtajDesenPanel()

        splitVert.Dock = DockStyle.Left
        splitVert.MinExtra = 0
        splitVert.MinSize = 0

        If ImaDodOpc() Then
            Controls.AddRange(New Control() {Me.pnlDesen, Me.splitVert, Me.pnlLev})
        Else
            Controls.Add(Me.pnlLev)
        End If

    End Sub

    ''' <summary>
    ''' Toggles the form between the narrow width, showing the left panel, and the wide width,
    ''' showing both panels. Without extra options it only sets the narrow width once. The first
    ''' call with bPocniRasireno sets the wide width and clears FormaRasirena, and the final toggle
    ''' sets it back to True. So FormaRasirena ends True, meaning wide, and the next call narrows.
    ''' </summary>
    Protected Sub StesniRasiriForma()

        If Not ImaDodOpc() Then
            If PrvoTesnenje Then
                Me.Width = KonfSirinaLevPanel + 15

                PrvoTesnenje = False
            End If
        Else
            If FormaRasirena Then

                If PrvoTesnenje Then
                    If bPocniRasireno Then
                        Me.Width = KonfSirinaForma

                        FormaRasirena = False
                    Else
                        Me.Width = KonfSirinaLevPanel + 15
                    End If
                    PrvoTesnenje = False
                Else
                    ' Later narrowing uses the panel's current width, so a splitter drag by the
                    ' user is kept. The +15 leaves room for the form border.
                    Me.Width = pnlLev.Width + 15
                    SetPrvaAktKontrola(pnlLev)
                End If
            Else
                ' Widening also maximizes the window for one particular TekParam.KojaFirma value,
                ' then focuses the first usable control of the right panel.
                Me.Width = KonfSirinaForma
                ForsirajNajlevo()
                If TekParam.KojaFirma = "PKB" Then
                    Me.WindowState = FormWindowState.Maximized
                End If

                SetPrvaAktKontrola(pnlDesen)
            End If
            FormaRasirena = Not FormaRasirena

        End If

    End Sub

    Private Sub NacrtajPrikaziNa()
        NovGroupRadio(grpKadePrikazi, pnlLev, "prik-na")
        DodPoleRadio("ekran", btnEkran)
        DodPoleRadio("preview", btnPreview)
        DodPoleRadio("print", btnPrint)
        DodPoleRadio("pec-XLS", btnXLS)
        ' The XLS and preview buttons are shortened by 40 px to leave room for the small "txt" and
        ' "opc" buttons, placed 140 px to their right.
        btnXLS.Size = New System.Drawing.Size(btnXLS.Size.Width - 40, btnXLS.Size.Height)
        btnPreview.Size = New System.Drawing.Size(btnPreview.Size.Width - 40, btnPreview.Size.Height)

        Me.btnTxt.TabStop = False
        btnTxt.Text = "txt"

        Me.btnTxt.Location = New System.Drawing.Point(btnXLS.Location.X + 140, btnXLS.Location.Y)
        Me.btnTxt.Size = New System.Drawing.Size(35, 20)

        btnTxt.FlatStyle = FlatStyle.Popup
        Me.grpKadePrikazi.Controls.Add(btnTxt)

        Me.cmdUserPref.TabStop = False
        cmdUserPref.Text = "opc"
        Me.cmdUserPref.Location = New System.Drawing.Point(btnPreview.Location.X + 140, btnPreview.Location.Y)
        Me.cmdUserPref.Size = New System.Drawing.Size(35, 20)
        cmdUserPref.FlatStyle = FlatStyle.Popup

        If ImeInterno() <> "" Then
            Me.grpKadePrikazi.Controls.Add(cmdUserPref)
        End If

        ZavrsiGroupRadio(190)

        Dim KadePregled As String

        KadePregled = PregledKadeDef()
        ' Any EkranDef other than "D" forces preview and ignores PregledKadeDef. An "E" or an
        ' unknown code also falls through to preview.
        If TekParam.EkranDef <> "D" Then
            btnPreview.Checked = True
        ElseIf KadePregled = "P" Then
            btnPrint.Checked = True
        ElseIf KadePregled = "G" Then
            btnEkran.Checked = True
        ElseIf KadePregled = "XLS" Then
            btnXLS.Checked = True
        Else
            btnPreview.Checked = True
        End If

        KadePregled = PregledKadeFors()
        If KadePregled = "P" Then
            btnPrint.Checked = True
        ElseIf KadePregled = "G" Then
            btnEkran.Checked = True
        ElseIf KadePregled = "XLS" Then
            btnXLS.Checked = True
        End If

        ' 98 puts the group before the bottom buttons, whose TabIndex values are 101 to 109, in
        ' tab order.
        grpKadePrikazi.TabIndex = 98
    End Sub

    Private Sub DefDozvoli(ByVal cmdPrikazi As Button, ByVal cmdDirPecati As Button)

        cmdPrikazi.Enabled = True
        cmdDirPecati.Enabled = True

        GeneralnoDozvoli(Me, True, True)

    End Sub


    ''' <summary>
    ''' Walks the container by exact type name, descending only into GroupBoxes. "Kluc" controls get
    ''' KlucEnabled. Date boxes get DrugoEnabled. Text-like boxes stay enabled but become read-only
    ''' when DrugoEnabled is False.
    ''' </summary>
    Private Sub GeneralnoDozvoli(ByVal MojContainer As Control, ByVal KlucEnabled As Boolean, ByVal DrugoEnabled As Boolean)

        Dim kont As Control
        Dim Tekst As OpstTextBox


        For Each kont In MojContainer.Controls

            Select Case kont.GetType.Name

                Case "GroupBox"
                    GeneralnoDozvoli(kont, KlucEnabled, DrugoEnabled)

                Case "Kluc"
                    kont.Enabled = KlucEnabled

                Case "DatumTextBox"
                    kont.Enabled = DrugoEnabled

                ' A plain TextBox is set read-only itself; the other types listed here are OpstTextBox.
                Case "TextBox", "NumTextBox", "BridanoSifra", "StrTextBox", "Kluc", "OpstTextBox", "BarTextBox", "OpstTextMultBox", "txtGodinaMesec"
                    If kont.GetType.Name = "txtGodinaMesec" Then
                        Tekst = CType(kont, txtGodinaMesec)
                    Else
                        Tekst = TryCast(kont, OpstTextBox)
                    End If

                    If Tekst IsNot Nothing Then Tekst.MojReadOnly(Not DrugoEnabled) Else CType(kont, TextBox).ReadOnly = Not DrugoEnabled
            End Select
        Next


    End Sub


    Private Sub PrikaziNaslov()

        PrikaziCistoNaslov()
        Controls.Add(Me.lblPor)

    End Sub

    ''' <summary>
    ''' Can be called again by a derived form to refresh the title text without adding the label a
    ''' second time. The leading space pads the text off the border.
    ''' </summary>
    Protected Sub PrikaziCistoNaslov()

        lblPor.Text = " " + ImeIzvestaj()

        lblPor.BackColor = Color.FromArgb(189, 189, 214)
        lblPor.AutoSize = True
        lblPor.ForeColor = System.Drawing.Color.White
        lblPor.BorderStyle = BorderStyle.FixedSingle
        lblPor.Font = New Font(LorriBex.fontTek, 12, FontStyle.Bold)

    End Sub


    Private Sub NacrtajZaednicki()

        Dim NavBut As Integer = 0
        ' Height must be set here first, because SledenButton places each button relative to
        ' Me.Height.
        Me.Height = TocnaVisina()
        Me.BackColor = Color.FromArgb(214, 214, 231)
        Me.AutoScroll = True

        SledenButton("cmd-prik", cmdPrikazi, 0, 101, NavBut, PatekaExe + "4.ico")
        SledenButton("cmd-dodopc", cmdDodatni, 1, 103, NavBut, PatekaExe + "20.ico")
        SledenButton("cmd-kraj", cmdKraj, 2, 108, NavBut, PatekaExe + "2.ico")
        ' The direct-print button is always sized and placed as slot 3 at x = 301, but it is only
        ' added to the form when ImaDirPecati returns True.
        SledenButton("cmd-dirpec", cmdDirPecati, 3, 109, NavBut, PatekaExe + "4.ico")

        If ImaDodOpc() Then
            Controls.AddRange(New Control() {Me.cmdPrikazi, Me.cmdDodatni, Me.cmdKraj})
        Else
            Controls.AddRange(New Control() {Me.cmdPrikazi, Me.cmdKraj})
        End If

        If ImaDirPecati() Then
            Controls.Add(Me.cmdDirPecati)
        End If

        ' Lets closing or resizing the form proceed without first validating the field that has
        ' focus.
        cmdKraj.CausesValidation = False
        cmdDodatni.CausesValidation = False
    End Sub

    ''' <summary>
    ''' OffNavig is added to the x position of every button and is always 0 from NacrtajZaednicki.
    ''' The bottom-left anchor keeps the buttons the same distance from the bottom when the form is
    ''' resized.
    ''' </summary>
    Private Sub SledenButton(ByVal Kod As String, ByVal cmd As Button, ByVal KojButton As Integer, ByVal MojTabIndex As Integer, ByVal OffNavig As Integer, ByVal KojaSlika As String)

        Dim OffRab As Integer

        OffRab = KonfPrvCmdOdLevo + KojButton * (KonfCmdSirina + KonfSledenCmdOdLevo) + OffNavig
        cmd.Location = New System.Drawing.Point(OffRab, Me.Height - KonfPrvCmdOdDolu)
        cmd.Size = New System.Drawing.Size(KonfCmdSirina, KonfCmdVisina)
        cmd.Text = resTek.GetString(Kod)
        cmd.TabIndex = MojTabIndex
        cmd.BackColor = Color.FromArgb(189, 189, 214)
        cmd.FlatStyle = FlatStyle.Popup
        ' Copying the image into a new Bitmap and disposing the original releases the icon file,
        ' which Image.FromFile keeps locked while its image is alive.
        Using slika As Image = Image.FromFile(KojaSlika)
            cmd.Image = New Bitmap(slika)
        End Using
        cmd.ImageAlign = ContentAlignment.BottomRight
        cmd.TextAlign = ContentAlignment.BottomLeft
        cmd.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left

    End Sub

    Private Sub PodgOpst_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        PrasOpst.OslobodiSliki(cmdPrikazi, cmdDodatni, cmdKraj, cmdDirPecati)
    End Sub


    Private Sub cmdPrikazi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrikazi.Click
        CistoIzvrsiPrikaz(True, SpecFormatPrikaz.Neutralen)
    End Sub

    Private Sub cmdDirPecati_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDirPecati.Click
        CistoIzvrsiPrikaz(False, SpecFormatPrikaz.Neutralen)
    End Sub

    Private Sub cmdKraj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdKraj.Click
        Me.Dispose()
    End Sub

    Private Sub cmdDodatni_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDodatni.Click
        StesniRasiriForma()
    End Sub

    ''' <summary>
    ''' During a run this handler can only fire while messages are pumped, for example by the
    ''' Application.DoEvents in SakaPrekin. That is how Escape or End reaches BaraPrekin.
    ''' </summary>
    Private Sub Preview_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Dim SoTxtBoks As Boolean = False
        Dim KonTekst As String

        Try
            KonTekst = Me.ActiveControl.GetType.Name

            If KonTekst = "TextBox" _
                          Or KonTekst = "NumTextBox" Or KonTekst = "BridanoSifra" Or KonTekst = "StrTextBox" _
                         Or KonTekst = "Kluc" Or KonTekst = "OpstTextBox" Or KonTekst = "txtGodinaMesec" _
                          Or KonTekst = "DatumTextBox" Or KonTekst = "OpstCheckBox" Or KonTekst = "BarTextBox" Then
                SoTxtBoks = True
            End If
            ' F2 is swallowed.
            If e.KeyCode = Keys.F2 Then
                e.Handled = True
            ElseIf e.KeyCode = Keys.F11 Then
                Me.StesniRasiriForma()
                e.Handled = True
            ElseIf e.KeyCode = Keys.Escape Then
                If PocnaPecatenje Then
                    BaraPrekin = True
                    e.Handled = True
                Else
                    ' Outside a run, Escape closes the form only when EscapeZatvoriForma allows
                    ' it.
                    If Me.EscapeZatvoriForma Then
                        e.Handled = True
                        Me.Close()
                    End If
                End If
            ElseIf e.KeyCode = Keys.End Then
                If PocnaPecatenje Then
                    BaraPrekin = True
                    e.Handled = True
                End If
            ElseIf e.KeyCode = Keys.F8 Then
                ' F8 works only while the show button is enabled, so it cannot start a second run
                ' or bypass DaliMozePak.
                If cmdPrikazi.Enabled Then
                    IzleziOdPole()
                    CistoIzvrsiPrikaz(True, SpecFormatPrikaz.Neutralen)
                End If
                e.Handled = True
            ElseIf e.KeyCode = Keys.Up Then
                ' Up and Down move focus like Shift+Tab and Tab, but only inside text-like
                ' controls with a TabIndex above 0. In SendKeys, "+" is the Shift modifier and
                ' Chr(Keys.Tab) is the tab character.
                If MozePreviewNavig() Then
                    If Me.ActiveControl.TabIndex > 0 And SoTxtBoks Then
                        SendKeys.Send("+" + Chr(Keys.Tab))
                        e.Handled = True
                    End If
                Else
                    Exit Sub
                End If
            ElseIf e.KeyCode = Keys.Down Then
                If MozePreviewNavig() Then
                    If Me.ActiveControl.TabIndex > 0 And SoTxtBoks Then
                        SendKeys.Send(Chr(Keys.Tab))
                        e.Handled = True
                    End If
                Else
                    Exit Sub
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(ex.GetBaseException.ToString + " " + ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Override this to change the form height. It is used both when building the form and by
    ''' SrediNaEnter.
    ''' </summary>
    Protected Overridable Function TocnaVisina() As Integer
        Return KonfDefVisinaForma
    End Function

    ''' <summary>
    ''' Unlike NamestiGrupaPrikaziNa, this always puts the group exactly 20 px above the buttons,
    ''' moving it up or down.
    ''' </summary>
    Protected Overrides Sub SrediNaEnter()

        Me.Height = TocnaVisina()
        grpKadePrikazi.Location = New Point(grpKadePrikazi.Location.X, cmdPrikazi.Location.Y - KonfOffOdKopcinjaNagore - grpKadePrikazi.Height)
    End Sub

    Protected Overrides Function DefMeniLevo() As String()
        Return {"", "a-pregorg", "a-pregart", "a-pregtipdok", "a-pregkomint", "a-pregpgr", _
                          "a-preggr", "a-pregtar", "a-pregtipnal", "a-pregkto"}
    End Function

    ''' <summary>
    ''' Moving focus to the show button makes the field being edited lose focus first, so its leave
    ''' and validation logic runs before the report reads it.
    ''' </summary>
    Private Sub IzleziOdPole()
        Me.ActiveControl = cmdPrikazi
    End Sub

    Private Sub frm_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If bPocnaPodg Then
            Msg.Kazi("nemoze-izlez-podg")
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Polled by a running report. DoEvents lets pending key presses run Preview_KeyUp. The flag is
    ''' cleared before asking, so one key press asks only once. The result is True only when the
    ''' user confirms the stop.
    ''' </summary>
    Public Overrides Function SakaPrekin() As Boolean
        Application.DoEvents()
        If BaraPrekin Then
            BaraPrekin = False
            If Msg.Pras("pec-prekin", DaNe.Ne, False) Then
                Return True
            End If
        End If
        Return False
    End Function

    Private Sub MojTabCel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MojTabCel.SelectedIndexChanged
        CistoSelectedIndexChanged(MojTabCel.SelectedTab)
    End Sub

    ''' <summary>
    ''' Recurses through container types matched by exact type name. It has every OpstChkListBox
    ''' re-check its remembered items, which tab switches and the first paint rely on.
    ''' </summary>
    Public Shared Sub CistoSelectedIndexChanged(ByVal MojContainer As Control)

        Dim kont As Control
        Dim ClBox As OpstChkListBox

        For Each kont In MojContainer.Controls

            Select Case kont.GetType.Name

                Case "GroupBox", "OpstMaskTabPage", "OpstEdenTabPage", "TabControl", "Panel"
                    CistoSelectedIndexChanged(kont)

                Case "OpstChkListBox"
                    ClBox = CType(kont, OpstChkListBox)
                    ClBox.CekirajPoZapameteno()
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Depth-first search for a control to focus. Labels are skipped, and radio buttons count only
    ''' when checked. A control that throws when made active is passed over, and the search goes on.
    ''' Returns True at the first success.
    ''' </summary>
    Private Function SetPrvaAktKontrola(ByVal MojContainer As Control) As Boolean
        Dim kont As Control
        Dim boo As Boolean

        For Each kont In MojContainer.Controls
            Select Case kont.GetType.Name

                Case "GroupBox", "OpstMaskTabPage", "OpstEdenTabPage", "TabControl", "Panel"
                    boo = SetPrvaAktKontrola(kont)
                    If boo Then Return True

                Case Else
                    If TypeOf kont Is Label Then

                    ElseIf kont.GetType.Name = "OpstRadioButton" Then
                        Dim OptB As OpstRadioButton
                        OptB = CType(kont, OpstRadioButton)
                        If OptB.Checked Then
                            Me.ActiveControl = kont
                            Return True
                        End If

                    Else
                        Try
                            Me.ActiveControl = kont
                            Return True
                        Catch ex As Exception
                        End Try
                    End If


            End Select
        Next

        Return False

    End Function

    Private Sub btnTxt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTxt.Click
        CistoIzvrsiPrikaz(True, SpecFormatPrikaz.VoTxtFormat)
    End Sub

    Private Sub cmdUserPref_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUserPref.Click

        If Zemi.UsrPreferDozv = "D" Then
            Dim izb As New IzborUsrPrefer
            izb.ZemiIzborUserPref(cmdUserPref, New System.Drawing.Point(0, 0), Me, ImeInterno())
        End If
    End Sub
    ''' <summary>
    ''' PustenPaint is set before the tab checks, so a form without tab pages never tries again.
    ''' </summary>
    Private Sub Me_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        If Not PustenPaint Then

            PustenPaint = True
            If MojTabCel.TabPages Is Nothing Then Exit Sub
            If MojTabCel.TabPages.Count = 0 Then Exit Sub

            CistoSelectedIndexChanged(MojTabCel.TabPages(0))
        End If
    End Sub

    ''' <summary>
    ''' On refusal it calls Korisnik.NemaPriv before returning False. Callers only need to stop.
    ''' </summary>
    Public Function ProveriPrivil(ByVal Sifra_OE As String, ByVal Sifra_Firma As String) As Boolean
        If Not TekKorisnik.ProvDozvOrgFirPregl(Sifra_OE, Sifra_Firma) Then
            Korisnik.NemaPriv()
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Counts Monday-to-Friday days from StartDate up to, but not including, the same day one month
    ''' later. Holidays are not excluded. A start on a Monday in a 28-day month gives 4 × 5 = 20. A
    ''' start on the 31st followed by a 30-day month ends on the 30th, so the span is shorter.
    ''' </summary>
    Public Function RabotniDenovi(ByVal StartDate As Date) As Integer
        Dim dt2 As Date = DateAdd(DateInterval.Month, 1, StartDate)
        RabotniDenovi = 0
        While StartDate < dt2
            ' Weekday with FirstDayOfWeek.Sunday numbers days 1 (Sunday) to 7 (Saturday). These
            ' equal the FirstDayOfWeek.Sunday and FirstDayOfWeek.Saturday enum values, so the Case
            ' matches weekends.
            Select Case Weekday(StartDate, FirstDayOfWeek.Sunday)
                Case FirstDayOfWeek.Saturday, FirstDayOfWeek.Sunday
                    ' Skip (do nothing)
                Case Else
                    RabotniDenovi += 1 ' It's a weekday, so add a business day
            End Select
            StartDate = DateAdd(DateInterval.Day, 1, StartDate)
        End While
    End Function
End Class
