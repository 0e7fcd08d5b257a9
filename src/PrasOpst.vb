' A base dialog form where the user sets options and then confirms with F8 or the display button,
' or cancels with F2 or the end button; the outcome is kept in Izbra for the caller to read after
' the form closes. On Load it adds the title and lets the subclass draw its fields through
' NacrtajEkran. It then sizes the form, adds the bottom buttons and docks the panels. When
' ImaDodOpc is true, a splitter and a right panel are added, and the extra-options button or F11
' toggles the form between narrow and wide. Subclasses customise it by overriding the hooks. If
' Izbra is already true when the form loads, the display runs at once.
Partial Public Class PrasOpst
    Inherits EkranOpst

    Private WithEvents txtMaf As Label = New Label
    Private bSpecKontrola As Control
    ''' <summary>
    ''' Records whether the last confirmation came from "*" or "/"; every key press resets it to
    ''' Nisto first.
    ''' </summary>
    Private bSpecijalenZnak As VnesOpst.SpecijalniIzlezniZnaci = VnesOpst.SpecijalniIzlezniZnaci.Nisto

    ''' <summary>
    ''' Set to True by the default IzvrsiPrikaz and to False by IzleziBezPotvrda; Escape closes the
    ''' form without changing it.
    ''' </summary>
    Protected bIzbra As Boolean = False
    Protected resPras As ResN = ResNasi.ResPrasDaj

    Protected pnlLev As New Panel
    Protected pnlDesen As New Panel
    Public splitVert As New Splitter
    ''' <summary>
    ''' Toggle state for StesniRasiriForma: after each call with extra options, it is True exactly
    ''' when the form is at full width.
    ''' </summary>
    Private FormaRasirena As Boolean = True
    Private PrvoTesnenje As Boolean = True

    Private lblPor As New Label

    ''' <summary>
    ''' Layout constants in pixels; SledenButton places button k at x = 16 + k*(80+15), so the three
    ''' buttons sit at 16, 111 and 206.
    ''' </summary>
    Protected KonfSirinaLevPanel As Integer = 415
    Private KonfSirinaForma As Integer = 880
    Private KonfPrvCmdOdDolu As Integer = 90
    Private KonfPrvCmdOdLevo As Integer = 16
    Private KonfSledenCmdOdLevo As Integer = 15
    Private KonfCmdVisina As Integer = 40
    Private KonfCmdSirina As Integer = 80
    Private KonfCmdNavigSirina As Integer = 36
    Private KonfOffOdKopcinjaNagore As Integer = 20

    Protected WithEvents cmdPrikazi As New Button
    Protected WithEvents cmdKraj As New Button
    Protected WithEvents cmdDodatni As New Button

    Private KodTekTabela As String = ""

    Private bPocniRasireno As Boolean = False

    Private bUblProblSP As Boolean = False

    ''' <summary>
    ''' Every constructor calls InitializeComponent before DrugoInic, so the table code and screen
    ''' type are set before Load runs.
    ''' </summary>
    Public Sub New(ByVal KodTabela As String, ByVal AktMoznost As String)
        MyBase.New(AktMoznost)
        InitializeComponent()
        DrugoInic(KodTabela)
    End Sub
    Public Sub New(ByVal KodTabela As String, ByVal AktMoznost As String, ByVal PocniRasireno As Boolean)
        MyBase.New(AktMoznost)
        InitializeComponent()
        bPocniRasireno = PocniRasireno
        DrugoInic(KodTabela)
    End Sub

    Public Sub New(ByVal KodTabela As String, ByVal AktMoznost As String, ByVal PocniRasireno As Boolean, ByVal wUblaziProblSP As Boolean)
        MyBase.New(AktMoznost)
        InitializeComponent()
        bPocniRasireno = PocniRasireno
        bUblProblSP = wUblaziProblSP
        DrugoInic(KodTabela)
    End Sub

    Protected Overridable Function ImeIzvestaj() As String
        Return Tabeli.KodVoImeTabela(KodTekTabela)
    End Function

    Protected Overridable Sub DrugoLoad()
    End Sub

    Protected Overridable Function ImaDodOpc() As Boolean
        Return False
    End Function

    Protected Overridable Sub NacrtajEkran()
    End Sub

    ''' <summary>
    ''' DoEvents lets pending messages, such as the focus change from IzleziOdPole, run before the
    ''' display. An exception from an override is shown in a message box instead of escaping the
    ''' event handler.
    ''' </summary>
    Private Sub CistoIzvrsiPrikaz(ByVal wPrikazVsPec As Boolean)
        Application.DoEvents()
        Try
            IzvrsiPrikaz()
        Catch gr As Exception
            MessageBox.Show(gr.GetBaseException.ToString + " " + gr.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Default display: marks the choice as confirmed and closes. Overrides decide what
    ''' confirmation does.
    ''' </summary>
    Protected Overridable Sub IzvrsiPrikaz()
        bIzbra = True
        Me.Close()
    End Sub

    Private Sub NacrtajLevPanel()
        pnlLev.Size = New System.Drawing.Size(KonfSirinaLevPanel, 0)
        pnlLev.AutoScroll = True
        pnlLev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        ' With extra options, the left panel keeps its fixed width and the right panel fills the
        ' rest; without them, the left panel takes the whole client area.
        If ImaDodOpc() = True Then
            pnlLev.Dock = System.Windows.Forms.DockStyle.Left
        Else
            pnlLev.Dock = System.Windows.Forms.DockStyle.Fill
        End If
        pnlLev.BackColor = System.Drawing.Color.FromArgb(CType(214, Byte), CType(214, Byte), CType(231, Byte))
    End Sub

    Private Sub NacrtajDesenPanel()
        pnlDesen.AutoScroll = True
        pnlDesen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        pnlDesen.Dock = System.Windows.Forms.DockStyle.Fill
        pnlDesen.BackColor = System.Drawing.Color.FromArgb(CType(214, Byte), CType(214, Byte), CType(231, Byte))
    End Sub

    Private Sub DrugoInic(ByVal KodTabela As String)
        KodTekTabela = KodTabela
        KojTipEkran = TipoviEkrani.Pras
    End Sub

    ''' <summary>
    ''' The order matters. NacrtajEkran fills the panels before NacrtajPaneli adds them.
    ''' StesniRasiriForma sets the width before the buttons are placed. NacrtajZaednicki sets the
    ''' height that SledenButton measures from.
    ''' </summary>
    Private Sub MaskOpst_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.SuspendLayout()
        PrikaziNaslov()
        NacrtajEkran()
        StesniRasiriForma()
        NacrtajZaednicki()
        NacrtajPaneli()
        Me.ResumeLayout(False)
        NajdiLocation()
        Me.KeyPreview = True
        DrugoLoad()
        ' Remembered so that txtMaf_Validated can return focus to the control that was active
        ' after DrugoLoad.
        bSpecKontrola = Me.ActiveControl
        DodeliHandleri(Me)

        DefDozvoli(cmdPrikazi)

        If bPocniRasireno Then
            ForsirajNajlevo()
        End If
        ' Lets a caller set Izbra before showing the form so that it confirms straight away with
        ' the current settings.
        If Izbra Then
            Me.ActiveControl = cmdPrikazi
            CistoIzvrsiPrikaz(True)
        End If
    End Sub

    Private Sub NacrtajPaneli()
        NacrtajLevPanel()
        NacrtajDesenPanel()

        splitVert.Dock = DockStyle.Left
        splitVert.MinExtra = 0
        splitVert.MinSize = 0
        If ImaDodOpc() Then
            ' WinForms docks in reverse z-order, so pnlLev, added last, is docked at the left edge
            ' first. The splitter then docks beside it, and pnlDesen fills what remains.
            Me.Controls.AddRange(New Control() {pnlDesen, splitVert, pnlLev})
        Else
            Me.Controls.Add(pnlLev)
        End If
    End Sub

    ''' <summary>
    ''' Without extra options, only the first call acts: the width becomes 415 + 15 = 430. With
    ''' extra options, the first call opens the form wide (880) when bPocniRasireno is set, or
    ''' narrow (430) otherwise. Each later call alternates between pnlLev.Width + 15, focusing the
    ''' left panel, and 880, focusing the right panel.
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
                        ' Set to False here so that the flip below leaves it True, matching the
                        ' wide width just set.
                        FormaRasirena = False
                    Else
                        Me.Width = KonfSirinaLevPanel + 15
                    End If
                    PrvoTesnenje = False
                Else
                    Me.Width = pnlLev.Width + 15
                    SetPrvaAktKontrola(pnlLev)
                End If
            Else
                Me.Width = KonfSirinaForma
                ForsirajNajlevo()
                SetPrvaAktKontrola(pnlDesen)
            End If
            FormaRasirena = Not FormaRasirena
        End If
    End Sub

    Private Sub DefDozvoli(ByVal cmdPrikazi As Button)
        cmdPrikazi.Enabled = True
        GeneralnoDozvoli(Me, True, True)

    End Sub
    ''' <summary>
    ''' Matches controls by exact runtime type name, not by inheritance. Only GroupBox children are
    ''' searched recursively; controls inside panels are not reached.
    ''' </summary>
    Private Sub GeneralnoDozvoli(ByVal MojContainer As Control, ByVal KlucEnabled As Boolean, ByVal DrugoEnabled As Boolean)
        For Each cKontrola As Control In MojContainer.Controls
            Select Case cKontrola.GetType().Name
                Case "GroupBox"
                    GeneralnoDozvoli(cKontrola, KlucEnabled, DrugoEnabled)
                Case "Kluc"
                    cKontrola.Enabled = KlucEnabled
                Case "DatumTextBox"
                    cKontrola.Enabled = DrugoEnabled
                Case "TextBox", "NumTextBox", "BridanoSifra", "StrTextBox", "Kluc", "OpstTextBox", "BarTextBox", "OpstTextMultBox"
                    ' Types that do not derive from OpstTextBox are skipped; the rest become
                    ' read-only when DrugoEnabled is False.
                    Dim optxt As OpstTextBox = TryCast(cKontrola, OpstTextBox)
                    If optxt IsNot Nothing Then
                        optxt.MojReadOnly(Not DrugoEnabled)
                    End If
                Case Else
            End Select
        Next
    End Sub

    Private Sub PrikaziNaslov()
        PrikaziCistoNaslov()
        Me.Controls.Add(lblPor)
    End Sub

    Protected Sub PrikaziCistoNaslov()
        ' The leading space pads the title text away from the label border.
        lblPor.Text = " " + ImeIzvestaj()
        lblPor.BackColor = System.Drawing.Color.FromArgb(CType(189, Byte), CType(189, Byte), CType(214, Byte))
        lblPor.AutoSize = True
        lblPor.ForeColor = System.Drawing.Color.White
        lblPor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblPor.Font = New System.Drawing.Font(LorriBex.fontTek, 12, System.Drawing.FontStyle.Bold)
    End Sub

    Private Sub NacrtajZaednicki()
        Dim VertOffsetKop As Integer = 0
        Me.Height = TocnaVisina()
        Me.BackColor = System.Drawing.Color.FromArgb(CType(214, Byte), CType(214, Byte), CType(231, Byte))
        Me.AutoScroll = True

        ' Picks a different resource text for the F8 button when "*" also confirms.
        Dim ImeKopceF8 As String = "KopceVORED-F8"
        If DaliZvezdaZaPotvrda() Then
            ImeKopceF8 = "KopceVORED-F8-zv"
        End If
        SledenButton(ImeKopceF8, cmdPrikazi, 0, 101, VertOffsetKop, PatekaExe + "4.ico")
        SledenButton("cmd-dodopc", cmdDodatni, 1, 103, VertOffsetKop, PatekaExe + "20.ico")
        SledenButton("KopceNE-F2", cmdKraj, 2, 108, VertOffsetKop, PatekaExe + "2.ico")
        If ImaDodOpc() Then
            Me.Controls.AddRange(New Control() {cmdPrikazi, cmdDodatni, cmdKraj})
        Else
            Me.Controls.AddRange(New Control() {cmdPrikazi, cmdKraj})
        End If
        ' Lets these buttons take focus without first validating the field being left, so
        ' cancelling or toggling never gets blocked by an invalid entry.
        cmdKraj.CausesValidation = False
        cmdDodatni.CausesValidation = False
    End Sub


    Private Sub SledenButton(ByVal Kod As String, ByVal cmd As Button, ByVal KojButton As Integer, _
                                ByVal MojTabIndex As Integer, ByVal OffNavig As Integer, _
                                ByVal KojaSlika As String)

        ' OffNavig shifts the whole row; every caller passes 0.
        Dim offx As Integer = KonfPrvCmdOdLevo + KojButton * (KonfCmdSirina + KonfSledenCmdOdLevo) + OffNavig
        ' The top edge is 90 px above the form bottom, so the form height must already be set. The
        ' bottom anchor keeps that distance when the height changes later.
        Dim offy As Integer = Me.Height - KonfPrvCmdOdDolu

        cmd.Location = New System.Drawing.Point(offx, offy)
        cmd.Size = New System.Drawing.Size(KonfCmdSirina, KonfCmdVisina)
        cmd.Text = resPras.GetStrRob(Kod)
        cmd.TabIndex = MojTabIndex
        cmd.BackColor = System.Drawing.Color.FromArgb(CType(189, Byte), CType(189, Byte), CType(214, Byte))
        cmd.FlatStyle = FlatStyle.Popup
        ' The file image is copied into a new Bitmap and the loaded one disposed, which releases
        ' the file. The copy is freed by OslobodiSliki on Disposed.
        Using slika As Image = Image.FromFile(KojaSlika)
            cmd.Image = New Bitmap(slika)
        End Using
        cmd.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        cmd.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        cmd.Anchor = AnchorStyles.Left Or AnchorStyles.Bottom

    End Sub

    Private Sub PrasOpst_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        OslobodiSliki(cmdPrikazi, cmdDodatni, cmdKraj)
    End Sub

    ''' <summary>
    ''' Releases the icons that SledenButton copied into the buttons (PrasOpst and PodgOpst).
    ''' </summary>
    Friend Shared Sub OslobodiSliki(ByVal ParamArray Kopcinja() As Button)
        For Each cmd As Button In Kopcinja
            If cmd.Image IsNot Nothing Then
                Dim slika As Image = cmd.Image
                ' Detached before Dispose so the button never holds a disposed image.
                cmd.Image = Nothing
                slika.Dispose()
            End If
        Next
    End Sub

    Private Sub cmdPrikazi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrikazi.Click
        CistoIzvrsiPrikaz(True)
    End Sub

    Private Sub cmdKraj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdKraj.Click
        IzleziBezPotvrda()
    End Sub

    Private Sub cmdDodatni_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDodatni.Click
        StesniRasiriForma()
    End Sub

    ''' <summary>
    ''' Works because Load sets KeyPreview, so the form sees keys before the focused control. If
    ''' ActiveControl is Nothing, GetType throws and the catch shows the error.
    ''' </summary>
    Private Sub Preview_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Dim IsTextBox As Boolean = False
        Try
            Select Case ActiveControl.GetType.Name
                Case "TextBox", "NumTextBox", "BridanoSifra", "StrTextBox", "Kluc", "OpstTextBox", "DatumTextBox", "OpstCheckBox", "BarTextBox"
                    IsTextBox = True
            End Select
            If (e.KeyCode = Keys.F2) Then
                e.Handled = True
                IzleziBezPotvrda()
                Exit Sub
            End If

            If (e.KeyCode = Keys.F11) Then
                StesniRasiriForma()
                e.Handled = True
                Exit Sub
            End If

            If (e.KeyCode = Keys.Escape) Then
                If EscapeZatvoriForma Then
                    e.Handled = True
                    Me.Close()
                    Exit Sub
                End If
            End If

            ' Moving focus to the display button first makes the field being left validate before
            ' the display runs.
            If (e.KeyCode = Keys.F8) Then
                IzleziOdPole()
                CistoIzvrsiPrikaz(True)
                e.Handled = True
                Exit Sub
            End If

            ' Up and Down become Shift+Tab and Tab only when MozePreviewNavig allows it, the
            ' control is one of the listed input types, and its TabIndex is above 0.
            If e.KeyCode = Keys.Up Then
                If Not MozePreviewNavig() Then
                    Exit Sub
                End If
                If ActiveControl.TabIndex > 0 And IsTextBox Then
                    SendKeys.Send("+" & vbTab)
                    e.Handled = True
                    Exit Sub
                End If
            End If

            If e.KeyCode = Keys.Down Then
                If Not MozePreviewNavig() Then
                    Exit Sub
                End If
                If ActiveControl.TabIndex > 0 And IsTextBox Then
                    SendKeys.Send(vbTab)
                    e.Handled = True
                    Exit Sub
                End If
            End If
        Catch gr As Exception
            MessageBox.Show(gr.GetBaseException.ToString + " " + gr.Message)
        End Try
    End Sub

    Private Sub PrasOpst_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        bSpecijalenZnak = VnesOpst.SpecijalniIzlezniZnaci.Nisto
        ' When the subclass does not enable this key, it is left unhandled and reaches the field
        ' as a normal character.
        If e.KeyChar = "*" Then 'zvezda
            If DaliZvezdaZaPotvrda() Then
                bSpecijalenZnak = VnesOpst.SpecijalniIzlezniZnaci.Zvezda
                IzleziOdPole()
                CistoIzvrsiPrikaz(True)
                e.Handled = True
            End If
        ElseIf e.KeyChar = "/" Then 'kosa crta
            If DaliKosaCrtaZaPotvrda() Then
                bSpecijalenZnak = VnesOpst.SpecijalniIzlezniZnaci.KosaCrta
                IzleziOdPole()
                CistoIzvrsiPrikaz(True)
                e.Handled = True
            End If
        End If
    End Sub

    Protected Overridable Function TocnaVisina() As Integer
        Return KonfDefVisinaForma
    End Function

    Protected Overrides Sub SrediNaEnter()
        Me.Height = TocnaVisina()
    End Sub

    Private Sub IzleziOdPole()
        Me.ActiveControl = cmdPrikazi
    End Sub

    ''' <summary>
    ''' Depth-first search for the first control that can take focus. Containers recognised by type
    ''' name are searched recursively and labels are skipped. A radio button qualifies only if it is
    ''' checked. If setting focus throws, the search moves on. It returns True once focus is set.
    ''' </summary>
    Private Function SetPrvaAktKontrola(ByVal MojContainer As Control) As Boolean
        Dim cTekKontrola As Control
        For Each cTekKontrola In MojContainer.Controls
            Select Case cTekKontrola.GetType.Name
                Case "GroupBox", "OpstMaskTabPage", "OpstEdenTabPage", "TabControl", "Panel"
                    If SetPrvaAktKontrola(cTekKontrola) Then Return True
                    Continue For
                Case Else
                    If TypeOf cTekKontrola Is Label Then
                        Continue For
                    End If
                    If cTekKontrola.GetType.Name = "OpstRadioButton" Then
                        Dim bTempRadio As OpstRadioButton = cTekKontrola
                        If Not bTempRadio.Checked Then
                            Continue For
                        End If
                        Me.ActiveControl = cTekKontrola
                        Return True
                    End If
                    Try
                        Me.ActiveControl = cTekKontrola
                        Return True
                    Catch ex As Exception
                        'vo greska, ne pravi nisto i prodolzi natamu
                    End Try
            End Select
        Next
        Return False
    End Function

    Public Property Izbra() As Boolean
        Get
            Return bIzbra
        End Get
        Set(ByVal Value As Boolean)
            bIzbra = Value
        End Set
    End Property

    ''' <summary>
    ''' DaliSakaDaPonisti can veto the cancel; otherwise the choice is marked as not confirmed, the
    ''' subclass hook runs, and the form closes.
    ''' </summary>
    Protected Sub IzleziBezPotvrda()
        If Not DaliSakaDaPonisti() Then Exit Sub
        bIzbra = False
        DodatnoBezPotvrda()
        Me.Close()
    End Sub

    Protected Overridable Function DaliSakaDaPonisti() As Boolean
        Return True
    End Function

    Protected Overridable Sub DodatnoBezPotvrda()
    End Sub

    Protected Overridable Function DaliZvezdaZaPotvrda() As Boolean
        Return False
    End Function

    Protected Overridable Function DaliKosaCrtaZaPotvrda() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Falls back to the first text control in the left panel when nothing was active after Load,
    ''' moves focus there, and drops txtMaf from the tab order.
    ''' </summary>
    Private Sub txtMaf_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMaf.Validated
        If bSpecKontrola Is Nothing Then
            bSpecKontrola = NajdiPrvaTextKontrola(pnlLev)
        End If
        Me.ActiveControl = bSpecKontrola
        txtMaf.TabStop = False
    End Sub

    Protected WriteOnly Property UblProblSP() As Boolean
        Set(ByVal Value As Boolean)
            bUblProblSP = Value
        End Set
    End Property
End Class
