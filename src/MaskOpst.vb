' Base data-entry form that binds one BazaOpstObj and builds a shared bottom row of confirm,
' confirm-and-print, cancel, delete, record navigation, preview and close buttons, with keyboard
' shortcuts for the same actions. Subclasses draw their own fields in NacrtajEkran and plug into
' save, cancel, delete and print through overridable hooks, most of which default to doing nothing
' or returning True. After Load, the object's NovaSostojba event drives the form: each state
' change re-runs DefDozvoli to split key fields from other fields, refreshes the status text, and
' checks the user's rights for AktMoznost. When Ednokraten is set, the form closes after each
' save, cancel or delete attempt.
Option Strict On
Option Explicit On 
Public Class MaskOpst
    Inherits EkranOpst

    ''' <summary>
    ''' Set to False only when the user may view a record but not edit or insert it. Potvrdi_Akc
    ''' then refuses to save, and Load uses it to keep such a form locked.
    ''' </summary>
    Private MozeDaEditira As Boolean = True
    ''' <summary>
    ''' Pixel layout of the bottom button row: offset from the form's bottom edge, left margin, gap
    ''' between buttons, height, normal width and the narrower width of navigation buttons.
    ''' </summary>
    Private KonfPrvCmdOdDolu As Integer = 65
    Private KonfPrvCmdOdLevo As Integer = 16
    Private KonfSledenCmdOdLevo As Integer = 10
    Private KonfCmdVisina As Integer = 35
    Private KonfCmdSirina As Integer = 75
    Private KonfCmdNavigSirina As Integer = 36

    ''' <summary>
    ''' WithEvents is what lets Vidi_NovaSostojba receive NovaSostojba from whatever object the
    ''' constructor was given.
    ''' </summary>
    Private WithEvents MojObj As BazaOpstObj

    ''' <summary>
    ''' True only while Potvrdi_Akc is saving, so state changes raised by the save skip the
    ''' permission checks in Vidi_NovaSostojba.
    ''' </summary>
    Private bVoFazaNaAzuriranje As Boolean = False

    ''' <summary>
    ''' When True, a successful save prints through PecatiTekObjekt even if the plain confirm was
    ''' used.
    ''' </summary>
    Public SepakPecatiDivo As Boolean = False

    ''' <summary>
    ''' Wait message, created once in DrugoInic and shown around saving, printing and deleting.
    ''' </summary>
    Private PorakaCekaj As JaviPor


    ''' <summary>
    ''' All five overloads funnel into DrugoInic; the omitted arguments default to the designer size
    ''' (0, 0), no confirm-and-print button, and a delete button present.
    ''' </summary>
    Public Sub New(ByVal OpstObjekt As BazaOpstObj, ByVal AktMoznost As String)
        MyBase.New(AktMoznost)
        InitializeComponent()
        DrugoInic(OpstObjekt, 0, 0, False, True)
    End Sub

    Public Sub New(ByVal OpstObjekt As BazaOpstObj, ByVal AktMoznost As String, ByVal ImaKopceBrisi As Boolean)
        MyBase.New(AktMoznost)
        InitializeComponent()
        DrugoInic(OpstObjekt, 0, 0, False, ImaKopceBrisi)
    End Sub


    Public Sub New(ByVal OpstObjekt As BazaOpstObj, ByVal SirinaForma As Integer, ByVal VisinaForma As Integer, ByVal AktMoznost As String)
        MyBase.New(AktMoznost)
        InitializeComponent()
        DrugoInic(OpstObjekt, SirinaForma, VisinaForma, False, True)
    End Sub


    Public Sub New(ByVal OpstObjekt As BazaOpstObj, ByVal ImaPotvPec As Boolean, ByVal AktMoznost As String)
        MyBase.New(AktMoznost)
        InitializeComponent()
        DrugoInic(OpstObjekt, 0, 0, ImaPotvPec, True)
    End Sub


    Public Sub New(ByVal OpstObjekt As BazaOpstObj, ByVal SirinaForma As Integer, ByVal VisinaForma As Integer, ByVal ImaPotvPec As Boolean, ByVal AktMoznost As String)
        MyBase.New(AktMoznost)
        InitializeComponent()
        DrugoInic(OpstObjekt, SirinaForma, VisinaForma, ImaPotvPec, True)
    End Sub


    ''' <summary>
    ''' Hooks for subclasses: PecatiTekObjekt runs after a successful save, DrugoLoad near the end
    ''' of Load, NacrtajEkran before the common buttons are drawn, and OdPocetok after a cancel, a
    ''' successful save or a successful delete.
    ''' </summary>
    Protected Overridable Sub PecatiTekObjekt()
    End Sub
    Protected Overridable Sub DrugoLoad()
    End Sub
    Protected Overridable Sub NacrtajEkran()
    End Sub
    Protected Overridable Sub OdPocetok()
    End Sub
    ''' <summary>
    ''' A False result from any of these checks vetoes the action that calls it (delete privilege,
    ''' save, cancel, delete confirmation), and the form's state stays unchanged.
    ''' </summary>
    Protected Overridable Function BrisiProverkaPrivil() As Boolean
        Return True
    End Function

    Protected Overridable Function DrugoProveriAkc() As Boolean
        Return True
    End Function

    Protected Overridable Function DrugoProveriPonisti() As Boolean
        Return True
    End Function

    Protected Overridable Function DrugoProveriPredBrs() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' When True, the form closes itself at the end of Potvrdi_Akc, Ponisti_Akc and CistoBrisi,
    ''' whatever their outcome.
    ''' </summary>
    Public Property Ednokraten() As Boolean
        Get
            Ednokraten = bEdnokraten
        End Get
        Set(ByVal Value As Boolean)
            bEdnokraten = Value
        End Set
    End Property


    Private Sub DrugoInic(ByVal OpstObjekt As BazaOpstObj, ByVal SirinaForma As Integer, ByVal VisinaForma As Integer, ByVal ImaPotvPec As Boolean, ByVal ImaKopceBrisi As Boolean)

        MojObj = OpstObjekt

        ' Zero or less keeps the size from InitializeComponent; a height given is also the one Load sets.
        If VisinaForma > 0 Then
            Me.Height = VisinaForma
            KonfDefVisinaForma = VisinaForma
        End If
        If SirinaForma > 0 Then
            Me.Width = SirinaForma
        End If
        ' Both flags are read in NacrtajZaednicki and DefDozvoli during Load, so they only take
        ' effect when set before the form loads.
        bImaPotvPec = ImaPotvPec
        bImaKopceBrisi = ImaKopceBrisi

        PorakaCekaj = New JaviPor(JaviPor.OpasNivo.Azuriranje, Me, JaviPor.JaviDodOpc.Nisto)

    End Sub

    Private bImaPotvPec As Boolean = False
    Private bImaKopceBrisi As Boolean = False
    Private bEdnokraten As Boolean = False

    ''' <summary>
    ''' Asks before discarding only when CepnatObj is True, with a different question for a record
    ''' loaded from the database than for a new one; both questions default to No. On agreement it
    ''' runs CloseIscisti and disposes the form. The return value tells the Closing handler whether
    ''' to let the close go ahead.
    ''' </summary>
    Private Function ZavrsiForma() As Boolean

        Dim Zavrsi As Boolean = True
        If MojObj.CepnatObj Then
            If MojObj.SostObj = SostDataObj.DefiniranOdBaza Then
                Zavrsi = Msg.Pras("ponisti-izm", DaNe.Ne)
            Else
                Zavrsi = Msg.Pras("ponisti-vns", DaNe.Ne)
            End If
        End If
        StabilenE = False
        If Zavrsi Then
            CloseIscisti()
            ' Dispose runs after CloseIscisti, so an override can still reach the form's controls
            ' while clearing up.
            Me.Dispose()
        End If
        Return Zavrsi
    End Function

    'Nared da gi iscisti glavinite ot tek-maska
    Public Overridable Sub CloseIscisti()
    End Sub
    ''' <summary>
    ''' Every close, whether from the window frame or from Me.Close, passes through ZavrsiForma, and
    ''' a No answer cancels it.
    ''' </summary>
    Private Sub frmArt_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        e.Cancel = Not (ZavrsiForma())
    End Sub


    ''' <summary>
    ''' The order matters: the height and font are fixed before any drawing, subclass fields are
    ''' drawn before the common buttons, and the enable rules are applied last, once DrugoLoad and
    ''' DodeliHandleri have run.
    ''' </summary>
    Private Sub MaskOpst_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Me.SuspendLayout()
        ' The buttons' vertical position is computed from Me.Height in SledenButton and
        ' NavigButton, so the final height must be set before NacrtajZaednicki.
        Me.Height = KonfDefVisinaForma
        Me.Font = New System.Drawing.Font(KonfDefFontForma, CSng(KonfDefTockiFont))

        NacrtajEkran()

        NacrtajZaednicki()

        Me.ResumeLayout(False)

        NajdiLocation()

        ' With KeyPreview on, the form's KeyUp handler sees shortcut keys before the focused field
        ' does.
        KeyPreview = True

        TekAkcija()

        DrugoLoad()

        DodeliHandleri(Me)

        ' Confirm and delete start disabled until the object reports a state through NovaSostojba;
        ' a record DrugoLoad already raised keeps the state it reported (view-only stays so).
        DefDozvoli(If(MozeDaEditira, MojObj.SostObj, SostDataObj.Nedefiniran), MojObj.CepnatObj, cmdPotv, cmdPotvPec, cmdBrisi)
    End Sub


    ''' <summary>
    ''' In the undefined state, key fields can be entered and confirm and delete are off. Once a
    ''' record is defined, the key is enabled and the other fields stay editable only while
    ''' CepnatObj is False. Delete follows only the state, not Cepnat.
    ''' </summary>
    Private Sub DefDozvoli(ByVal SostData As SostDataObj, ByVal Cepnat As Boolean, ByVal cmdPotv As Button, _
                ByVal cmdPotvPec As Button, ByVal cmdBrisi As Button)

        Dim KlucEnabled As Boolean, DrugoEnabled As Boolean
        If SostData = SostDataObj.Nedefiniran Then
            DrugoEnabled = True
            KlucEnabled = False
        Else
            If Not Cepnat Then
                DrugoEnabled = True
            Else
                DrugoEnabled = False
            End If
            KlucEnabled = True
        End If
        'Switch po koja od dozvoli ke gi citas zavisno od semantikata.

        'Gi disablaj/enablaj kopchinjata
        cmdPotv.Enabled = KlucEnabled
        ' Without a confirm-and-print button the control was still added in NacrtajZaednicki, so
        ' it is hidden here.
        If bImaPotvPec Then
            cmdPotvPec.Enabled = KlucEnabled
        Else
            cmdPotvPec.Visible = False
        End If

        If SostData = SostDataObj.Nedefiniran Then
            cmdBrisi.Enabled = False
        Else
            cmdBrisi.Enabled = True
        End If

        GeneralnoDozvoli(Me, DrugoEnabled, KlucEnabled)
        ' Runs after the generic rules, so a subclass can override any control's setting.
        SpecVoMaskaDozvoli()
    End Sub

    ''' <summary>
    ''' Walks the control tree recursively. Key controls (Kluc, or a field whose DelOdKluc is True)
    ''' get the second argument; other fields follow the third. Date and combo fields stay enabled
    ''' when ForsEnabled is set, and text fields are made read-only instead of disabled. Labels,
    ''' buttons and other types are left untouched.
    ''' </summary>
    Private Sub GeneralnoDozvoli(ByVal MojContainer As Control, ByVal KlucEnabled As Boolean, ByVal DrugoEnabled As Boolean)
        For Each MojKontrola As Control In MojContainer.Controls
            Dim MojaLogicka As Boolean
            Dim TekstObj As OpstTextBox
            Select Case MojKontrola.GetType.Name
                ' Containers are matched by exact type name, so a container of any other type is
                ' not descended into.
                Case "GroupBox", "OpstMaskTabPage", "OpstEdenTabPage", "TabControl", "Panel"
                    'Bidejki groupbox go crta kako poseben container go spoja i ovoj del, 
                    'I vo TabControl-ot i panel-ot isto isto
                    GeneralnoDozvoli(MojKontrola, KlucEnabled, DrugoEnabled)
                Case Else

                    ' TypeOf also matches derived types, so the more specific field types are
                    ' tested before OpstTextBox.
                    If TypeOf MojKontrola Is Kluc Then
                        MojaLogicka = True
                    ElseIf TypeOf MojKontrola Is BridanoSifra Then
                        Dim MojBridanoSif As BridanoSifra = CType(MojKontrola, BridanoSifra)
                        MojaLogicka = MojBridanoSif.DelOdKluc
                    ElseIf TypeOf MojKontrola Is DatumTextBox Then
                        Dim MojDatum As DatumTextBox = CType(MojKontrola, DatumTextBox)
                        MojaLogicka = MojDatum.DelOdKluc
                    ElseIf TypeOf MojKontrola Is OpstTextBox Then
                        Dim MojTekst As OpstTextBox = CType(MojKontrola, OpstTextBox)
                        MojaLogicka = MojTekst.DelOdKluc
                    ElseIf TypeOf MojKontrola Is txtGodinaMesec Then
                        Dim MojaGodMesKont As txtGodinaMesec = CType(MojKontrola, txtGodinaMesec)
                        MojaLogicka = MojaGodMesKont.DelOdKluc
                    Else
                        MojaLogicka = False
                    End If

                    If MojaLogicka Then
                        MojKontrola.Enabled = KlucEnabled
                    ElseIf MojKontrola.GetType.Name = "DatumTextBox" Then
                        If DrugoEnabled Then
                            MojKontrola.Enabled = True
                        Else
                            Dim MojDatumTelo As DatumTextBox = CType(MojKontrola, DatumTextBox)
                            If MojDatumTelo.ForsEnabled Then
                                MojKontrola.Enabled = True
                            Else
                                MojKontrola.Enabled = DrugoEnabled
                            End If
                        End If
                    ElseIf MojKontrola.GetType.Name = "OpstCheckBox" Then
                        Dim MojChkBox As OpstCheckBox = CType(MojKontrola, OpstCheckBox)
                        MojChkBox.MojEnabled(DrugoEnabled)
                    Else
                        Select Case MojKontrola.GetType.Name
                            Case "TextBox", "NumTextBox", "BridanoSifra", "StrTextBox", "Kluc", "OpstTextBox", _
                                "BarTextBox", "OpstTextMultBox", "txtGodinaMesec"
                                TekstObj = TryCast(MojKontrola, OpstTextBox)
                                ' Text fields derived from OpstTextBox go through MojReadOnly; any
                                ' other listed type is cast to TextBox and must derive from it.
                                If TekstObj IsNot Nothing Then TekstObj.MojReadOnly(Not DrugoEnabled) Else CType(MojKontrola, TextBox).ReadOnly = Not DrugoEnabled
                            Case "OpstSifComboBox", "OpstBridanoComboBox"
                                If DrugoEnabled Then
                                    MojKontrola.Enabled = True
                                Else
                                    Dim MojCombo As OpstComboBox = CType(MojKontrola, OpstComboBox)
                                    If MojCombo.ForsEnabled Then
                                        MojKontrola.Enabled = True
                                    Else
                                        MojKontrola.Enabled = DrugoEnabled
                                    End If
                                End If
                        End Select
                    End If
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Lays the buttons out left to right. X is 16 + slot*(75+10) + OffNavig. With
    ''' confirm-and-print, delete and navigation all present, this gives confirm at 16, print at
    ''' 101, cancel at 186, delete at 271, the four 36-pixel navigation buttons at 356, 392, 428 and
    ''' 464, preview at 510 and close at 595.
    ''' </summary>
    Private Sub NacrtajZaednicki()

        Me.BackColor = Drawing.Color.FromArgb(214, 214, 231)
        Me.Controls.Add(lblPor)
        lblPor.Text = UCase(" ")
        lblPor.BackColor = Color.FromArgb(189, 189, 214)
        lblPor.AutoSize = True
        lblPor.Dock = System.Windows.Forms.DockStyle.Right
        lblPor.ForeColor = Color.White
        lblPor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblPor.Font = New Font(LorriBex.fontTek, 12, FontStyle.Bold)

        Dim OffNavig As Integer
        ' OffNavig starts at 0 and is passed by value to SledenButton, so only the explicit
        ' additions here and the ByRef updates inside NavigButton shift later buttons.
        SledenButton("cmd-potv", cmdPotv, 0, 101, OffNavig, PatekaExe + "4.ico")

        If bImaPotvPec Then
            SledenButton("cmd-potv-pec", cmdPotvPec, 1, 102, OffNavig, PatekaExe + "printers2.ico")
            OffNavig += KonfCmdSirina + KonfSledenCmdOdLevo
        End If

        SledenButton("cmd-poni", cmdPonisti, 1, 103, OffNavig, PatekaExe + "nov.ico")
        If bImaKopceBrisi Then
            SledenButton("cmd-brisi", cmdBrisi, 2, 104, OffNavig, PatekaExe + "Rec1.ico")
        End If
        ' MozeKopceNavig and MozeKopcePregled are called again when the buttons are added below,
        ' so an override must return the same value on each call.
        If MozeKopceNavig() = True Then
            NavigButton("cmd-prv", cmdPrv, 3, 105, OffNavig, PatekaExe + "prv.gif")
            NavigButton("cmd-nazad", cmdNazad, 3, 106, OffNavig, PatekaExe + "prethoden.gif")
            NavigButton("cmd-napred", cmdNapred, 3, 107, OffNavig, PatekaExe + "nareden.gif")
            NavigButton("cmd-posleden", cmdPosleden, 3, 108, OffNavig, PatekaExe + "posleden.gif")
            OffNavig += KonfSledenCmdOdLevo
        End If

        If MozeKopcePregled() = True Then SledenButton("cmd-preg", cmdPreg, 3, 109, OffNavig, PatekaExe + "90.ico")
        SledenButton("cmd-kraj", cmdKraj, 4, 110, OffNavig, PatekaExe + "2.ico")



        ' cmdPotvPec is always added; when bImaPotvPec is False it was never positioned, and
        ' DefDozvoli hides it.
        Me.Controls.AddRange(New Control() {cmdPotv, cmdPotvPec, cmdPonisti})
        If bImaKopceBrisi Then Me.Controls.Add(cmdBrisi)
        If MozeKopceNavig() Then Me.Controls.AddRange(New Control() {cmdPrv, cmdNazad, cmdNapred, cmdPosleden})
        Me.Controls.Add(cmdKraj)
        If MozeKopcePregled() Then Me.Controls.Add(cmdPreg)

        ' Only the two confirm buttons keep validation, so cancel, preview, close, delete and
        ' navigation can be clicked while the current field holds an invalid value.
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
    ''' Sizes and places a standard button in the given slot, taking its caption from the resource
    ''' key in Kod.
    ''' </summary>
    Private Sub SledenButton(ByVal Kod As String, ByVal cmd As Button, ByVal KojButton As Integer, ByVal MojTabIndex As Integer, ByVal OffNavig As Integer, ByVal KojaSlika As String)
        cmd.Location = New Point(KonfPrvCmdOdLevo + KojButton * (KonfCmdSirina + KonfSledenCmdOdLevo) + OffNavig, Me.Height - KonfPrvCmdOdDolu)
        cmd.Size = New Size(KonfCmdSirina, KonfCmdVisina)
        cmd.Text = resTek.GetString(Kod)
        cmd.TabIndex = MojTabIndex

        cmd.BackColor = Color.FromArgb(189, 189, 214)
        cmd.FlatStyle = FlatStyle.Popup

        ' Image.FromFile throws if the icon file is missing from PatekaExe, which would stop Load.
        cmd.Image = Image.FromFile(KojaSlika)
        cmd.ImageAlign = ContentAlignment.BottomRight
        cmd.TextAlign = ContentAlignment.BottomLeft


        ' Anchoring to the bottom keeps the row at the same distance from the bottom edge when the
        ' form is resized after layout.
        cmd.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left


    End Sub

    ''' <summary>
    ''' Unlike SledenButton, this takes OffNavig ByRef and adds its own 36-pixel width. All four
    ''' navigation buttons share slot 3, so each one lands right after the previous one.
    ''' </summary>
    Private Sub NavigButton(ByVal Kod As String, ByVal cmd As Button, ByVal KojButton As Integer, ByVal MojTabIndex As Integer, ByRef OffNavig As Integer, ByVal KoeSlice As String)
        cmd.Location = New Point(KonfPrvCmdOdLevo + KojButton * (KonfCmdSirina + KonfSledenCmdOdLevo) + OffNavig, Me.Height - KonfPrvCmdOdDolu)
        cmd.Size = New Size(KonfCmdNavigSirina, KonfCmdVisina)
        cmd.Text = resTek.GetString(Kod)
        cmd.TabIndex = MojTabIndex
        cmd.Image = Image.FromFile(KoeSlice)
        cmd.FlatStyle = FlatStyle.Popup

        cmd.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        OffNavig += KonfCmdNavigSirina
    End Sub


    ''' <summary>
    ''' Shows the record state in status panel 1 and in lblPor, with an asterisk marking CepnatObj,
    ''' for example "akc-nov*" in the panel and " *akc-nov" in the label.
    ''' </summary>
    Private Sub TekAkcija()
        Dim Sost As SostDataObj = MojObj.SostObj, Cep As Boolean
        Dim Ast As String
        Cep = MojObj.CepnatObj
        If Cep Then
            Ast = "*"
        Else
            Ast = " "
        End If
        If Sost = SostDataObj.DefiniranOdBaza Then
            oForm.staPrv.Panels(1).Text = resTek.GetString("akc-odbaza") + Ast
            lblPor.Text = " " + Ast & resTek.GetString("akc-odbaza")
        ElseIf Sost = SostDataObj.DefiniranNov Then
            oForm.staPrv.Panels(1).Text = resTek.GetString("akc-nov") + Ast
            lblPor.Text = " " + Ast & resTek.GetString("akc-nov")
        ElseIf Sost = SostDataObj.Nedefiniran Then
            oForm.staPrv.Panels(1).Text = resTek.GetString("akc-nedef") + Ast
            lblPor.Text = " " + Ast & resTek.GetString("akc-nedef")
        End If
    End Sub

    Protected Sub Ponisti_Akc()
        Ponisti_Akc(False)
    End Sub

    ''' <summary>
    ''' Without BezUslovno, only a new record with CepnatObj set asks for confirmation, defaulting
    ''' to No. DrugoProveriPonisti can still veto the cancel afterwards. The status text depends on
    ''' whether the record came from the database.
    ''' </summary>
    Protected Sub Ponisti_Akc(ByVal BezUslovno As Boolean)
        StabilenE = False
        If Not BezUslovno Then
            If MojObj.SostObj = SostDataObj.DefiniranNov AndAlso MojObj.CepnatObj Then
                If Not Msg.Pras("dali-moze-bris", DaNe.Ne) Then
                    Exit Sub
                End If
            End If
        End If
        If DrugoProveriPonisti() = False Then
            Exit Sub
        End If


        If MojObj.SostObj = SostDataObj.DefiniranOdBaza Then
            oForm.staPrv.Panels(0).Text = resTek.GetString("neizmeneto")
        Else
            oForm.staPrv.Panels(0).Text = resTek.GetString("nevneseno")
        End If
        OdPocetok()
        If bEdnokraten Then Me.Close()
    End Sub


    ''' <summary>
    ''' Save path: a view-only guard, the subclass check, the wait message, then Zacuvaj. On success
    ''' it runs the follow-up processing, optional printing and OdPocetok.
    ''' </summary>
    Private Sub Potvrdi_Akc(ByVal DaliPec As Boolean)

        ' A view-only user with a defined record gets a message, and the record is discarded
        ' without the cancel prompt.
        If Not MozeDaEditira AndAlso (MojObj.SostObj = SostDataObj.DefiniranNov OrElse MojObj.SostObj = SostDataObj.DefiniranOdBaza) Then
            Korisnik.JaviNeMoze()
            Ponisti_Akc(True)
            Exit Sub
        End If

        StabilenE = False

        If DrugoProveriAkc() = False Then
            oForm.staPrv.Panels(0).Text += "   - " + resTek.GetString("nevneseno")
            Exit Sub
        End If

        oForm.staPrv.Panels(1).Text = ""
        Dim PrvAkcija As SostDataObj
        Dim PrevGrs As New Greski


        ' Set before Zacuvaj so that state events raised while saving do not re-check rights or
        ' reset the object.
        bVoFazaNaAzuriranje = True
        PorakaCekaj.Javi()
        ' DoEvents lets the wait message paint before the save blocks the UI thread.
        System.Windows.Forms.Application.DoEvents()

        ' The state is captured before Zacuvaj because the save may change SostObj, and the status
        ' text and NaknadniObr need to know whether this was an insert or an update.
        PrvAkcija = MojObj.SostObj
        Try
            If MojObj.Zacuvaj(PrevGrs) = False Then
                ' The error passed in to the save takes precedence; MojObj.PrvaGreska is shown
                ' only when that message is empty.
                If PrevGrs.Poraka <> "" Then
                    MessageBox.Show(PrevGrs.Poraka)
                ElseIf MojObj.PrvaGreska.Poraka <> "" Then
                    MessageBox.Show(MojObj.PrvaGreska.Poraka)
                End If
                If PrvAkcija = SostDataObj.DefiniranOdBaza Then
                    oForm.staPrv.Panels(0).Text = resTek.GetString("neizmeneto")
                Else : oForm.staPrv.Panels(0).Text = resTek.GetString("nevneseno")
                End If
            Else
                If PrvAkcija = SostDataObj.DefiniranOdBaza Then
                    oForm.staPrv.Panels(0).Text = resTek.GetString("izmeneto")
                Else
                    oForm.staPrv.Panels(0).Text = resTek.GetString("vneseno")
                End If
                MojObj.NaknadniObr(PrvAkcija)

                ' Printing and OdPocetok each have their own Try. A print failure therefore still
                ' lets the form reset, and neither failure is reported as a save error.
                If DaliPec OrElse SepakPecatiDivo Then
                    PorakaCekaj.JaviPecatenjeVoTek()
                    Try
                        PecatiTekObjekt()
                    Catch ex As Exception
                        Msg.Por("GrPec")
                    End Try
                End If

                Try
                    OdPocetok()
                Catch ex As Exception
                    Msg.Por("GrOdPoc")
                End Try
            End If
        Catch ex As Exception
            Msg.Por("GrAzur")
        End Try

        ' Placed after the outer Try so the flag and wait message are cleared even when the save
        ' throws.
        bVoFazaNaAzuriranje = False
        PorakaCekaj.Brisi()
        If bEdnokraten Then Me.Close()
    End Sub

    ''' <summary>
    ''' Re-applies the enable rules and status on every state change. For a defined record outside a
    ''' save, it checks edit rights (for a database record) or insert rights (otherwise). A user
    ''' lacking those but allowed to view gets a locked form; a user without view rights gets a
    ''' message and the object is reset through Odnovo.
    ''' </summary>
    Private Sub Vidi_NovaSostojba(ByVal Sostojba As SostDataObj, ByVal Cepnat As Boolean) Handles MojObj.NovaSostojba

        DefDozvoli(Sostojba, Cepnat, cmdPotv, cmdPotvPec, cmdBrisi)
        TekAkcija()

        If Sostojba <> SostDataObj.Nedefiniran Then
            If bVoFazaNaAzuriranje Then
                Exit Sub
            End If
            If Sostojba = SostDataObj.DefiniranOdBaza Then
                ' The flag is reset to True on every defined state before the rights check, so a
                ' previous view-only record does not lock the next one.
                MozeDaEditira = True
                If TekKorisnik.ImaDozvola(Me.AktMoznost, Korisnik.TipOperacija.Izmena) = False Then
                    StabilenE = False

                    If TekKorisnik.ImaDozvola(Me.AktMoznost, Korisnik.TipOperacija.Pregled) = False Then
                        Korisnik.JaviNeMoze()
                        MojObj.Odnovo()
                    Else
                        MozeDaEditira = False
                        ' Locks the form by applying the undefined-state rules, which turns off
                        ' confirm and delete for this record.
                        DefDozvoli(SostDataObj.Nedefiniran, False, cmdPotv, cmdPotvPec, cmdBrisi)
                    End If
                End If
            Else
                MozeDaEditira = True
                If TekKorisnik.ImaDozvola(Me.AktMoznost, Korisnik.TipOperacija.Vnes) = False Then
                    StabilenE = False

                    If TekKorisnik.ImaDozvola(Me.AktMoznost, Korisnik.TipOperacija.Pregled) = False Then
                        Korisnik.JaviNeMoze()
                        MojObj.Odnovo()
                    Else
                        MozeDaEditira = False
                        DefDozvoli(SostDataObj.Nedefiniran, False, cmdPotv, cmdPotvPec, cmdBrisi)
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub cmdPotvPec_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPotvPec.Click
        Potvrdi_Akc(True)
    End Sub


    Private Sub cmdPotv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPotv.Click
        Potvrdi_Akc(False)
    End Sub

    Private Sub cmdPonisti_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPonisti.Click
        Ponisti_Akc()
    End Sub

    Private Sub cmdKraj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdKraj.Click
        ZavrsiForma()
    End Sub

    Private Sub cmdPreg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPreg.Click
        CistPregled()
    End Sub

    ''' <summary>
    ''' Preview needs view rights; it opens the generic viewer for the object's internal name.
    ''' </summary>
    Private Sub CistPregled()
        If TekKorisnik.ImaDozvola(Me.AktMoznost, Korisnik.TipOperacija.Pregled) = False Then
            Korisnik.JaviNeMoze()
        Else
            IzvMatic.PregledMatic("E", MojObj.InternoIme())
        End If
    End Sub

    ''' <summary>
    ''' Delete runs three checks in order: the user's delete right for AktMoznost, the subclass
    ''' privilege check, then the checks in CistoBrisi.
    ''' </summary>
    Private Sub cmdBrisi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBrisi.Click

        StabilenE = False
        If TekKorisnik.ImaDozvola(AktMoznost, Korisnik.TipOperacija.Brisenje) = False Then
            Korisnik.JaviNeMoze()
            Exit Sub
        End If

        If Me.BrisiProverkaPrivil() = False Then
            Korisnik.NemaPriv()
            Exit Sub
        End If

        CistoBrisi()

    End Sub

    ''' <summary>
    ''' A record not yet loaded from the database is only cancelled. Otherwise the user confirms
    ''' (default No), DrugoProveriPredBrs can veto, and Brisi runs behind the delete wait message.
    ''' OdPocetok runs only after a successful delete.
    ''' </summary>
    Private Sub CistoBrisi()
        Dim PrevGres As New Greski

        If MojObj.SostObj <> SostDataObj.DefiniranOdBaza Then
            Ponisti_Akc()
            Exit Sub
        End If
        If Msg.Pras("dali-moze-bris", DaNe.Ne) = False Then
            Exit Sub
        End If

        If Me.DrugoProveriPredBrs() = False Then
            oForm.staPrv.Panels(0).Text += "   - " + resTek.GetString("p-ne") + resTek.GetString("izbrisano")
            Exit Sub
        End If

        PorakaCekaj.JaviBrisenje()
        System.Windows.Forms.Application.DoEvents()

        If MojObj.Brisi(PrevGres) = False Then
            oForm.staPrv.Panels(0).Text = resTek.GetString("p-ne") + resTek.GetString("izbrisano")
        Else
            oForm.staPrv.Panels(0).Text = resTek.GetString("izbrisano")
            OdPocetok()
        End If
        PorakaCekaj.BrisiBrisenje()
        If bEdnokraten Then Me.Close()
    End Sub

    ''' <summary>
    ''' Keyboard shortcuts: F2 cancels, Escape or Alt+E closes, F8 confirms, F3 confirms and prints,
    ''' and Up/Down move between text fields. Whenever DelegirajKeyUp returns True, the key is
    ''' handed to ObrabKeyUp instead.
    ''' </summary>
    Private Sub Preview_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyUp

        Dim DaliDecimal As Boolean = False ' za VK_DECIMAL, da se napravi da del od NumTextBox-or ili nekoja cifra del od Txt..
        Dim DaliKombo As Boolean = False

        Try

            ' DaliDecimal marks text-like fields, where arrow keys move focus; DaliKombo marks
            ' combos, where Escape is left to the combo.
            Select Case Me.ActiveControl.GetType.Name
                Case "TextBox", "NumTextBox", "BridanoSifra", "StrTextBox", "Kluc", "OpstTextBox", "DatumTextBox", _
                    "BarTextBox", "txtGodinaMesec"
                    DaliDecimal = True
                Case "OpstBridanoComboBox", "OpstSifComboBox"
                    DaliKombo = True
            End Select

            If e.KeyCode = Keys.F2 Then
                If DelegirajKeyUp() Then
                    ObrabKeyUp(sender, e)
                    Exit Sub
                Else
                    e.Handled = True
                    Ponisti_Akc()
                End If

            ElseIf e.KeyCode = Keys.Escape OrElse (e.Alt AndAlso e.KeyCode = Keys.E) Then
                If DaliKombo AndAlso e.KeyCode = Keys.Escape Then
                    Exit Sub
                Else
                    If DelegirajKeyUp() Then
                        ObrabKeyUp(sender, e)
                        Exit Sub
                    Else
                        ' While CepnatObj is True, Escape does nothing, so pending edits are never
                        ' dropped by Escape alone.
                        If Not MojObj.CepnatObj Then
                            If EscapeZatvoriForma Then
                                Ponisti_Akc()
                                e.Handled = True
                                Me.Close()
                            End If
                            Exit Sub
                        End If
                    End If
                End If
            ElseIf e.KeyCode = Keys.F8 Then
                If DelegirajKeyUp() Then
                    ObrabKeyUp(sender, e)
                Else
                    ' Moving focus to cmdPotv first makes the field being left finish its
                    ' validation before the save reads the values.
                    IzleziOdPole()
                    Potvrdi_Akc(False)
                    e.Handled = True
                End If
                Exit Sub
            ElseIf e.KeyCode = Keys.F3 Then
                If DelegirajKeyUp() Then
                    ObrabKeyUp(sender, e)
                Else
                    IzleziOdPole()
                    ' Alt+F3 sets IzvPreglOpst.bImaAltPrn only for the duration of the save and
                    ' print, then clears it.
                    If e.Alt Then
                        IzvPreglOpst.bImaAltPrn = True
                    End If
                    Potvrdi_Akc(True)
                    IzvPreglOpst.bImaAltPrn = False
                    e.Handled = True
                End If
                Exit Sub
            ElseIf e.KeyCode = Keys.Up Then
                If Not MozePreviewNavig() Then Exit Sub
                ' Shift+Tab or Tab is simulated only for text-like fields with TabIndex above 0,
                ' and only if MozePreviewNavig allows it.
                If Me.ActiveControl.TabIndex > 0 And DaliDecimal Then
                    SendKeys.Send("+" + Chr(Keys.Tab)) 'ova e + shift
                End If

            ElseIf e.KeyCode = Keys.Down Then
                If Not MozePreviewNavig() Then Exit Sub
                If Me.ActiveControl.TabIndex > 0 And DaliDecimal Then
                    SendKeys.Send(Chr(Keys.Tab))
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.GetBaseException.ToString() + " " + ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Default keeps the current height, so SrediNaEnter changes nothing unless a subclass
    ''' overrides this.
    ''' </summary>
    Protected Overridable Function TocnaVisina() As Integer
        TocnaVisina = Me.Height
    End Function

    Protected Overrides Sub SrediNaEnter()
        Me.Height = TocnaVisina()
    End Sub

    Private Sub IzleziOdPole()
        Me.ActiveControl = cmdPotv
    End Sub

    ''' <summary>
    ''' Shared yes/no prompts for subclasses; both default to No.
    ''' </summary>
    Public Shared Function DaliDaProdolziSoIzm() As Boolean
        DaliDaProdolziSoIzm = Msg.Pras("prodolzi-izm", DaNe.Ne)
    End Function

    Public Shared Function DaliDaProdolziSoIzmMatic() As Boolean
        DaliDaProdolziSoIzmMatic = Msg.Pras("prodolzi-izm-matic", DaNe.Ne)
    End Function

    ' ova: Ostanuva vo upotreba. Taka hendlaj ja promenata na tab!!!
    Private Sub MojTabCel_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MojTabCel.SelectedIndexChanged

        Dim KonT As Control
        Dim MojaKom As OpstChkListBox
        Dim MojTab As TabPage
        Dim TekTabName As String
        ' On a tab change, check-list boxes on the new page restore their remembered checks,
        ' whether they sit directly on the page or inside nested containers.
        MojTab = MojTabCel.SelectedTab
        If MojTab Is Nothing Then Exit Sub
        For Each KonT In MojTab.Controls
            TekTabName = KonT.GetType.Name
            If TekTabName = "OpstChkListBox" Then
                MojaKom = CType(KonT, OpstChkListBox)
                MojaKom.CekirajPoZapameteno()
            Else
                GeneralnoSelectedIndexChanged(KonT)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Recurses through containers matched by exact type name, as GeneralnoDozvoli does.
    ''' </summary>
    Private Sub GeneralnoSelectedIndexChanged(ByVal MojContainer As Control)
        For Each MojKontrola As Control In MojContainer.Controls
            Select Case MojKontrola.GetType.Name
                Case "GroupBox", "OpstMaskTabPage", "OpstEdenTabPage", "TabControl", "Panel"
                    GeneralnoSelectedIndexChanged(MojKontrola)
                Case "OpstChkListBox"
                    Dim MojaKom As OpstChkListBox = CType(MojKontrola, OpstChkListBox)
                    MojaKom.CekirajPoZapameteno()
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Overridable switches that decide whether navigation and preview buttons are created at all.
    ''' </summary>
    Protected Overridable Function MozeKopceNavig() As Boolean
        MozeKopceNavig = True
    End Function

    Protected Overridable Function MozeKopcePregled() As Boolean
        MozeKopcePregled = True
    End Function

    Protected Overridable Sub SpecVoMaskaDozvoli()
    End Sub

    ''' <summary>
    ''' Lets other code trigger the same save as the confirm button, without printing.
    ''' </summary>
    Public Sub PotvrdiBezClick()
        Potvrdi_Akc(False)
    End Sub

    ''' <summary>
    ''' Counts Monday-to-Friday days from StartDate up to but not including EndDate, stepping one
    ''' day at a time. For example, Friday to the following Monday gives 1, and any StartDate not
    ''' earlier than EndDate gives 0.
    ''' </summary>
    Public Function RabotniDenovi(ByVal StartDate As Date, ByVal EndDate As Date) As Integer
        RabotniDenovi = 0
        ' The comparison includes time of day, so Monday 00:00 to Monday 12:00 still counts that
        ' Monday.
        Do While StartDate < EndDate
            Select Case Weekday(StartDate)
                Case vbSunday, vbSaturday
                Case vbMonday, vbTuesday, vbWednesday, vbThursday, vbFriday
                    RabotniDenovi += 1
            End Select
            StartDate = DateAdd(DateInterval.Day, 1, StartDate)
        Loop
    End Function

End Class
