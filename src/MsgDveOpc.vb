' Shows a small dialog with two numbered options and a box where the user types 1 or 2, and
' returns that number through Izbrano. The constructor fills the captions, then NacrtajEkran sizes
' the form and NacrtajPrasanja places each control before all of them are added at once. A trimmed
' entry of 1 or 2 is stored and closes the form. This happens either when focus leaves the box,
' for example after Enter is turned into Tab, or when the button is clicked.
Option Strict Off
Option Explicit On 
Public Class MsgDveOpc
	Inherits System.Windows.Forms.Form

	Public Sub New(ByVal Naslov As String, ByVal GoreTekst1 As String, ByVal GoreTekst2 As String, ByVal Poraka1 As String, ByVal OpisPoraka1 As String, ByVal Poraka2 As String, ByVal OpisPoraka2 As String, ByVal Izbor As String, ByVal DefIzbor As String, ByVal TekstKopce As String)
		MyBase.New()
        ' Option lines get "1. " and "2. " prefixes so they match the digits the user must type.
        Me.lblOpis1.Text = GoreTekst1
        Me.lblOpis2.Text = GoreTekst2
        Me.lblPoraka1.Text = "1. " + Poraka1
        Me.lblPoraka2.Text = "2. " + Poraka2
        Me.lblOpisPoraka1.Text = OpisPoraka1
        Me.lblOpisPoraka2.Text = OpisPoraka2
        Me.lblIzbor.Text = Izbor
        Me.txtIzbor.Text = DefIzbor
        Me.KopceDA.Text = TekstKopce

        Me.Text = Naslov
        ' Layout runs after the texts are set, so the AutoSize labels size themselves to their
        ' final captions.
        Me.NacrtajEkran()

        ' Lets the form see key presses before the focused control, which Preview_KeyPress needs
        ' to catch Enter.
        KeyPreview = True

	End Sub

    Dim bDefKopce As DaNe = DaNe.Da

    Dim bMozeEsc As Boolean = True
    ''' <summary>
    ''' Width and height in pixels of the entry box, applied in NacrtajPrasanja.
    ''' </summary>
    Dim bSirinaPole As Int32 = 30
    Dim bVisinaPole As Int32 = 16

    ''' <summary>
    ''' Stays 0 unless a valid choice is accepted, so a caller that reads Izbrano after the form was
    ''' closed another way gets 0.
    ''' </summary>
    Dim bIzbor As Int32 = 0

    Public ReadOnly Property Izbrano() As Int32
        Get
            Return bIzbor
        End Get
    End Property

    Private Sub NacrtajEkran()

        ' Layout is suspended while the form and controls are positioned and resumed once the
        ' controls are added.
        Me.SuspendLayout()

        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(294, 228)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent

        Me.KopceDA.Location = New System.Drawing.Point(74, 188)
        Me.KopceDA.Size = New System.Drawing.Size(80, 24)
        ' A tab index above the entry box's 2 puts the button after the box in tab order.
        Me.KopceDA.TabIndex = 100

        Call NacrtajPrasanja()

        Me.Controls.AddRange(New System.Windows.Forms.Control() {KopceDA, lblOpis1, lblOpis2, lblPoraka1, lblOpisPoraka1, lblPoraka2, lblOpisPoraka2, lblIzbor, txtIzbor})

        Me.ResumeLayout(False)

	End Sub

    Private Sub NacrtajPrasanja()

        ' The heading, options, prompt and entry box use the fontTekNum face; only the second
        ' heading uses fontTek.
        Dim f As New System.Drawing.Font(LorriBex.fontTekNum, 10)
        Dim f2 As New System.Drawing.Font(LorriBex.fontTek, 10)
        Me.lblOpis1.Location = New System.Drawing.Point(25, 18)
        Me.lblOpis1.AutoSize = True
        Me.lblOpis1.Font = f

        Me.lblOpis2.Location = New System.Drawing.Point(25, 42)
        Me.lblOpis2.AutoSize = True
        Me.lblOpis2.Font = f2


        ' Option rows are 24 pixels apart (78, then 102), with descriptions in a column at x 170.
        Me.lblPoraka1.Location = New System.Drawing.Point(25, 78)
        Me.lblPoraka1.Size = New System.Drawing.Size(130, 16)
        Me.lblPoraka1.Font = f
        Me.lblOpisPoraka1.Location = New System.Drawing.Point(170, 78)
        Me.lblOpisPoraka1.Size = New System.Drawing.Size(45, 16)
        Me.lblOpisPoraka1.Font = f

        Me.lblPoraka2.Location = New System.Drawing.Point(25, 102)
        Me.lblPoraka2.Size = New System.Drawing.Size(130, 16)
        Me.lblPoraka2.Font = f
        Me.lblOpisPoraka2.Location = New System.Drawing.Point(170, 102)
        Me.lblOpisPoraka2.Size = New System.Drawing.Size(45, 16)
        Me.lblOpisPoraka2.Font = f

        Me.lblIzbor.Location = New System.Drawing.Point(25, 130)
        Me.lblIzbor.Size = New System.Drawing.Size(130, 16)
        Me.lblIzbor.Font = f


        Me.txtIzbor.Location = New System.Drawing.Point(172, 130)
        Me.txtIzbor.Size = New System.Drawing.Size(bSirinaPole, bVisinaPole)
        Me.txtIzbor.TabIndex = 2
        Me.txtIzbor.Font = f

    End Sub

    Private Function ProvValidiran() As Boolean
        ' Compares trimmed text, so " 2 " is accepted but "02", "2." and an empty box are not.
        If Me.txtIzbor.Text.Trim = "1" OrElse Me.txtIzbor.Text.Trim = "2" Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub txtIzbor_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIzbor.Validated
        ' Validated fires when focus leaves the box; an invalid entry leaves the form open without
        ' any signal.
        If ProvValidiran() Then
            bIzbor = Convert.ToInt32(Me.txtIzbor.Text.Trim)
            Me.Close()
        End If
    End Sub

    Private Sub KopceDA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KopceDA.Click
        If ProvValidiran() Then
            bIzbor = Convert.ToInt32(Me.txtIzbor.Text.Trim)
            Me.Close()
            Exit Sub
        End If
        ' On an invalid entry, beeps and puts focus back in the box so the user can retype.
        Beep()
        Me.ActiveControl = txtIzbor
    End Sub

    Private Sub Preview_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            ' Sending Tab moves focus out of the entry box, which raises its Validated handler;
            ' marking the key handled keeps Enter from reaching the control.
            System.Windows.Forms.SendKeys.Send(vbTab)
            e.Handled = True
        End If
    End Sub

End Class
