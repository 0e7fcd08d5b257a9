' A base data-entry form built on EkranOpst that edits one BazaOpstObj and runs its cancel, save
' and delete actions. Each constructor calls DrugoInic to store the object and choose which
' buttons to show. Load then builds the screen in a fixed order: NacrtajEkran, then the shared
' bottom button row, then DrugoLoad. The buttons, the F2/F3/F8/Escape/Alt+E keys and '*' all lead
' to Ponisti_Akc, Potvrdi_Akc, CistoBrisi or ZavrsiForma. These call MojObj and update the main
' form's status bar. Subclasses add their own behaviour through the overridable hooks, which are
' empty or return a fixed value here.
Option Strict On
Option Explicit On 

Imports System.Windows.Forms

Public Class VnesOpst
    Inherits EkranOpst
    ''' <summary>
    ''' A Label whose Validated handler moves focus back to bSpecKontrola.
    ''' </summary>
    Private WithEvents txtMaf As New Label
    ''' <summary>
    ''' The control that was active right after DrugoLoad. txtMaf_Validated returns focus to it.
    ''' </summary>
    Private bSpecKontrola As Control
    ''' <summary>
    ''' Starts True and is never changed in this class. When False, Potvrdi_Akc refuses to save and
    ''' cancels instead.
    ''' </summary>
    Private MozeDaEditira As Boolean = True
    ''' <summary>
    ''' Reset to Nisto on every key press and set to Zvezda only when '*' triggers a save.
    ''' </summary>
    Private bSpecijalenZnak As SpecijalniIzlezniZnaci = SpecijalniIzlezniZnaci.Nisto
    ''' <summary>
    ''' Pixel layout of the bottom button row. Each button's top is the form height minus 65. The
    ''' first button starts 16 from the left, each slot is 75 wide plus a 10 gap, and navigation
    ''' buttons are 36 wide.
    ''' </summary>
    Private KonfPrvCmdOdDolu As Integer = 65
    Private KonfPrvCmdOdLevo As Integer = 16
    Private KonfSledenCmdOdLevo As Integer = 10
    Private KonfCmdVisina As Integer = 35
    Private KonfCmdSirina As Integer = 75
    Private KonfCmdNavigSirina As Integer = 36
    ''' <summary>
    ''' True only while Potvrdi_Akc is saving, between showing and clearing the wait message.
    ''' </summary>
    Private bVoFazaNaAzuriranje As Boolean = False
    Private WithEvents MojObj As BazaOpstObj

    Private WithEvents cmdPotv As New Button
    Private WithEvents cmdPotvPec As New Button
    Private WithEvents cmdPonisti As New Button
    Private WithEvents cmdKraj As New Button
    Protected WithEvents cmdNapred As New Button
    Protected WithEvents cmdNazad As New Button
    Protected WithEvents cmdPrv As New Button
    Protected WithEvents cmdPosleden As New Button
    Private WithEvents cmdBrisi As New Button
    Private WithEvents cmdPreg As New Button

    Public Sub New(ByVal OpstObjekt As BazaOpstObj, ByVal AktMoznost As String)
        MyBase.New(AktMoznost)
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Shows confirm, cancel/F2 and delete, but not confirm-and-print.
        DrugoInic(OpstObjekt, 0, 0, False, True, True, True)
    End Sub
    ''' <summary>
    ''' The third argument is not used. This overload shows confirm-and-print and delete, and hides
    ''' the plain confirm and the cancel/F2 buttons.
    ''' </summary>
    Public Sub New(ByVal OpstObjekt As BazaOpstObj, ByVal AktMoznost As String, ByVal OpcTip As String)
        MyBase.New(AktMoznost)
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        DrugoInic(OpstObjekt, 0, 0, True, True, False, False)
    End Sub
    ''' <summary>
    ''' Overload resolution depends on argument order. A Boolean after the string sets the delete
    ''' button, while a Boolean before the string (next-but-one constructor) sets confirm-and-print.
    ''' </summary>
    Public Sub New(ByVal OpstObjekt As BazaOpstObj, ByVal AktMoznost As String, ByVal ImaKopceBrisi As Boolean)
        MyBase.New(AktMoznost)
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        DrugoInic(OpstObjekt, 0, 0, False, ImaKopceBrisi, True, True)
    End Sub
    Public Sub New(ByVal OpstObjekt As BazaOpstObj, ByVal SirinaForma As Integer, ByVal VisinaForma As Integer, ByVal AktMoznost As String)
        MyBase.New(AktMoznost)
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        DrugoInic(OpstObjekt, SirinaForma, VisinaForma, False, True, True, True)
    End Sub
    Public Sub New(ByVal OpstObjekt As BazaOpstObj, ByVal ImaPotvPec As Boolean, ByVal AktMoznost As String)
        MyBase.New(AktMoznost)
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        DrugoInic(OpstObjekt, 0, 0, ImaPotvPec, True, True, True)
    End Sub
    Public Sub New(ByVal OpstObjekt As BazaOpstObj, ByVal SirinaForma As Integer, ByVal VisinaForma As Integer, ByVal ImaPotvPec As Boolean, ByVal AktMoznost As String)
        MyBase.New(AktMoznost)
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        DrugoInic(OpstObjekt, SirinaForma, VisinaForma, ImaPotvPec, True, True, True)
    End Sub

    ''' <summary>
    ''' Called after a successful save when printing was requested. Any exception it throws is
    ''' caught and reported as "GrPec", so the save still stands.
    ''' </summary>
    Protected Overridable Sub PecatiTekObjekt()

    End Sub

    ''' <summary>
    ''' Runs after both the subclass controls and the common buttons exist. Focus set here becomes
    ''' bSpecKontrola.
    ''' </summary>
    Protected Overridable Sub DrugoLoad()

    End Sub
    ''' <summary>
    ''' Runs first inside SuspendLayout, before the common buttons are placed.
    ''' </summary>
    Protected Overridable Sub NacrtajEkran()

    End Sub

    ''' <summary>
    ''' Resets the screen after a cancel, a successful save or a successful delete.
    ''' </summary>
    Protected Overridable Sub OdPocetok()

    End Sub

    ''' <summary>
    ''' A False result stops a delete after the permission check has passed.
    ''' </summary>
    Protected Overridable Function BrisiProverkaPrivil() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' A False result stops the save before anything is written, and "nevneseno" is appended to the
    ''' status text.
    ''' </summary>
    Protected Overridable Function DrugoProveriAkc() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' A False result stops a cancel even after the user has agreed to discard.
    ''' </summary>
    Protected Overridable Function DrugoProveriPonisti() As Boolean
        Return True
    End Function

    Private bEdnokraten As Boolean = False
    ''' <summary>
    ''' When True, the form closes after a cancel, a save attempt or a confirmed delete attempt.
    ''' Those closes still pass through ZavrsiForma.
    ''' </summary>
    Public Property Ednokraten() As Boolean
        Get
            Return bEdnokraten
        End Get
        Set(ByVal Value As Boolean)
            bEdnokraten = Value
        End Set
    End Property

    Private bImaPotvPec As Boolean = False
    Private bImaKopceBrisi As Boolean = False
    Private bImaPotv As Boolean = True
    Private bImaF2 As Boolean = True
    ''' <summary>
    ''' When True, every successful save also prints, even from the plain confirm button or F8.
    ''' </summary>
    Public SepakPecatiDivo As Boolean = False
    ''' <summary>
    ''' Wait message shown during save, print and delete. It is created in DrugoInic with this form
    ''' as owner.
    ''' </summary>
    Private PorakaCekaj As JaviPor

    ''' <summary>
    ''' Only stores settings; nothing is drawn here. The button flags are read later by
    ''' NacrtajZaednicki in Load and by the key handlers.
    ''' </summary>
    Private Sub DrugoInic(ByVal OpstObjekt As BazaOpstObj, ByVal SirinaForma As Integer, ByVal VisinaForma As Integer, ByVal ImaPotvPec As Boolean, ByVal ImaKopceBrisi As Boolean, ByVal ImaKopcePotv As Boolean, ByVal ImaKopceF2 As Boolean)
        MojObj = OpstObjekt
        ' A zero or negative width or height from the caller leaves that dimension unchanged here; a
        ' height given is also the one Load sets.
        If VisinaForma > 0 Then
            Me.Height = VisinaForma
            KonfDefVisinaForma = VisinaForma
        End If
        If SirinaForma > 0 Then Me.Width = SirinaForma
        bImaPotv = ImaKopcePotv
        bImaF2 = ImaKopceF2

        bImaPotvPec = ImaPotvPec
        bImaKopceBrisi = ImaKopceBrisi

        PorakaCekaj = New JaviPor(JaviPor.OpasNivo.Azuriranje, Me, JaviPor.JaviDodOpc.Nisto)
    End Sub

    ''' <summary>
    ''' Runs for every close, both from the Closing event and from cmdKraj. It asks before
    ''' discarding only when MojObj.CepnatObj is True, using a different prompt for an object loaded
    ''' from the database than for a new one. It disposes the form only when closing goes ahead, and
    ''' returns that decision so Closing can cancel.
    ''' </summary>
    Private Function ZavrsiForma() As Boolean
        Dim bBezUslovno As Boolean = True
        If MojObj.CepnatObj Then
            If MojObj.SostObj = SostDataObj.DefiniranOdBaza Then
                bBezUslovno = Msg.Pras("ponisti-izm", DaNe.Ne)
            Else
                bBezUslovno = Msg.Pras("ponisti-vns", DaNe.Ne)
            End If
        End If
        ' Cleared even when the user declines to close.
        StabilenE = False
        If bBezUslovno Then
            CloseIscisti()
            Me.Dispose()
        End If
        Return bBezUslovno
    End Function
    Public Overridable Sub CloseIscisti()

    End Sub

    Private Sub frmArt_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Cancels the close when ZavrsiForma declines. This means Close calls in Ednokraten mode
        ' can still be refused.
        e.Cancel = Not ZavrsiForma()
    End Sub


    Private Sub MaskOpst_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.SuspendLayout()

        ' The height must be set before NacrtajZaednicki, because buttons are placed by measuring
        ' up from Me.Height.
        Me.Height = KonfDefVisinaForma
        Me.Font = New System.Drawing.Font(KonfDefFontForma, KonfDefTockiFont)

        NacrtajEkran()
        NacrtajZaednicki()

        Me.ResumeLayout(False)
        NajdiLocation()

        ' Lets the form's KeyUp and KeyPress handlers see keys before the focused control does.
        Me.KeyPreview = True
        DrugoLoad()
        bSpecKontrola = Me.ActiveControl
        DodeliHandleri(Me)
    End Sub

    ''' <summary>
    ''' LevoTa is an extra x offset added after optional buttons. SledenButton receives it by value,
    ''' so only the explicit additions and NavigButton's ByRef increment move later buttons right.
    ''' With every button shown, x positions are: confirm 16, print 101, cancel 186, delete 271,
    ''' navigation 356/392/428/464, preview 510, close 595. Without the print button, cancel shifts
    ''' into slot 1 at 101 and close ends at 510.
    ''' </summary>
    Private Sub NacrtajZaednicki()
        Me.BackColor = System.Drawing.Color.FromArgb(CType(214, Byte), CType(214, Byte), CType(231, Byte))
        Dim LevoTa As Integer
        If bImaPotv Then
            SledenButton("cmd-potv", cmdPotv, 0, 101, LevoTa, PatekaExe & "4.ico")
        End If
        If bImaPotvPec Then
            SledenButton("cmd-potv-pec-zv", cmdPotvPec, 1, 102, LevoTa, PatekaExe & "printers2.ico")
            ' Shifts all later buttons one slot (75+10) right to make room for the print button.
            LevoTa = LevoTa + KonfCmdSirina + KonfSledenCmdOdLevo
        End If
        If bImaF2 Then
            SledenButton("cmd-poni", cmdPonisti, 1, 103, LevoTa, PatekaExe & "nov.ico")
        End If
        If bImaKopceBrisi Then
            SledenButton("cmd-brisi", cmdBrisi, 2, 104, LevoTa, PatekaExe & "Rec1.ico")
        End If
        If MozeKopceNavig() Then
            NavigButton("cmd-prv", cmdPrv, 3, 105, LevoTa, PatekaExe & "prv.gif")
            NavigButton("cmd-nazad", cmdNazad, 3, 106, LevoTa, PatekaExe & "prethoden.gif")
            NavigButton("cmd-napred", cmdNapred, 3, 107, LevoTa, PatekaExe & "nareden.gif")
            NavigButton("cmd-posleden", cmdPosleden, 3, 108, LevoTa, PatekaExe & "posleden.gif")
            ' After the four navigation buttons have added 4×36 = 144, a 10-pixel gap is added
            ' before preview and close.
            LevoTa = LevoTa + KonfSledenCmdOdLevo
        End If
        If MozeKopcePregled() Then
            SledenButton("cmd-preg", cmdPreg, 3, 109, LevoTa, PatekaExe & "90.ico")
        End If

        SledenButton("cmd-kraj", cmdKraj, 4, 110, LevoTa, PatekaExe & "2.ico")


        ' Buttons that are not added are set invisible, so IzleziOdPole's Visible checks skip
        ' them.
        If bImaPotv Then
            Me.Controls.Add(cmdPotv)
        Else
            cmdPotv.Visible = False
        End If

        If bImaPotvPec Then
            Me.Controls.Add(cmdPotvPec)
        Else
            cmdPotvPec.Visible = False
        End If
        If bImaF2 Then
            Me.Controls.Add(cmdPonisti)
        Else
            cmdPonisti.Visible = False
        End If
        If bImaKopceBrisi Then
            Me.Controls.Add(cmdBrisi)
        End If
        If MozeKopceNavig() Then
            Me.Controls.AddRange(New Control() {cmdPrv, cmdNazad, cmdNapred, cmdPosleden})
        End If

        Me.Controls.Add(cmdKraj)
        If MozeKopcePregled() Then
            Me.Controls.Add(cmdPreg)
        End If
        ' These buttons do not make the focused field validate when clicked. Both confirm buttons
        ' keep validation so the current field is checked before saving.
        cmdPonisti.CausesValidation = False
        cmdPreg.CausesValidation = False
        cmdKraj.CausesValidation = False
        cmdBrisi.CausesValidation = False

        cmdPrv.CausesValidation = False
        cmdNazad.CausesValidation = False
        cmdNapred.CausesValidation = False
        cmdPosleden.CausesValidation = False
    End Sub

    ''' <summary>
    ''' x = 16 + KojButton × 85 + OffNavig, and y = form height − 65. For example, slot 2 with
    ''' offset 85 gives x = 271. Image.FromFile throws if the icon file under PatekaExe is missing.
    ''' The Bottom|Left anchor keeps the button at the same distance from the bottom when the form
    ''' is resized.
    ''' </summary>
    Private Sub SledenButton(ByVal Kod As String, ByVal cmd As Button, ByVal KojButton As Integer, ByVal MojTabIndex As Integer, ByVal OffNavig As Integer, ByVal KojaSlika As String)
        Dim XP As Integer = KonfPrvCmdOdLevo + (KojButton * (KonfCmdSirina + KonfSledenCmdOdLevo)) + OffNavig
        Dim YP As Integer = Me.Height - KonfPrvCmdOdDolu
        cmd.Location = New System.Drawing.Point(XP, YP)
        cmd.Size = New System.Drawing.Size(KonfCmdSirina, KonfCmdVisina)
        cmd.Text = resTek.GetString(Kod)
        cmd.TabIndex = MojTabIndex

        cmd.BackColor = System.Drawing.Color.FromArgb(CType(189, Byte), CType(189, Byte), CType(214, Byte))
        cmd.FlatStyle = Windows.Forms.FlatStyle.Popup
        cmd.Image = System.Drawing.Image.FromFile(KojaSlika)
        cmd.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        cmd.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        cmd.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
    End Sub

    ''' <summary>
    ''' Like SledenButton but uses the narrower 36-pixel width. It advances OffNavig by 36 through
    ''' ByRef, so consecutive calls with the same slot line up side by side.
    ''' </summary>
    Private Sub NavigButton(ByVal Kod As String, ByVal cmd As Button, ByVal KojButton As Integer, ByVal MojTabIndex As Integer, ByRef OffNavig As Integer, ByVal KoeSlice As String)
        Dim XP As Integer = KonfPrvCmdOdLevo + (KojButton * (KonfCmdSirina + KonfSledenCmdOdLevo)) + OffNavig
        Dim YP As Integer = Me.Height - KonfPrvCmdOdDolu
        cmd.Location = New System.Drawing.Point(XP, YP)
        cmd.Size = New System.Drawing.Size(KonfCmdNavigSirina, KonfCmdVisina)
        cmd.Text = resTek.GetString(Kod)
        cmd.TabIndex = MojTabIndex
        cmd.Image = System.Drawing.Image.FromFile(KoeSlice)
        cmd.FlatStyle = Windows.Forms.FlatStyle.Popup
        cmd.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        OffNavig = OffNavig + KonfCmdNavigSirina
    End Sub


    Protected Sub Ponisti_Akc()
        Ponisti_Akc(False)
    End Sub

    ''' <summary>
    ''' BezUslovno True skips the discard prompt. Otherwise the prompt appears only for a new object
    ''' with CepnatObj set, and a declined prompt leaves everything as it was.
    ''' </summary>
    Protected Sub Ponisti_Akc(ByVal BezUslovno As Boolean)
        StabilenE = False
        If Not BezUslovno AndAlso MojObj.SostObj = SostDataObj.DefiniranNov AndAlso MojObj.CepnatObj Then
            If Not Msg.Pras("dali-moze-bris", DaNe.Ne) Then
                Exit Sub
            End If
        End If
        If Not DrugoProveriPonisti() Then Exit Sub

        ' The state read here is MojObj's state before OdPocetok resets it.
        If MojObj.SostObj = SostDataObj.DefiniranOdBaza Then
            oForm.staPrv.Panels(0).Text = resTek.GetString("neizmeneto")
        Else
            oForm.staPrv.Panels(0).Text = resTek.GetString("nevneseno")
        End If
        OdPocetok()

        If bEdnokraten Then
            Close()
        End If
    End Sub

    ''' <summary>
    ''' Saves MojObj and reports the outcome in status panel 0. After a successful save it runs, in
    ''' order: NaknadniObr, optional printing, DrugoSrabotiPoPec, OdPocetok and
    ''' DrugoSrabotiMirnaSost. Print and reset failures are caught separately so the later steps
    ''' still run. Any other exception is reported as "GrAzur". The wait message is cleared and the
    ''' Ednokraten close is applied whether the save succeeded or failed, but not after an early
    ''' exit.
    ''' </summary>
    Private Sub Potvrdi_Akc(ByVal DaliPec As Boolean)
        If Not MozeDaEditira Then
            If MojObj.SostObj = SostDataObj.DefiniranNov OrElse MojObj.SostObj = SostDataObj.DefiniranOdBaza Then
                Korisnik.JaviNeMoze()
                Ponisti_Akc(True)
                Exit Sub
            End If
        End If

        StabilenE = False

        If Not DrugoProveriAkc() Then
            oForm.staPrv.Panels(0).Text += "   - " + resTek.GetString("nevneseno")
            Exit Sub
        End If

        Dim Greska As Greski

        oForm.staPrv.Panels(1).Text = ""
        bVoFazaNaAzuriranje = True
        PorakaCekaj.Javi()
        ' Lets the wait message paint before the save blocks the UI thread.
        System.Windows.Forms.Application.DoEvents()

        ' The state is captured before saving, because it decides between "changed" and "entered"
        ' status text and is passed to NaknadniObr. Reading it after the save would give the
        ' post-save state.
        Dim DatoStaraSostObj As SostDataObj = MojObj.SostObj
        Try
            If Not MojObj.Zacuvaj(Greska) Then
                ' Greska's message is shown first. MojObj.PrvaGreska is used only when Greska's
                ' message is empty.
                If Greska.Poraka <> "" Then
                    MessageBox.Show(Greska.Poraka)
                Else
                    If MojObj.PrvaGreska.Poraka <> "" Then
                        MessageBox.Show(MojObj.PrvaGreska.Poraka)
                    End If
                End If
                If DatoStaraSostObj = SostDataObj.DefiniranOdBaza Then
                    oForm.staPrv.Panels(0).Text = resTek.GetString("neizmeneto")
                Else
                    oForm.staPrv.Panels(0).Text = resTek.GetString("nevneseno")
                End If
            Else
                If DatoStaraSostObj = SostDataObj.DefiniranOdBaza Then
                    oForm.staPrv.Panels(0).Text = resTek.GetString("izmeneto")
                Else
                    oForm.staPrv.Panels(0).Text = resTek.GetString("vneseno")
                End If

                MojObj.NaknadniObr(DatoStaraSostObj)
                If DaliPec OrElse SepakPecatiDivo Then
                    PorakaCekaj.JaviPecatenjeVoTek()
                    Try
                        PecatiTekObjekt()
                    Catch ex As Exception
                        Msg.Por("GrPec")
                    End Try
                End If

                DrugoSrabotiPoPec()

                Try
                    OdPocetok()
                Catch ex As Exception
                    Msg.Por("GrOdPoc")
                End Try

                DrugoSrabotiMirnaSost()
            End If
        Catch ex As System.Exception
            Msg.Por("GrAzur")
        End Try

        bVoFazaNaAzuriranje = False
        PorakaCekaj.Brisi()

        If bEdnokraten Then
            Close()
        End If
    End Sub

    Private Sub cmdPotvPec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPotvPec.Click
        Potvrdi_Akc(True)
    End Sub

    Private Sub cmdPotv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPotv.Click
        Potvrdi_Akc(False)
    End Sub
    Private Sub cmdPonisti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPonisti.Click
        Ponisti_Akc()
    End Sub

    Private Sub cmdKraj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKraj.Click
        ZavrsiForma()
    End Sub

    Private Sub cmdPreg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPreg.Click
        CistPregled()
    End Sub
    Private Sub CistPregled()
        If Not TekKorisnik.ImaDozvola(AktMoznost, Korisnik.TipOperacija.Pregled) Then
            Korisnik.JaviNeMoze()
            Return
        End If
    End Sub

    Private Sub cmdBrisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrisi.Click
        ' Checks Brisenje permission and then the subclass hook before deleting.
        StabilenE = False
        If Not TekKorisnik.ImaDozvola(AktMoznost, Korisnik.TipOperacija.Brisenje) Then
            Korisnik.JaviNeMoze()
            Exit Sub
        End If
        If Not BrisiProverkaPrivil() Then
            Korisnik.NemaPriv()
            Exit Sub
        End If
        CistoBrisi()
    End Sub

    Private Sub CistoBrisi()
        Dim Greska As Greski

        ' An object not loaded from the database has nothing to delete, so the request becomes an
        ' ordinary cancel, including its own prompt and Ednokraten close.
        If MojObj.SostObj <> SostDataObj.DefiniranOdBaza Then
            Ponisti_Akc()
            Exit Sub
        End If

        If Not Msg.Pras("dali-moze-bris", DaNe.Ne) Then
            Exit Sub
        End If
        PorakaCekaj.JaviBrisenje()
        System.Windows.Forms.Application.DoEvents()

        If Not MojObj.Brisi(Greska) Then
            ' On failure, the "p-ne" text is prefixed to "izbrisano" and the screen keeps its
            ' data.
            oForm.staPrv.Panels(0).Text = resTek.GetString("p-ne") + resTek.GetString("izbrisano")
        Else
            oForm.staPrv.Panels(0).Text = resTek.GetString("izbrisano")
            OdPocetok()
        End If

        PorakaCekaj.BrisiBrisenje()
        If bEdnokraten Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Form-level key handling works because KeyPreview is on. F2 cancels, Escape or Alt+E cancels
    ''' and closes only when MojObj.CepnatObj is False, F8 saves, and F3 saves and prints. Each of
    ''' these first hands the key to ObrabKeyUp when DelegirajKeyUp returns True. Disabled actions
    ''' mark the key handled so it does nothing. Up and Down move between text-like fields by
    ''' sending Shift+Tab or Tab. If no control is active, GetType fails and the catch shows the
    ''' exception text.
    ''' </summary>
    Private Sub Preview_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim bDaliMozeNavig As Boolean = False
        Dim bRabotiGoDugme As Boolean = False
        Try
            ' Controls are matched by exact type name, so a derived type with another name falls
            ' in neither group.
            Select Case Me.ActiveControl.GetType.Name
                Case "TextBox", "NumTextBox", "BridanoSifra", "StrTextBox", "Kluc", "OpstTextBox", "DatumTextBox", "BarTextBox"
                    bDaliMozeNavig = True
                Case "OpstBridanoComboBox", "OpstSifComboBox"
                    bRabotiGoDugme = True
            End Select

            If e.KeyCode = System.Windows.Forms.Keys.F2 Then
                If DelegirajKeyUp() Then
                    ObrabKeyUp(sender, e)
                ElseIf bImaF2 Then
                    e.Handled = True
                    Ponisti_Akc()
                Else
                    e.Handled = True
                End If

            ElseIf e.KeyCode = System.Windows.Forms.Keys.Escape OrElse (e.Alt AndAlso (e.KeyCode = System.Windows.Forms.Keys.E)) Then
                ' In the two combo box types, Escape is left to the combo box and does not close
                ' the form. Alt+E still closes.
                If bRabotiGoDugme AndAlso e.KeyCode = System.Windows.Forms.Keys.Escape Then
                    Exit Sub
                End If
                If DelegirajKeyUp() Then
                    ObrabKeyUp(sender, e)
                ElseIf Not MojObj.CepnatObj Then
                    If EscapeZatvoriForma Then
                        Ponisti_Akc()
                        e.Handled = True
                        Me.Close()
                    End If
                End If

            ElseIf e.KeyCode = System.Windows.Forms.Keys.F8 Then
                If DelegirajKeyUp() Then
                    ObrabKeyUp(sender, e)
                ElseIf Not bImaPotv Then
                    e.Handled = True
                Else
                    ' Moving focus onto a button first lets the field being edited leave and
                    ' validate before the save reads it.
                    IzleziOdPole()
                    Potvrdi_Akc(False)
                    e.Handled = True
                End If
            ElseIf e.KeyCode = System.Windows.Forms.Keys.F3 Then
                If DelegirajKeyUp() Then
                    ObrabKeyUp(sender, e)
                ElseIf Not bImaPotvPec Then
                    e.Handled = True
                Else
                    IzleziOdPole()
                    ' The Alt state is passed to IzvPreglOpst only for the duration of this print
                    ' and then cleared.
                    If e.Alt Then IzvPreglOpst.bImaAltPrn = True
                    Potvrdi_Akc(True)
                    IzvPreglOpst.bImaAltPrn = False
                    e.Handled = True
                End If

            ElseIf e.KeyCode = System.Windows.Forms.Keys.Up Then
                If MozePreviewNavig() Then
                    ' TabIndex must be above 0, and the active control must be one of the
                    ' text-like types, for the arrow keys to move focus.
                    If Me.ActiveControl.TabIndex > 0 And bDaliMozeNavig Then SendKeys.Send("+" & vbTab)
                End If

            ElseIf e.KeyCode = System.Windows.Forms.Keys.Down Then
                If MozePreviewNavig() Then
                    If Me.ActiveControl.TabIndex > 0 And bDaliMozeNavig Then SendKeys.Send(vbTab)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.GetBaseException.ToString + " " + ex.Message)
        End Try
    End Sub


    Private Sub PrasOpst_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        bSpecijalenZnak = SpecijalniIzlezniZnaci.Nisto
        ' A '*' is swallowed when confirm-and-print is off. When DaliZvezdaZaPotvrda returns
        ' False, it is left alone and reaches the field as a typed character.
        If CStr(e.KeyChar) = "*" Then
            If Not bImaPotvPec Then
                e.Handled = True
            ElseIf DaliZvezdaZaPotvrda() Then
                bSpecijalenZnak = SpecijalniIzlezniZnaci.Zvezda
                IzleziOdPole()
                Potvrdi_Akc(True)
                e.Handled = True
            End If
        End If
    End Sub

    Public Enum SpecijalniIzlezniZnaci
        Zvezda
        KosaCrta
        Nisto
    End Enum

    Protected Overridable Function DaliZvezdaZaPotvrda() As Boolean
        Return True
    End Function

    Protected Overridable Function DaliKosaCrtaZaPotvrda() As Boolean
        Return False
    End Function


    Protected Overridable Function TocnaVisina() As Integer
        Return Me.Height
    End Function

    ''' <summary>
    ''' Restores the height from TocnaVisina. The default returns the current height, so nothing
    ''' changes unless a subclass overrides it.
    ''' </summary>
    Protected Overrides Sub SrediNaEnter()
        Me.Height = TocnaVisina()
    End Sub

    ''' <summary>
    ''' Focus goes to the first visible button in the order confirm, confirm-and-print, close.
    ''' </summary>
    Private Sub IzleziOdPole()
        If cmdPotv.Visible Then
            Me.ActiveControl = cmdPotv
        ElseIf cmdPotvPec.Visible Then
            Me.ActiveControl = cmdPotvPec
        ElseIf cmdKraj.Visible Then
            Me.ActiveControl = cmdKraj
        End If
    End Sub

    Public Shared Function DaliDaProdolziSoIzm() As Boolean
        Return Msg.Pras("prodolzi-izm", DaNe.Ne)
    End Function
    Public Shared Function DaliDaProdolziSoIzmMatic() As Boolean
        Return Msg.Pras("prodolzi-izm-matic", DaNe.Ne)
    End Function

#Region "IzberiKontrolaZapamtiPatNavTabControl"
    Protected WithEvents MojTabCel As New TabControl

    ''' <summary>
    ''' When a page is shown, each OpstChkListBox on it is re-checked from its remembered state. The
    ''' search looks at direct children and then recurses through GeneralnoSelectedIndexChanged. An
    ''' empty selection does nothing.
    ''' </summary>
    Private Sub MojTabCel_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MojTabCel.SelectedIndexChanged
        Dim Kojtp As TabPage = MojTabCel.SelectedTab
        If Kojtp Is Nothing Then Exit Sub
        Dim oKontrola As Control
        Dim Tipk As String
        For Each oKontrola In Kojtp.Controls
            Tipk = oKontrola.GetType.Name
            If Tipk = "OpstChkListBox" Then
                Dim MOK As OpstChkListBox = CType(oKontrola, OpstChkListBox)
                MOK.CekirajPoZapameteno()
            Else
                GeneralnoSelectedIndexChanged(oKontrola)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Recurses only into controls whose type name exactly matches one of the listed container
    ''' types. Controls of any other type, including their children, are skipped.
    ''' </summary>
    Private Sub GeneralnoSelectedIndexChanged(ByVal MojContainer As Control)
        Dim Tipk As String
        For Each c As Control In MojContainer.Controls
            Tipk = c.GetType.Name
            If Tipk = "GroupBox" OrElse Tipk = "OpstMaskTabPage" OrElse Tipk = "OpstEdenTabPage" OrElse _
                    Tipk = "TabControl" OrElse Tipk = "Panel" Then
                GeneralnoSelectedIndexChanged(c)
            ElseIf Tipk = "OpstChkListBox" Then
                Dim MOK As OpstChkListBox = CType(c, OpstChkListBox)
                MOK.CekirajPoZapameteno()
            End If
        Next
    End Sub
#End Region

    Protected Overridable Function MozeKopceNavig() As Boolean
        Return True
    End Function

    Protected Overridable Function MozeKopcePregled() As Boolean
        Return True
    End Function

    Protected Overridable Sub SpecVoMaskaDozvoli()

    End Sub

    Protected Overridable Sub DrugoSrabotiPoPec()

    End Sub
    Protected Overridable Sub DrugoSrabotiMirnaSost()

    End Sub

    Private Sub txtMaf_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMaf.Validated
        ' Falls back to the first text control of the form when Load captured no active control.
        If bSpecKontrola Is Nothing Then bSpecKontrola = EkranOpst.NajdiPrvaTextKontrola(Me)
        Me.ActiveControl = bSpecKontrola
        txtMaf.TabStop = False
    End Sub
End Class
