''' <summary>
''' Base form for processing screens that builds its whole layout on Load: a title label, the
''' subclass's own fields, a row of buttons along the bottom, a message box above them, and a left
''' panel that can be paired with a splitter and a right panel. Subclasses plug in through
''' overridable hooks: ImeObrabotka supplies the title, ImaDodOpc decides whether the right panel
''' and its toggle exist, IzvrsiObrabotka does the work, and DaliMozePak and NaknPoPotv run after
''' it. StesniRasiriForma switches between narrow and wide widths using the shared flags
''' FormaRasirena and PrvoTesnenje. While processing runs, bPocnaObr is set and the Closing handler
''' refuses to close the form.
''' </summary>
Public Class ObrOpst
    Inherits EkranOpst

    Protected pnlLev As New Panel
    Protected pnlDesen As New Panel
    Public splitVert As New Splitter

    ''' <summary>
    ''' Starts True so that the first StesniRasiriForma call takes the sizing branch. After every
    ''' call, True means the form is now wide and the next call narrows it.
    ''' </summary>
    Private FormaRasirena As Boolean = True
    ''' <summary>
    ''' True until the first StesniRasiriForma call, which sets the starting width instead of
    ''' toggling.
    ''' </summary>
    Private PrvoTesnenje As Boolean = True

    Private lblPor As New Label

    ''' <summary>
    ''' Width of the left panel in pixels. The narrow form is this plus 15, so 465 with the
    ''' defaults.
    ''' </summary>
    Private KonfSirinaLevPanel As Integer = 450
    Private KonfSirinaForma As Integer = 880
    ''' <summary>
    ''' Button tops are placed this far above the bottom of the form.
    ''' </summary>
    Private KonfPrvCmdOdDolu As Integer = 90
    Private KonfPrvCmdOdLevo As Integer = 16
    Private KonfSledenCmdOdLevo As Integer = 15
    Private KonfCmdVisina As Integer = 40
    Private KonfCmdSirina As Integer = 80
    Private KonfCmdNavigSirina As Integer = 36
    Private KonfOffOdKopcinjaNagore As Integer = 20

    Protected WithEvents cmdObrabotka As Button = New Button
    Protected WithEvents cmdKraj As Button = New Button
    Private WithEvents cmdDodatni As Button = New Button

    ''' <summary>
    ''' When True, the panels are laid out with the splitter and right panel even if ImaDodOpc
    ''' returns False. The toggle button and width switching still look only at ImaDodOpc. It must
    ''' be set before Load to have any effect.
    ''' </summary>
    Private bDodOpcSoKey As Boolean = False

    Protected TekstPoraki As New OpstTextBox

    Protected PorakaCekaj As JaviPor

    Private KodTekTabela As String = ""
    ''' <summary>
    ''' True only while CistoIzvrsiObrabotka is running. frm_Closing reads it to block closing.
    ''' </summary>
    Private bPocnaObr As Boolean = False
    ''' <summary>
    ''' When True, the first sizing makes the form wide, and Load ends with ForsirajNajlevo.
    ''' </summary>
    Private bPocniRasireno As Boolean = False

    ''' <summary>
    ''' The base receives AktMoznost. The table code and the wait message are set up only after the
    ''' designer controls exist.
    ''' </summary>
    Public Sub New(ByVal KodTabela As String, ByVal AktMoznost As String)
        MyBase.New(AktMoznost)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        DrugoInic(KodTabela)
    End Sub

    ''' <summary>
    ''' Default title: the table name looked up from the code passed to the constructor.
    ''' </summary>
    Protected Overridable Function ImeObrabotka() As String
        Return Tabeli.KodVoImeTabela(KodTekTabela)
    End Function

    ''' <summary>
    ''' Hook that runs after layout and location are done, but before DodeliHandleri and the
    ''' enabling of controls.
    ''' </summary>
    Protected Overridable Sub DrugoLoad()
    End Sub

    ''' <summary>
    ''' The default True gives the form the right panel, the splitter, the cmdDodatni button and the
    ''' F11 toggle.
    ''' </summary>
    Protected Overridable Function ImaDodOpc() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Hook for the subclass to build its fields. It runs before sizing and before the panels are
    ''' added.
    ''' </summary>
    Protected Overridable Sub NacrtajEkran()
    End Sub

    ''' <summary>
    ''' Hook that runs after a processing run, and only if the form is still open.
    ''' </summary>
    Protected Overridable Sub NaknPoPotv()
    End Sub

    ''' <summary>
    ''' Returning False leaves cmdObrabotka disabled after a run.
    ''' </summary>
    Protected Overridable Function DaliMozePak() As Boolean
        Return True
    End Function

    Protected Overridable Sub IzvrsiObrabotka()
    End Sub

    ''' <summary>
    ''' Both buttons are disabled and bPocnaObr is set before the work starts, so it cannot be
    ''' started twice or the form closed. DoEvents lets the wait message paint before a possibly
    ''' long run.
    ''' </summary>
    Private Sub CistoIzvrsiObrabotka()
        cmdObrabotka.Enabled = False
        cmdKraj.Enabled = False
        bPocnaObr = True
        PorakaCekaj.Javi()
        Application.DoEvents()
        Try
            Call IzvrsiObrabotka()
        Catch ex As Exception
            MessageBox.Show(ex.GetBaseException.ToString() & " " & ex.Message)
        End Try
        ' The run may have disposed the form. In that case its controls must not be touched, so
        ' the restore steps are skipped.
        If Not (Me.IsDisposed) Then
            bPocnaObr = False
            PorakaCekaj.Brisi()
            If DaliMozePak() Then
                cmdObrabotka.Enabled = True
            End If
            cmdKraj.Enabled = True
            Call NaknPoPotv()
        End If
    End Sub

    Private Sub NacrtajLevPanel()
        pnlLev.Size = New Size(KonfSirinaLevPanel, 0)
        pnlLev.AutoScroll = True
        pnlLev.BorderStyle = BorderStyle.Fixed3D
        ' With a right panel, the left panel keeps a fixed width on the left. Otherwise it fills
        ' the form.
        If ImaDodOpc() Or bDodOpcSoKey Then
            pnlLev.Dock = DockStyle.Left
        Else
            pnlLev.Dock = DockStyle.Fill
        End If
        pnlLev.BackColor = Color.FromArgb(247, 214, 214)
    End Sub

    Private Sub NacrtajDesenPanel()
        pnlDesen.AutoScroll = True
        pnlDesen.BorderStyle = BorderStyle.Fixed3D
        pnlDesen.Dock = DockStyle.Fill
        pnlDesen.BackColor = Color.FromArgb(247, 214, 214)
    End Sub

    Protected Overrides Function BojaPozadina() As Color
        Return Color.FromArgb(247, 214, 214)
    End Function

    Private Sub DrugoInic(ByVal KodTabela As String)
        KodTekTabela = KodTabela
        KojTipEkran = TipoviEkrani.Obr
        PorakaCekaj = New JaviPor(JaviPor.OpasNivo.Opasno, Me, JaviPor.JaviDodOpc.Nisto)
    End Sub

    ''' <summary>
    ''' Order matters here. NacrtajZaednicki sets the height that the buttons are placed from, and
    ''' NacrtajTekstPoraki is positioned from cmdObrabotka's location. Layout is suspended while
    ''' controls are added, and ResumeLayout(False) does not force an immediate layout.
    ''' </summary>
    Private Sub MaskOpst_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.SuspendLayout()

        Call PrikaziNaslov()

        Call NacrtajEkran()

        Call StesniRasiriForma()

        Call NacrtajZaednicki()

        Call NacrtajTekstPoraki()

        Call NacrtajPaneli()

        Me.ResumeLayout(False)

        Call NajdiLocation()

        ' Lets Preview_KeyUp see keys before the focused child control does.
        Me.KeyPreview = True

        Call DrugoLoad()

        Call DodeliHandleri(Me)

        Call DefDozvoli(cmdObrabotka)

        If bPocniRasireno = True Then
            Call ForsirajNajlevo()
        End If
    End Sub

    Private Sub NacrtajPaneli()
        Call NacrtajLevPanel()

        Call NacrtajDesenPanel()

        splitVert.Dock = DockStyle.Left
        ' Zero minimums let the user drag either panel down to nothing.
        splitVert.MinExtra = 0
        splitVert.MinSize = 0

        If ImaDodOpc() Or bDodOpcSoKey Then
            ' Docking is processed from the last added control backwards. pnlLev therefore takes
            ' the left edge first, the splitter sits beside it, and pnlDesen fills what is left.
            Controls.AddRange(New Control() {pnlDesen, splitVert, pnlLev})
        Else
            Controls.Add(pnlLev)
        End If
    End Sub

    ''' <summary>
    ''' Without ImaDodOpc, only the first call does anything: it sets the narrow width once. With
    ''' it, each call toggles. With the defaults, narrowing gives pnlLev's current width (which the
    ''' splitter may have changed) plus 15, and widening gives 880. Focus moves to the first usable
    ''' control of the panel that becomes visible.
    ''' </summary>
    Protected Sub StesniRasiriForma()
        If (Not ImaDodOpc()) Then
            If (PrvoTesnenje) Then
                Me.Width = KonfSirinaLevPanel + 15
                PrvoTesnenje = False
                Exit Sub
            End If
        Else
            If (FormaRasirena) Then
                If (PrvoTesnenje) Then
                    If bPocniRasireno = True Then
                        Me.Width = KonfSirinaForma
                        FormaRasirena = False
                    Else
                        Me.Width = KonfSirinaLevPanel + 15
                    End If
                    PrvoTesnenje = False
                Else
                    Me.Width = pnlLev.Width + 15
                    Call SetPrvaAktKontrola(pnlLev)
                End If
            Else
                Me.Width = KonfSirinaForma
                Call ForsirajNajlevo()
                Call SetPrvaAktKontrola(pnlDesen)
            End If
            FormaRasirena = Not FormaRasirena
        End If
    End Sub

    ''' <summary>
    ''' Widens without touching FormaRasirena, so the next StesniRasiriForma acts on the flag as it
    ''' was.
    ''' </summary>
    Protected Sub RasiriForma()
        Me.Width = KonfSirinaForma
        Call ForsirajNajlevo()
        Call SetPrvaAktKontrola(pnlDesen)
    End Sub

    ''' <summary>
    ''' The box is 140 high and sits 20 pixels above the buttons: a button top at Y gives a box top
    ''' of Y − 160. Anchoring on all sides makes it grow with the form.
    ''' </summary>
    Private Sub NacrtajTekstPoraki()
        Dim MojaVisina As Integer
        Dim MojaLocation As Point

        MojaVisina = 140
        TekstPoraki.Multiline = True
        MojaLocation = cmdObrabotka.Location
        TekstPoraki.Location = New Point(KonfOffPrvoPoleX, MojaLocation.Y - KonfOffOdKopcinjaNagore - MojaVisina)
        TekstPoraki.Size = New Size(400, MojaVisina)
        TekstPoraki.Font = New Font(LorriBex.fontTek, 10)
        TekstPoraki.TabStop = False
        TekstPoraki.ScrollBars = ScrollBars.Both
        Me.Controls.Add(TekstPoraki)
        TekstPoraki.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
    End Sub

    Private Sub DefDozvoli(ByVal cmdobrabotka As Button)
        cmdobrabotka.Enabled = True

        Call GeneralnoDozvoli(Me, True, True)
    End Sub

    ''' <summary>
    ''' Only GroupBox containers are descended into, and types are matched by exact runtime name.
    ''' Text-like controls are made read-only rather than disabled, and only when they derive from
    ''' OpstTextBox.
    ''' </summary>
    Private Sub GeneralnoDozvoli(ByVal MojContainer As Control, ByVal KlucEnabled As Boolean, ByVal DrugoEnabled As Boolean)
        Dim MojaKontr As Control
        For Each MojaKontr In MojContainer.Controls
            Select Case MojaKontr.GetType.Name
                Case "GroupBox"
                    Call GeneralnoDozvoli(MojaKontr, KlucEnabled, DrugoEnabled)
                Case "Kluc"
                    MojaKontr.Enabled = KlucEnabled
                Case "DatumTextBox"
                    MojaKontr.Enabled = DrugoEnabled
                Case "TextBox", "NumTextBox", "BridanoSifra", "StrTextBox", "Kluc", "OpstTextBox", "BarTextBox", "OpstTextMultBox"
                    Dim mot As OpstTextBox

                    mot = TryCast(MojaKontr, OpstTextBox)
                    If mot IsNot Nothing Then
                        mot.MojReadOnly(Not DrugoEnabled)
                    End If

            End Select
        Next MojaKontr
    End Sub

    ''' <summary>
    ''' The leading space keeps the text off the label's border.
    ''' </summary>
    Private Sub PrikaziNaslov()
        lblPor.Text = " " & ImeObrabotka()
        lblPor.BackColor = System.Drawing.Color.FromArgb(CType(247, Byte), CType(198, Byte), CType(198, Byte))
        lblPor.AutoSize = True
        lblPor.ForeColor = Color.White
        lblPor.BorderStyle = BorderStyle.FixedSingle
        lblPor.Font = New Font(LorriBex.fontTek, 12, FontStyle.Bold)
        Controls.Add(lblPor)
    End Sub

    Private Sub NacrtajZaednicki()
        Dim SeuUstvaOffKopcinja As Integer = 0

        ' Must be set before the buttons are placed, because SledenButton measures from Me.Height.
        Me.Height = TocnaVisina()
        Me.BackColor = System.Drawing.Color.FromArgb(CType(247, Byte), CType(198, Byte), CType(198, Byte))
        Me.AutoScroll = True

        Call SledenButton("cmd-obrabotka", cmdObrabotka, 0, 101, SeuUstvaOffKopcinja, modPrv.PatekaExe & "4.ico")
        ' cmdDodatni is always configured but is added to the form only when ImaDodOpc is True.
        Call SledenButton("cmd-dodopc", cmdDodatni, 1, 103, SeuUstvaOffKopcinja, modPrv.PatekaExe & "20.ico")
        Call SledenButton("cmd-kraj", cmdKraj, 2, 108, SeuUstvaOffKopcinja, modPrv.PatekaExe & "2.ico")

        If ImaDodOpc() Then
            Me.Controls.AddRange(New Control() {cmdObrabotka, cmdDodatni, cmdKraj})
        Else
            Me.Controls.AddRange(New Control() {cmdObrabotka, cmdKraj})
        End If
        ' These two buttons do not trigger validation of the focused field, so toggling or leaving
        ' works even with an invalid entry.
        cmdDodatni.CausesValidation = False
        cmdKraj.CausesValidation = False
    End Sub

    ''' <summary>
    ''' X is 16 + KojButton × 95 + OffNavig, giving 16, 111 and 206 for buttons 0 to 2. Y is the
    ''' height minus 90, moved up another 95 when Zemi.MeniProdDali is "D".
    ''' </summary>
    Private Sub SledenButton(ByVal Kod As String, ByVal cmd As Button, ByVal KojButton As Integer, ByVal MojTabIndex As Integer, ByVal OffNavig As Integer, ByVal KojaSlika As String)
        Dim MojaX As Integer
        Dim MojaY As Integer

        MojaX = KonfPrvCmdOdLevo + KojButton * (KonfCmdSirina + KonfSledenCmdOdLevo) + OffNavig
        MojaY = Me.Height - KonfPrvCmdOdDolu

        If (Zemi.MeniProdDali = "D") Then
            MojaY = MojaY - 95
        End If

        cmd.Location = New Point(MojaX, MojaY)
        cmd.Size = New Size(KonfCmdSirina, KonfCmdVisina)
        cmd.Text = modPrv.resTek.GetString(Kod)
        cmd.TabIndex = MojTabIndex
        cmd.BackColor = System.Drawing.Color.FromArgb(CType(247, Byte), CType(214, Byte), CType(214, Byte))
        cmd.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        ' Image.FromFile throws if the icon file is not present under PatekaExe.
        cmd.Image = Image.FromFile(KojaSlika)
        cmd.ImageAlign = ContentAlignment.BottomRight
        cmd.TextAlign = ContentAlignment.BottomLeft
        ' Anchored to the bottom so the buttons follow height changes.
        cmd.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
    End Sub

    Private Sub cmdObrabotka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdObrabotka.Click
        Call CistoIzvrsiObrabotka()
    End Sub

    Private Sub cmdKraj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKraj.Click
        ' Both buttons are disabled during a run, so this cannot fire while processing.
        Me.Dispose()
    End Sub

    Private Sub cmdDodatni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDodatni.Click
        StesniRasiriForma()
    End Sub

    ''' <summary>
    ''' spletka marks the focused control as one of the named input types. F2 is swallowed and F11
    ''' toggles the width. F8 first moves focus to cmdObrabotka so the field being left finishes,
    ''' then runs the processing. Up and Down send Shift+Tab or Tab when MozePreviewNavig allows it
    ''' and the field's TabIndex is above 0. Any error is shown rather than raised.
    ''' </summary>
    Private Sub Preview_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Dim spletka As Boolean = False
        Try
            Select Case Me.ActiveControl.GetType.Name
                Case "TextBox", "NumTextBox", "BridanoSifra", "StrTextBox", "Kluc", "OpstTextBox", "DatumTextBox", "OpstCheckBox", "BarTextBox"
                    spletka = True
            End Select
            If (e.KeyCode = Keys.F2) Then
                e.Handled = True
            ElseIf (e.KeyCode = Keys.F11) Then
                Call StesniRasiriForma()
                e.Handled = True
            ElseIf (e.KeyCode = Keys.Escape) Then
                If (EscapeZatvoriForma) Then
                    e.Handled = True
                    Me.Close()
                End If
            ElseIf (e.KeyCode = Keys.F8) Then
                Call IzleziOdPole()
                Call CistoIzvrsiObrabotka()
                e.Handled = True
            ElseIf (e.KeyCode = Keys.Up) Then
                If Not MozePreviewNavig() Then Exit Sub
                If (Me.ActiveControl.TabIndex > 0 And spletka) Then
                    SendKeys.Send("+" & vbTab)
                End If
            ElseIf (e.KeyCode = Keys.Down) Then
                If Not MozePreviewNavig() Then Exit Sub
                If (Me.ActiveControl.TabIndex > 0 And spletka) Then
                    SendKeys.Send(vbTab)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.GetBaseException().ToString() & " " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Default height. Subclasses override this to fit their fields.
    ''' </summary>
    Protected Overridable Function TocnaVisina() As Integer
        Return KonfDefVisinaForma
    End Function

    ''' <summary>
    ''' Reapplies the height, then keeps the message box 20 pixels above the buttons, which moved
    ''' with their bottom anchor.
    ''' </summary>
    Protected Overrides Sub SrediNaEnter()
        Me.Height = TocnaVisina()
        TekstPoraki.Location = New Point(TekstPoraki.Location.X, cmdObrabotka.Location.Y - KonfOffOdKopcinjaNagore - TekstPoraki.Height)
    End Sub

    Private Sub IzleziOdPole()
        Me.ActiveControl = cmdObrabotka
    End Sub

    ''' <summary>
    ''' Builds month/day/year text with the month and day padded to two digits. Month 3 and day 5
    ''' give "03/05/", followed by the year as a plain number.
    ''' </summary>
    Function VoSqlDat(ByVal dDatum As Date) As String
        Dim sMes As String
        Dim sDen As String
        Dim sGod As String
        Dim sDatum As String

        sMes = Month(dDatum)
        If (Len(sMes) = 1) Then
            sMes = "0" & sMes
        End If
        sDatum = sMes & "/"
        sDen = DateAndTime.Day(dDatum)
        If (Len(sDen) = 1) Then
            sDen = "0" & sDen
        End If
        sDatum = sDatum & sDen & "/"
        sGod = Year(dDatum)
        sDatum = sDatum & sGod
        Return sDatum
    End Function

    ''' <summary>
    ''' Cancels any close attempt while bPocnaObr is set.
    ''' </summary>
    Private Sub frm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If bPocnaObr Then
            Call Msg.Kazi("nemoze-izlez-obr")
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Depth-first search for the first control that can take focus, descending into containers by
    ''' type name. Labels are skipped, and radio buttons count only if checked. For any other
    ''' control, focus is attempted and a failure is ignored so the search goes on. Returns True
    ''' once focus is set.
    ''' </summary>
    Private Function SetPrvaAktKontrola(ByVal MojContainer As Control) As Boolean
        Dim MojaKontr As Control
        For Each MojaKontr In MojContainer.Controls
            Select Case MojaKontr.GetType.Name
                Case "GroupBox", "OpstMaskTabPage", "OpstEdenTabPage", "TabControl", "Panel"
                    If SetPrvaAktKontrola(MojaKontr) Then Return True
                Case Else
                    If TypeOf (MojaKontr) Is Label Then
                    ElseIf MojaKontr.GetType.Name = "OpstRadioButton" Then
                        Dim ort As OpstRadioButton
                        ort = MojaKontr
                        If (ort.Checked) Then
                            Me.ActiveControl = MojaKontr
                            Return True
                        End If
                    Else
                        Try 'Od klucevi 
                            Me.ActiveControl = MojaKontr
                            Return True
                        Catch ex As Exception
                        End Try
                    End If
            End Select
        Next MojaKontr
        Return False
    End Function

#Region " Properties  "

    Public Property DodOpcSoKey() As Boolean
        Get
            Return bDodOpcSoKey
        End Get
        Set(ByVal Value As Boolean)
            bDodOpcSoKey = Value
        End Set
    End Property

    ''' <summary>
    ''' Counts Monday to Friday days from StartDate inclusive to one month later, exclusive. Weekday
    ''' counts Sunday as 1, so 2 to 6 are Monday to Friday. A 30-day span starting on a Monday gives
    ''' 4 full weeks (20 days) plus Monday and Tuesday, so 22.
    ''' </summary>
    Public Function RabotniDenovi(ByVal StartDate As Date) As Integer
        Dim Denovi As Integer
        Dim EndDate As Date

        ' DateAdd clamps to the last day of a shorter month. Day 31 before a 30-day month ends on
        ' day 30.
        EndDate = DateAdd(DateInterval.Month, 1, StartDate)

        Denovi = 0
        While (StartDate < EndDate)
            Select Case Weekday(StartDate)
                Case 2, 3, 4, 5, 6
                    Denovi = Denovi + 1
                Case Else
            End Select
            StartDate = DateAdd(DateInterval.Day, 1, StartDate)
        End While
        Return Denovi
    End Function

    ''' <summary>
    ''' On refusal, Korisnik.NemaPriv runs before False is returned, so callers only need to stop.
    ''' </summary>
    Function ProveriPrivil(ByVal Sifra_OE As String, ByVal Sifra_Firma As String) As Boolean
        If Not modPrv.TekKorisnik.ProvDozvOrgFirPregl(Sifra_OE, Sifra_Firma) Then
            Call Korisnik.NemaPriv()
            Return False
        Else
            Return True
        End If
    End Function

#End Region
End Class
