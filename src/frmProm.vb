' Two fixed-size dialogs built in code share login state through the outside values ImeNaUserot,
' Passwordot and the connection cn. KorNajavi collects a user name and password. In first-time
' mode it stores both into ImeNaUserot and Passwordot. In second-pass mode it shows ImeNaUserot
' locked and closes only when the typed password equals Passwordot. PromLozinka changes the
' password through SQL Server's sp_password and, on success, writes the new one into Passwordot,
' so a later second-pass check expects it. Each constructor calls NacrtajEkran, which lays out the
' controls and pulls captions from resource managers.
Option Explicit On 

Imports System.Drawing.Text
Imports System.Data.SqlClient
Imports System
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Resources

Public Class KorNajavi
Private bDefKopce As DaNe = DaNe.Da
    Private bMozeEsc As Boolean = True
    Private bSirinaPole As Integer = 130, bSirinaPoleChk As Integer = 210
    Private bVisinaPole As Integer = 16
    ''' <summary>
    ''' bMaxObidi is the bound PremnoguObidi tests bTekObidi against; with 5, the test passes only
    ''' once the count is 6 or more.
    ''' </summary>
    Private bMaxObidi As Integer = 5, bTekObidi As Integer = 0
    ''' <summary>
    ''' bGotovo is set only by cancelling, and it stops BiloSto_Enter from closing the form again
    ''' while focus moves.
    ''' </summary>
    Private bValidiran As Boolean = False, bGotovo As Boolean = False
    Private bNajavaPoVtorPat As Boolean = False
    ''' <summary>
    ''' Public flag the caller reads after the dialog closes: True after cancel, and set back to
    ''' False when a second-pass password matches.
    ''' </summary>
    Public bKliknatNe As Boolean = False

#Region " Konstruktor "
Public Sub New()
MyBase.New()
NacrtajEkran()
' Esc clicks KopceNE through CancelButton, and KeyPreview lets the form's key handlers see keys
' before the focused control.
Me.CancelButton = KopceNE
Me.KeyPreview = True
End Sub
''' <summary>
''' True selects second-pass mode. The flag must be set before NacrtajEkran, which reads it to
''' prefill and lock the user name.
''' </summary>
Public Sub New(ByVal NajavaPoVtorpa As Boolean)
MyBase.New()
bNajavaPoVtorPat = NajavaPoVtorpa
NacrtajEkran()
Me.CancelButton = KopceNE
Me.KeyPreview = True
End Sub
#End Region
#Region " Vraca Validation "
    Public ReadOnly Property KorValidiran() As Boolean
        Get
            Return bValidiran
        End Get
    End Property
#End Region
#Region " Vraca Konekcija "
    ''' <summary>
    ''' Reads and writes the checked state of chkEksterna directly.
    ''' </summary>
    Public Property EksternaKonekcija() As Boolean
        Get
            Return chkEksterna.Checked
        End Get
        Set(ByVal Value As Boolean)
            Me.chkEksterna.Checked = Value
        End Set
    End Property
#End Region
#Region " Funkcii "
''' <summary>
''' Marks the form validated and returns True without checking any field, so the first-time path
''' closes on the first attempt.
''' </summary>
Private Function ProvValidiran() As Boolean
    bValidiran = True
    Return bValidiran
End Function
Private Function PremnoguObidi() As Boolean
If bTekObidi > bMaxObidi Then Return True
Return False
End Function
Private Sub NacrtajEkran()
' OffY is the top of the button row and ExtraY the client height. NacrtajPrasanja takes them ByRef
' but leaves them unchanged, so the buttons sit at y=88 in a 128-pixel-high client area.
Dim OffY As Integer = 88, ExtraY As Integer = 128
Dim rmLoc As New ResourceManager(GetType(MsgKraj))
Dim resPras As ResourceManager = ResNasi.ResPrasDaj
PictureBox1 = New System.Windows.Forms.PictureBox()
Me.SuspendLayout()
NacrtajPrasanja(resPras, OffY, ExtraY)
KopceDA.Location = New Point(74, OffY)
KopceDA.Size = New Size(80, 24)
KopceDA.TabIndex = 100
KopceDA.Text = resPras.GetString("KopceVORED")
KopceNE.Location = New Point(194, OffY)
KopceNE.Size = New Size(80, 24)
KopceNE.TabIndex = 101
KopceNE.Text = resPras.GetString("KopceIZLEZ")
Me.CausesValidation = False
Me.PictureBox1.Image = CType(rmLoc.GetObject("PictureBox1.Image"), System.Drawing.Bitmap)
Me.PictureBox1.Location = New System.Drawing.Point(8, 24)
Me.PictureBox1.Size = New System.Drawing.Size(56, 56)
Me.PictureBox1.TabStop = False
Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
Me.ClientSize = New System.Drawing.Size(294, ExtraY)
Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
Me.Icon = CType(rmLoc.GetObject("$this.Icon"), System.Drawing.Icon)
Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
Me.Text = resPras.GetString("najava-korisnik")
Me.Controls.AddRange(New System.Windows.Forms.Control() {PictureBox1, KopceDA, KopceNE, lblPoraka1, txtIzbor1, lblPoraka2, txtIzbor2})
' In second-pass mode the stored user name is shown read-only and focus starts on the password
' box.
If bNajavaPoVtorPat Then
    txtIzbor1.Text = ImeNaUserot
    txtIzbor1.ReadOnly = True
    Me.ActiveControl = txtIzbor2
End If
Me.ResumeLayout(False)

End Sub
Private Sub NacrtajPrasanja(ByVal resPras As ResourceManager, ByRef OffY As Integer, ByRef ExtraY As Integer)
' Labels start at x=65, just right of the 56-pixel picture at x=8. Boxes at x=160 with width 130
' end at x=290, inside the 294-pixel client width, and the rows are 30 pixels apart.
Dim fntPrasanja As New Font(LorriBex.fontTekNum, 10)
'Prasanje1
lblPoraka1.Location = New Point(65, 18)
lblPoraka1.Size = New Size(75, 20)
lblPoraka1.Font = fntPrasanja
lblPoraka1.Text = resPras.GetString("korisnik")
txtIzbor1.Location = New Point(160, 18)
txtIzbor1.Size = New Size(bSirinaPole, bVisinaPole)
txtIzbor1.TabIndex = 1
txtIzbor1.Font = fntPrasanja
'Prasanje2
lblPoraka2.Location = New Point(65, 48)
lblPoraka2.Size = New Size(75, 20)
lblPoraka2.Font = fntPrasanja
lblPoraka2.Text = resPras.GetString("lozinka")
txtIzbor2.Location = New Point(160, 48)
txtIzbor2.Size = New Size(bSirinaPole, bVisinaPole)
txtIzbor2.TabIndex = 2
txtIzbor2.Font = fntPrasanja
txtIzbor2.PasswordChar = "*"c
End Sub
Private Sub txtIzbor2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIzbor2.Validated
' A blank password is ignored. Only in first-time mode is the trimmed text stored into Passwordot,
' the value the second-pass check compares against.
If txtIzbor2.Text.Trim() = "" Then Exit Sub
If bNajavaPoVtorPat = False Then Passwordot = txtIzbor2.Text.Trim()
End Sub
Private Sub KopceDA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KopceDA.Click
If bNajavaPoVtorPat Then
    ' Second pass: the untrimmed text must equal Passwordot. On a mismatch nothing happens and the
    ' form stays open.
    If txtIzbor2.Text = Passwordot Then
        Me.bKliknatNe = False
        Me.Close()
    End If
Else
    ' First time: ProvValidiran returns True, so OrElse skips PremnoguObidi and the form closes.
    If ProvValidiran() OrElse PremnoguObidi() Then Me.Close()
End If
End Sub
Private Sub KopceNE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KopceNE.Click
' Cancel clears validation, sets bGotovo so the Enter handler cannot close the form again, and
' sets bKliknatNe for the caller.
bValidiran = False : bGotovo = True : Me.bKliknatNe = True : Me.Close()
End Sub
Private Sub Preview_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
Dim OpstTXB As Boolean = False
Try
    ' Returns early when nothing has focus, so GetType is never called on Nothing.
    If Me.ActiveControl Is Nothing Then Exit Sub
    Select Case Me.ActiveControl.GetType().Name
        Case "TextBox", "OpstTextBox" : OpstTXB = True
    End Select
Catch ex As Exception
    MessageBox.Show(ex.GetBaseException().ToString + " " + ex.Message)
End Try
End Sub
Private Sub txtIzbor1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIzbor1.Validated
' Stores the trimmed user name into the shared ImeNaUserot on every validation, in either mode.
ImeNaUserot = txtIzbor1.Text.Trim()
End Sub
Private Sub KorNajavi_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
' Brings the dialog to the front when it is shown.
Me.Activate()
End Sub
Private Sub BiloSto_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIzbor1.Enter, txtIzbor2.Enter, KopceDA.Enter
' Entering either box or the OK button with a non-blank password repeats KopceDA_Click's logic.
' For example, typing a password and pressing Enter moves focus to KopceDA, which closes the form
' without a click.
If Not bGotovo AndAlso txtIzbor2.Text.Trim() <> "" Then
    If bNajavaPoVtorPat Then
        If txtIzbor2.Text = Passwordot Then
            Me.bKliknatNe = False
            Me.Close()
        End If
    Else
        If ProvValidiran() OrElse PremnoguObidi() Then Me.Close()
    End If
End If
End Sub

#End Region
#Region " Funkcii Keys "
Private Sub txtIzbor1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIzbor1.KeyDown
' Down or Enter moves from the user name to the password.
If e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Enter Then txtIzbor2.Focus()
End Sub
Private Sub txtIzbor2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIzbor2.KeyDown
' From the password, Down or Enter goes to OK and Up goes back to the user name.
If e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Enter Then KopceDA.Focus()
If e.KeyCode = Keys.Up Then txtIzbor1.Focus()
End Sub
#End Region

End Class

Public Class PromLozinka
Private bDefKopce As DaNe = DaNe.Da
Private bMozeEsc As Boolean = True
Private bSirinaPole As Integer = 130
Private bVisinaPole As Integer = 16
Private bMaxObidi As Integer = 5, bTekObidi As Integer = 0
Private bValidiran As Boolean = False

#Region " Konstruktor "
Public Sub New()
MyBase.New()
NacrtajEkran()
Me.CancelButton = KopceNE
Me.KeyPreview = True
End Sub
#End Region
#Region " Vraca Validation "
Public ReadOnly Property KorValidiran() As Boolean
Get
    Return bValidiran
End Get
End Property
#End Region
#Region " Funkcii "
Private Function ProvValidiran() As Boolean
' The minimum applies only when DolzinaPassword is positive, to the trimmed text that is set, so with
' 6 a new password of 5 characters is rejected, spaces around it or not. This check runs before the
' blank check, so an empty new password reports the length message.
If DolzinaPassword > 0 Then
    If txtIzbor2.Text.Trim().Length < DolzinaPassword OrElse txtIzbor3.Text.Trim().Length < DolzinaPassword Then
        Msg.Kazi("dolzinapassword", DolzinaPassword.ToString)
        Return False
    End If
End If
' All three boxes must be non-blank after trimming. Only this branch also clears bValidiran and
' beeps.
If txtIzbor1.Text.Trim() = "" OrElse txtIzbor2.Text.Trim() = "" OrElse txtIzbor3.Text.Trim() = "" Then bValidiran = False : Beep() : Msg.Kazi("morasite") : Return False
' The confirmation is compared untrimmed, so "abc123 " against "abc123" is a mismatch, even though
' the new password is sent trimmed.
If txtIzbor2.Text <> txtIzbor3.Text Then Msg.Kazi("neistipwd") : Return False
Return True
End Function
Private Function PremnoguObidi() As Boolean
If bTekObidi > bMaxObidi Then Return True
Return False
End Function
Private Sub NacrtajEkran()
Dim rmLoc As New ResourceManager(GetType(MsgKraj))
Dim resPras As ResourceManager = ResNasi.ResPrasDaj
Me.SuspendLayout()
KopceDA.Location = New Point(74, 118)
KopceDA.Size = New Size(80, 24)
KopceDA.TabIndex = 100
KopceDA.Text = resPras.GetString("KopceVORED")
KopceNE.Location = New Point(194, 118)
KopceNE.Size = New Size(80, 24)
KopceNE.TabIndex = 101
KopceNE.Text = resPras.GetString("KopceIZLEZ")
NacrtajPrasanja(resPras)
Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
' Rows at y=18, 48 and 78, with buttons at y=118, fit inside the 155-pixel client height; labels
' 150 wide at x=5 end before the boxes at x=160.
Me.ClientSize = New System.Drawing.Size(294, 155)
Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
Me.Icon = CType(rmLoc.GetObject("$this.Icon"), System.Drawing.Icon)
Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
Me.Text = resPras.GetString("promena-lozinka")
Me.Controls.AddRange(New System.Windows.Forms.Control() {KopceDA, KopceNE, lblPoraka1, txtIzbor1, lblPoraka2, txtIzbor2, lblPoraka3, txtIzbor3})
Me.ResumeLayout(False)
End Sub
Private Sub NacrtajPrasanja(ByVal resPras As ResourceManager)
Dim fntPrasanja As New Font(LorriBex.fontTekNum, 10)
'Prasanje1
lblPoraka1.Location = New Point(5, 18)
lblPoraka1.Size = New Size(150, 20)
lblPoraka1.Font = fntPrasanja
' Label captions come from resTek, while the title and buttons use resPras.
lblPoraka1.Text = resTek.GetString("m-stpwd")
txtIzbor1.Location = New Point(160, 18)
txtIzbor1.Size = New Size(bSirinaPole, bVisinaPole)
txtIzbor1.TabIndex = 1
txtIzbor1.Font = fntPrasanja
txtIzbor1.PasswordChar = "*"c
'Prasanje2
lblPoraka2.Location = New Point(5, 48)
lblPoraka2.Size = New Size(150, 20)
lblPoraka2.Font = fntPrasanja
lblPoraka2.Text = resTek.GetString("m-novpwd")
txtIzbor2.Location = New Point(160, 48)
txtIzbor2.Size = New Size(bSirinaPole, bVisinaPole)
txtIzbor2.TabIndex = 2
txtIzbor2.Font = fntPrasanja
txtIzbor2.PasswordChar = "*"c
'Prasanje3
lblPoraka3.Location = New Point(5, 78)
lblPoraka3.Size = New Size(150, 20)
lblPoraka3.Font = fntPrasanja
lblPoraka3.Text = resTek.GetString("m-novpwd-potv")
txtIzbor3.Location = New Point(160, 78)
txtIzbor3.Size = New Size(bSirinaPole, bVisinaPole)
txtIzbor3.TabIndex = 3
txtIzbor3.Font = fntPrasanja
txtIzbor3.PasswordChar = "*"c
End Sub
Private Sub KopceDA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KopceDA.Click
Try
    If ProvValidiran() Then
        ' Calls sp_password on the shared connection cn. With @loginame NULL, the change applies
        ' to that connection's own login; the old password is sent as typed and the new one
        ' trimmed.
        Using pwdCMD As SqlCommand = New SqlCommand
        With pwdCMD
            .Connection = cn
            .CommandType = CommandType.StoredProcedure
            .CommandText = "master.dbo.sp_password"
            .Parameters.Clear()
            .Parameters.Add(New SqlParameter("@old", txtIzbor1.Text))
            .Parameters.Add(New SqlParameter("@new", txtIzbor2.Text.Trim()))
            .Parameters.Add(New SqlParameter("@loginame", System.DBNull.Value))
            .Parameters.Add(New SqlParameter("@Greska", SqlDbType.Int))
            ' The procedure's return value lands in @Greska, where 0 means success and any other
            ' value is reported as failure.
            .Parameters("@Greska").Direction = ParameterDirection.ReturnValue
            .ExecuteNonQuery()
            Dim GrVrednost As Int32 = Convert.ToInt32(.Parameters("@Greska").Value)
            ' Passwordot is updated only on success, so a later second-pass KorNajavi checks
            ' against the new password.
            If GrVrednost = 0 Then Passwordot = txtIzbor2.Text.Trim() : Msg.Kazi("uspesno") Else Msg.Kazi("neuspesno")
        End With
        End Using
    End If
Catch ex As Exception
    ' The raw error text is shown first, then the standard failure message.
    MsgBox(ex.Message)
    Msg.Kazi("neuspesno")
End Try
' The form closes after every press, even when validation failed, so a rejected entry needs the
' dialog opened again.
Me.Close()
End Sub
Private Sub KopceNE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KopceNE.Click
bValidiran = False : Me.Close()
End Sub
Private Sub Preview_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
' Enter is turned into Tab and marked handled, so it steps through the fields instead of reaching
' the focused control.
If e.KeyChar = ChrW(Keys.Enter) Then SendKeys.Send(vbTab) : e.Handled = True
End Sub
Private Sub Preview_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
Dim OpstTXB As Boolean = False
Try
    Select Case Me.ActiveControl.GetType().Name
        Case "TextBox", "OpstTextBox" : OpstTXB = True
    End Select
    If OpstTXB Then
        ' In a text box, Down sends Tab and Up sends Shift+Tab ("+" means Shift in SendKeys),
        ' following TabIndex 1 to 3 and then the buttons.
        If e.KeyCode = Keys.Down Then SendKeys.Send(vbTab)
        If e.KeyCode = Keys.Up Then SendKeys.Send("+" + vbTab)
    End If
Catch ex As Exception
    MessageBox.Show(ex.GetBaseException().ToString + " " + ex.Message)
End Try
End Sub
Private Sub txtIzbor1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIzbor1.Validated
Dim meso As String = txtIzbor1.Text.Trim()
End Sub
Private Sub txtIzbor2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIzbor2.Validated
Dim meso As String = txtIzbor2.Text.Trim()
End Sub
Private Sub txtIzbor3_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIzbor3.Validated
Dim meso As String = txtIzbor3.Text.Trim()
End Sub

#End Region

End Class
