' Shows a small fixed dialog with two numeric fields, prefilled from TekParam.DefTimeOut and
' TekParam.DefTimeOutIzv, and writes both back when confirmed if each is at least 10. The
' constructor builds the layout first, then wires Esc to the closing button and turns on key
' preview so the form-level handlers see keys before the focused control. Enter and the Up/Down
' arrows are turned into Tab and Shift+Tab presses to move focus between fields.
Imports System.Windows.Forms

Public Class PromTekOpcii
    Private bDefKopce As DaNe = DaNe.Da

    Private bMozeEsc As Boolean = True
    Private bSirinaPole As Integer = 60
    Private bVisinaPole As Integer = 16

    Public Sub New()
        MyBase.New()
        NacrtajEkran()
        ' Esc raises KopceNE's Click, which closes the form without saving.
        Me.CancelButton = KopceNE
        ' Without this, the form's KeyPress and KeyUp handlers below would not get keys typed into
        ' the text boxes.
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' Both fields must parse to 10 or more. For example, "9" in either field beeps and returns
    ''' False.
    ''' </summary>
    Private Function ProvValidiran() As Boolean
        If Konv.TxtVoInt(txtTimeOut.Text.Trim) < 10 _
            OrElse _
            Konv.TxtVoInt(txtTimeOutIzv.Text.Trim) < 10 Then
            Beep()
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub NacrtajEkran()
        Dim resPras As ResN = ResNasi.ResPrasDaj
        Me.SuspendLayout()

        Me.KopceDA.Location = New System.Drawing.Point(74, 118)
        Me.KopceDA.Size = New System.Drawing.Size(80, 24)
        ' Tab indexes 100 and 101 put the buttons after the fields (1 and 4) in tab order.
        Me.KopceDA.TabIndex = 100
        Me.KopceDA.Text = resPras.GetStrRob("KopceVORED")

        Me.KopceNE.Location = New System.Drawing.Point(194, 118)
        Me.KopceNE.Size = New System.Drawing.Size(80, 24)
        Me.KopceNE.TabIndex = 101
        Me.KopceNE.Text = resPras.GetStrRob("KopceIZLEZ")

        NacrtajPrasanja(resPras)

        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(294, 155)
        Me.FormBorderStyle = FormBorderStyle.FixedToolWindow
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Text = resPras.GetStrRob("promena-lozinka")
        Me.Controls.AddRange(New Control() {KopceDA, KopceNE, _
               lblTimeOut, txtTimeOut, lblTimeOutIzv, txtTimeOutIzv})
        Me.ResumeLayout(False)
    End Sub

    Private Sub NacrtajPrasanja(ByVal resPras As ResN)
        ' One font instance is shared by all four field controls.
        Dim fontTekNum As New Font(LorriBex.fontTekNum, 10)

        lblTimeOut.Location = New Point(5, 18)
        lblTimeOut.Size = New Size(190, 32)
        lblTimeOut.Font = fontTekNum
        lblTimeOut.Text = resPras.GetStrRob("serv-timeout")
        txtTimeOut.Location = New Point(200, 18)
        txtTimeOut.Size = New System.Drawing.Size(bSirinaPole, bVisinaPole)
        txtTimeOut.TabIndex = 1
        txtTimeOut.Font = fontTekNum
        txtTimeOut.Text = TekParam.DefTimeOut.ToString

        lblTimeOutIzv.Location = New Point(5, 53)
        lblTimeOutIzv.Size = New Size(190, 32)
        lblTimeOutIzv.Font = fontTekNum
        lblTimeOutIzv.Text = resPras.GetStrRob("serv-timeout-izv")
        txtTimeOutIzv.Location = New Point(200, 53)
        txtTimeOutIzv.Size = New System.Drawing.Size(bSirinaPole, bVisinaPole)
        txtTimeOutIzv.TabIndex = 4
        txtTimeOutIzv.Font = fontTekNum
        txtTimeOutIzv.Text = TekParam.DefTimeOutIzv.ToString
    End Sub

    Private Sub KopceDA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KopceDA.Click
        Try
            ' On failed validation the handler returns before Close, so the dialog stays open for
            ' correction.
            If ProvValidiran() Then
                TekParam.DefTimeOut = Konv.TxtVoInt(txtTimeOut.Text.Trim)
                TekParam.DefTimeOutIzv = Konv.TxtVoInt(txtTimeOutIzv.Text.Trim)
            Else
                Return
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Msg.Kazi("neuspesno")
        End Try
        Me.Close()
    End Sub

    Private Sub KopceNE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KopceNE.Click
        Me.Close()
    End Sub

    Private Sub Preview_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' The Enter keystroke becomes a Tab, and Handled stops the original character from
        ' reaching the control.
        If e.KeyChar = ChrW(Keys.Enter) Then 'Enter
            SendKeys.Send(vbTab)
            e.Handled = True
        End If
    End Sub

    Private Sub Preview_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim bImaKontrola As Boolean = False
        Try
            ' The match is on the exact runtime type name, so a text box of any other type name
            ' gets no arrow navigation.
            Dim imeKontrola As String = Me.ActiveControl.GetType.Name
            If imeKontrola = "TextBox" OrElse imeKontrola = "OpstTextBox" _
                    OrElse imeKontrola = "NumTextBox" Then bImaKontrola = True
            If bImaKontrola Then
                If e.KeyCode = Keys.Down Then
                    SendKeys.Send(vbTab)
                ElseIf e.KeyCode = Keys.Up Then
                    ' In SendKeys, "+" means Shift, so this sends Shift+Tab to move focus back.
                    SendKeys.Send("+" & vbTab)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.GetBaseException.ToString & " " & ex.Message)
        End Try
    End Sub
End Class
