''' <summary>
''' Provides a tab page that works on one BazaOpstObj through a bottom row of command buttons
''' (confirm, optional confirm-and-print, delete) and a status label docked at the right. The
''' constructor lays out the controls, stores settings through DrugoInic and fills the label through
''' TekAkcija. After that, each NovaSostojba event from the object runs DefDozvoli and TekAkcija
''' again, so the enabled fields and the label follow the object's state and changed flag. Confirm
''' raises BaraNov with the page's subtype unless DrugoProveriAkc returns False. Delete raises
''' IzbrisanTab, and derived pages can override the empty hooks.
''' </summary>
Public Class OpstMaskTabPage
    Inherits OpstTabPage

  Public Event BaraNov(ByVal KojPodTip As String)
  Public Event IzbrisanTab(ByVal KojTab As OpstTabPage)

    ''' <summary>
    ''' Layout constants in pixels. Buttons sit KonfPrvCmdOdDolu above the bottom edge, start
    ''' KonfPrvCmdOdLevo from the left, and are spaced by their width plus KonfSledenCmdOdLevo.
    ''' </summary>
    Dim KonfPrvCmdOdDolu As Integer = 40
    Dim KonfPrvCmdOdLevo As Integer = 16
    Dim KonfSledenCmdOdLevo As Integer = 10

    Dim KonfCmdVisina As Integer = 35
    Dim KonfCmdSirina As Integer = 75
    Dim KonfCmdNavigSirina As Integer = 36

    Private WithEvents MojObj As BazaOpstObj

    Protected WithEvents cmdPotv As New Button
    Private WithEvents cmdPotvPec As New Button
    Protected WithEvents cmdNapred As New Button
    Protected WithEvents cmdNazad As New Button
    Protected WithEvents cmdPrv As New Button
    Protected WithEvents cmdPosleden As New Button
    Private WithEvents cmdBrisi As New Button
    Private WithEvents cmdPreg As New Button
    Dim lblPor As New Label

  ''' <summary>
  ''' Whether the confirm-and-print button is shown and enabled; NacrtajZaednicki and DefDozvoli
  ''' both read it.
  ''' </summary>
  Dim bImaPotvPec As Boolean = False

  Private bVoForma As Form

  Public Sub New(ByVal OpstObjekt As BazaOpstObj, _
                 ByVal AktMoznost As String, _
                 ByVal VoForma As Form, _
                 ByVal PodTip As String)

    MyBase.New(PodTip)

    MojObj = OpstObjekt

    ' Layout runs before DrugoInic sets bImaPotvPec, so the flag is still False during this call.
    ' As a result the print button is not positioned, and DefDozvoli hides it.
    NacrtajEkran()

    ' Zero width and height leave the page size unchanged.
    DrugoInic(OpstObjekt, 0, 0, False, VoForma)

    TekAkcija()

  End Sub

  Private Sub NacrtajEkran()

    NacrtajZaednicki()

    DefDozvoli(SostDataObj.Nedefiniran, False, cmdPotv, cmdPotvPec, cmdBrisi)

  End Sub

  Protected Overridable Sub PecatiTekObjekt()

  End Sub

  Protected Overridable Sub OdPocetok()

  End Sub

  Public Overridable Sub AktivirajPrvoPole()

  End Sub

  ''' <summary>
  ''' Returning False makes Potvrdi_Akc stop before BaraNov is raised.
  ''' </summary>
  Protected Overridable Function DrugoProveriAkc() As Boolean

    Return True

  End Function

  Private Sub DrugoInic(ByVal OpstObjekt As BazaOpstObj, _
                        ByVal SirinaForma As Integer, _
                        ByVal VisinaForma As Integer, _
                        ByVal ImaPotvPec As Boolean, _
                        ByVal VoForma As Form)

    If VisinaForma > 0 Then
      Me.Height = VisinaForma
    End If
    If SirinaForma > 0 Then
      Me.Width = SirinaForma
    End If

    bImaPotvPec = ImaPotvPec
    bVoForma = VoForma

    SrediPor()

  End Sub

  ''' <summary>
  ''' When CepnatObj is set, the result comes from Msg.Pras with DaNe.Ne as the default. The key is
  ''' "ponisti-izm" for state DefiniranOdBaza and "ponisti-vns" otherwise. When CepnatObj is not
  ''' set, the result is True. The page is disposed only when the result is True.
  ''' </summary>
  Private Function ZavrsiForma() As Boolean

    Dim Dali As Boolean = True

    If MojObj.CepnatObj Then

      If MojObj.SostObj = SostDataObj.DefiniranOdBaza Then
        Dali = Msg.Pras("ponisti-izm", DaNe.Ne)
      Else
        Dali = Msg.Pras("ponisti-vns", DaNe.Ne)
      End If
    End If

    If Dali Then
     Me.Dispose()
    End If

    Return Dali

  End Function

  Private Sub frmArt_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
    ' A False result from ZavrsiForma cancels the close, so the page stays open.
    e.Cancel = Not ZavrsiForma()
  End Sub

  ''' <summary>
  ''' Nedefiniran enables key fields and disables the rest. A defined, unchanged object enables
  ''' both. A defined, changed object locks the key fields and leaves the rest enabled. Confirm
  ''' buttons follow the rest, and delete is enabled in every case.
  ''' </summary>
  Private Sub DefDozvoli(ByVal SostData As SostDataObj, _
                         ByVal Cepnat As Boolean, _
                         ByVal cmdPotv As Button, _
                         ByVal cmdPotvPec As Button, _
                         ByVal cmdBrisi As Button)

    Dim DaliKluc As Boolean
    Dim DaliOstanato As Boolean

    If SostData = SostDataObj.Nedefiniran Then
      DaliKluc = True
      DaliOstanato = False
    Else
      If Not Cepnat Then
        DaliKluc = True
      Else
        DaliKluc = False
      End If
      DaliOstanato = True
    End If

    cmdPotv.Enabled = DaliOstanato
    If bImaPotvPec Then
      cmdPotvPec.Enabled = DaliOstanato
    Else
      cmdPotvPec.Visible = False
    End If
    cmdBrisi.Enabled = True

    GeneralnoDozvoli(Me, DaliKluc, DaliOstanato)

  End Sub

  ''' <summary>
  ''' Walks the control tree recursively. Containers are matched by exact runtime type name, so a
  ''' class derived from GroupBox or TabControl under another name is treated as a leaf and not
  ''' descended into.
  ''' </summary>
  Private Sub GeneralnoDozvoli(ByVal MojContainer As System.Windows.Forms.Control, _
                               ByVal KlucEnabled As Boolean, _
                               ByVal DrugoEnabled As Boolean)

    Dim TekKontrol As System.Windows.Forms.Control
    Dim DaliKluc As Boolean
    Dim TekTextBox As OpstTextBox

    For Each TekKontrol In MojContainer.Controls

      Select Case TekKontrol.GetType().Name

        Case "GroupBox", "OpstTabPage", "TabControl"
          GeneralnoDozvoli(TekKontrol, KlucEnabled, DrugoEnabled)

        Case Else

          ' The first matching test wins. A Kluc is a key field, the three text box types report
          ' their own DelOdKluc flag, and any other control is not a key field.
          If TypeOf TekKontrol Is Kluc Then
            DaliKluc = True
          ElseIf TypeOf TekKontrol Is BridanoSifra Then
            DaliKluc = CType(TekKontrol, BridanoSifra).DelOdKluc
          ElseIf TypeOf TekKontrol Is DatumTextBox Then
            DaliKluc = CType(TekKontrol, DatumTextBox).DelOdKluc
          ElseIf TypeOf TekKontrol Is OpstTextBox Then
            DaliKluc = CType(TekKontrol, OpstTextBox).DelOdKluc
          Else
            DaliKluc = False
          End If

          ' Key fields switch Enabled. A non-key DatumTextBox switches Enabled, while the listed
          ' text box types switch MojReadOnly (ReadOnly for a plain TextBox) instead. Any other control, such as a combo box or
          ' button, is left as it is.
          If DaliKluc Then
            TekKontrol.Enabled = KlucEnabled
          Else
            Select Case TekKontrol.GetType().Name

              Case "DatumTextBox"
                TekKontrol.Enabled = DrugoEnabled

              Case "TextBox", "NumTextBox", "BridanoSifra", "StrTextBox", "Kluc", "OpstTextBox"
                ' Types derived from OpstTextBox switch through MojReadOnly; a plain TextBox uses
                ' its ReadOnly property.
                TekTextBox = TryCast(TekKontrol, OpstTextBox)

                If TekTextBox IsNot Nothing Then
                  TekTextBox.MojReadOnly(Not DrugoEnabled)
                ElseIf TypeOf TekKontrol Is TextBox Then
                  CType(TekKontrol, TextBox).ReadOnly = Not DrugoEnabled
                End If

            End Select

          End If
      End Select

    Next

  End Sub

  Private Sub NacrtajZaednicki()

    BackColor = Drawing.Color.FromArgb(214, 214, 231)

    Me.Controls.Add(lblPor)

    lblPor.Text = UCase(" ")
    lblPor.BackColor = Drawing.Color.FromArgb(189, 189, 214)
    lblPor.AutoSize = True
    lblPor.Dock = DockStyle.Right
    lblPor.ForeColor = Color.White
    lblPor.BorderStyle = BorderStyle.FixedSingle
    lblPor.Font = New Font(LorriBex.fontTek, 12, FontStyle.Bold)

    Dim Navig As Integer

    ' Buttons are placed at X = 16 + index × 85 + Navig and Y = Height − 40. That puts confirm at
    ' 16, print at 101, and delete at 186, or at 271 once Navig has been raised by 85 for a shown
    ' print button.
    SledenButton("cmd-otvorinov", cmdPotv, 0, 101, Navig, PatekaExe & "4.ico")

    If bImaPotvPec Then
      SledenButton("cmd-potv-pec", cmdPotvPec, 1, 102, Navig, PatekaExe & "printers2.ico")
      Navig = Navig + (KonfCmdSirina + KonfSledenCmdOdLevo)
    End If

    SledenButton("cmd-brisi", cmdBrisi, 2, 104, Navig, PatekaExe & "Rec1.ico")

    Me.Controls.AddRange(New Control() {cmdPotv, cmdPotvPec, cmdBrisi})

    ' With CausesValidation off, these buttons can be clicked without first validating the field
    ' that has focus.
    cmdPreg.CausesValidation = False
    cmdBrisi.CausesValidation = False
    cmdPrv.CausesValidation = False
    cmdNazad.CausesValidation = False
    cmdNapred.CausesValidation = False
    cmdPosleden.CausesValidation = False

  End Sub

  Private Sub SledenButton(ByVal Kod As String, ByVal cmd As Button, _
                          ByVal KojButton As Integer, ByVal MojTabIndex As Integer, _
                          ByVal OffNavig As Integer, ByVal KojaSlika As String)

    Dim MojaPozX As Integer = KonfPrvCmdOdLevo + KojButton * (KonfCmdSirina + _
                                                                  KonfSledenCmdOdLevo) + OffNavig

    Dim MojaPozY As Integer = MyBase.Height - KonfPrvCmdOdDolu
    cmd.Location = New Point(MojaPozX, MojaPozY)
    cmd.Size = New Size(KonfCmdSirina, KonfCmdVisina)
    cmd.Text = resTek.GetString(Kod)
    cmd.TabIndex = MojTabIndex
    cmd.BackColor = Drawing.Color.FromArgb(189, 189, 214)
    cmd.FlatStyle = FlatStyle.Popup
    ' Image.FromFile throws if the icon file under PatekaExe cannot be loaded, which makes page
    ' construction fail.
    cmd.Image = Drawing.Image.FromFile(KojaSlika)
    cmd.ImageAlign = ContentAlignment.BottomRight
    cmd.TextAlign = ContentAlignment.BottomLeft
    ' Left and bottom anchoring keeps the button row at the bottom when the page is resized.
    cmd.Anchor = AnchorStyles.Left Or AnchorStyles.Bottom

  End Sub

  Private Sub TekAkcija()

    Dim Sost As SostDataObj
    Dim Cepnat As Boolean
    Dim Stavaj As String

    Sost = MojObj.SostObj
    Cepnat = MojObj.CepnatObj

    ' An asterisk in front of the state text marks an object whose CepnatObj is set.
    If Cepnat Then
      Stavaj = "*"
    Else
      Stavaj = " "
    End If

    If Sost = SostDataObj.DefiniranOdBaza Then
      lblPor.Text = " " & Stavaj & resTek.GetString("akc-odbaza")
    ElseIf Sost = SostDataObj.DefiniranNov Then
      lblPor.Text = " " & Stavaj & resTek.GetString("akc-nov")
    ElseIf Sost = SostDataObj.Nedefiniran Then
      lblPor.Text = " " & Stavaj & resTek.GetString("akc-nedef")
    End If

  End Sub

  ''' <summary>
  ''' Shows a status message chosen by whether the object is DefiniranOdBaza, then leaves the reset
  ''' to the OdPocetok hook.
  ''' </summary>
  Protected Sub Ponisti_Akc()

    If MojObj.SostObj = SostDataObj.DefiniranOdBaza Then
      oForm.staPrv.Panels(0).Text = resTek.GetString("neizmeneto")
    Else
      oForm.staPrv.Panels(0).Text = resTek.GetString("nevneseno")
    End If

    OdPocetok()
  End Sub

  Private Sub Potvrdi_Akc(ByVal DaliPec As Boolean)

    Dim Greska As New Greski

    If Not DrugoProveriAkc() Then Exit Sub

    ' Clears the second status panel before raising BaraNov with this page's subtype.
    oForm.staPrv.Panels(1).Text = ""
    RaiseEvent BaraNov(PodTip)

  End Sub

  Private Sub Vidi_NovaSostojba(ByVal Sostojba As SostDataObj, ByVal Cepnat As Boolean) _
  Handles MojObj.NovaSostojba

    ' Reapplies the enable rules and the label text whenever the object reports a new state.
    DefDozvoli(Sostojba, Cepnat, cmdPotv, cmdPotvPec, cmdBrisi)

    TekAkcija()
  End Sub

  Private Sub cmdPotvPec_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
  Handles cmdPotvPec.Click
    Potvrdi_Akc(True)
  End Sub

  Private Sub cmdPotv_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
  Handles cmdPotv.Click
    Potvrdi_Akc(False)
  End Sub

  Private Sub cmdPreg_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
  Handles cmdPreg.Click

    If MojObj.InternoIme() = "KatArt" Then

    End If

  End Sub

  Private Sub cmdBrisi_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
  Handles cmdBrisi.Click

    Dim Greska As New Greski

    oForm.staPrv.Panels(0).Text = resTek.GetString("izbrisano")

    ' An object in state DefiniranOdBaza is only flagged as Izbrisan, while any other is reset
    ' through OdPocetok. Both paths then raise IzbrisanTab with this page.
    If MojObj.SostObj = SostDataObj.DefiniranOdBaza Then
      MojObj.Izbrisan = True
    Else
      OdPocetok()
    End If

    RaiseEvent IzbrisanTab(Me)

  End Sub

  Protected Overridable Function TocnaVisina() As Integer

    Return MyBase.Height

  End Function

  Private Sub IzleziOdPole()
    ' Moves focus on the hosting form to the confirm button.
    bVoForma.ActiveControl = cmdPotv
  End Sub

  Private Sub SrediPor()
    Me.Controls.Add(lblPor)
    lblPor.Text = UCase(" ")
    lblPor.BackColor = Drawing.Color.FromArgb(189, 189, 214)
    lblPor.AutoSize = True
    lblPor.Dock = DockStyle.Right
    lblPor.ForeColor = Color.White
    lblPor.BorderStyle = BorderStyle.FixedSingle
    lblPor.Font = New Font(LorriBex.fontTek, 12, FontStyle.Bold)

  End Sub

  Public Sub CmdStaviNovTabIndex(ByVal PocIndex As Integer)

    ' Gives the three buttons consecutive tab indices starting at PocIndex, replacing the 101, 102
    ' and 104 set during layout.
    cmdPotv.TabIndex = PocIndex
    cmdPotvPec.TabIndex = PocIndex + 1
    cmdBrisi.TabIndex = PocIndex + 2

  End Sub

End Class
