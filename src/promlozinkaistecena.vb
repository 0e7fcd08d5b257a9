' A fixed-size dialog asks twice for a new password when the old one has expired, then changes it
' on the SQL Server login behind the connection string of cn. The constructor builds every control
' in code through NacrtajEkran and NacrtajPrasanja. Clicking KopceDA checks the two entries with
' ProvValidiran, calls SqlConnection.ChangePassword, and closes the form. KopceNE or Esc closes it
' without a change. Callers read KorValidiran after the dialog closes to learn whether the change
' went through.
Imports System.Resources

''' **************************************************************************
''' <summary>
''' Forma so dva kopcinja za vnesuvanje na nova lozinka koga starata ke istece.
''' </summary>
''' **************************************************************************
Public Class PromLozinkaIstecena

#Region "***Konstruktor, Properties"
    ''' <summary>
    ''' Stays False until ChangePassword returns without an exception; both close paths set or keep
    ''' it before closing.
    ''' </summary>
    Private bDefKopce As DaNe = DaNe.Da

    Private bMozeEsc As Boolean = True
    Private bSirinaPole As Integer = 130
    Private bVisinaPole As Integer = 16
    Private bMaxObidi As Integer = 5
    Private bTekObidi As Integer = 0
    Private bValidiran As Boolean = False

    Sub New()

        MyBase.new()

        'Prikazi ekran: 
        NacrtajEkran()

        ' Esc triggers KopceNE, which clears bValidiran. KeyPreview lets the form's KeyPress and
        ' KeyUp handlers see keys before the focused control does.
        Me.CancelButton = KopceNE
        Me.KeyPreview = True
    End Sub
    Public ReadOnly Property KorValidiran() As Boolean
        Get
            Return bValidiran
        End Get
    End Property
    ''' <summary>
    ''' The length check uses trimmed text, but the equality check compares the raw text. With
    ''' DolzinaPassword 8, the entry " abc " trims to 3 characters and fails. A DolzinaPassword of
    ''' zero or less skips the length check entirely.
    ''' </summary>
    Private Function ProvValidiran() As Boolean

        ' dolzina na pass
        If DolzinaPassword > 0 Then
            If txtIzbor2.Text.Trim.Length < DolzinaPassword OrElse txtIzbor3.Text.Trim.Length < DolzinaPassword Then
                Msg.Kazi("dolzinapassword", DolzinaPassword.ToString)
                Return False
            End If
        End If

        If txtIzbor2.Text <> txtIzbor3.Text Then
            Msg.Kazi("neistipwd")
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Returns True only when bTekObidi strictly exceeds bMaxObidi; with the default of 5, that
    ''' takes a count of 6.
    ''' </summary>
    Private Function PremnoguObidi() As Boolean
        If bTekObidi > bMaxObidi Then
            Return True
        Else
            Return False
        End If
    End Function

#End Region

#Region "***Crtanje na ekranot"
    Private Sub NacrtajEkran()
        ' The icon comes from the resources of MsgKraj, while the button and title texts come from
        ' ResNasi's question resources.
        Dim resPoraki As New ResourceManager(GetType(MsgKraj))
        Dim resPras As ResourceManager = ResNasi.ResPrasDaj()

        Me.SuspendLayout()

        KopceDA.Location = New System.Drawing.Point(74, 118)
        KopceDA.Size = New System.Drawing.Size(80, 24)
        ' Indexes 100 and 101 place both buttons after the text boxes (2 and 3) in the tab order.
        KopceDA.TabIndex = 100
        KopceDA.Text = resPras.GetString("KopceVORED")

        KopceNE.Location = New System.Drawing.Point(194, 118)
        KopceNE.Size = New System.Drawing.Size(80, 24)
        KopceNE.TabIndex = 101
        KopceNE.Text = resPras.GetString("KopceIZLEZ")


        NacrtajPrasanja(resPras)

        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(294, 155)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resPoraki.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = resPras.GetString("promena-lozinka")

        Me.Controls.AddRange(New System.Windows.Forms.Control() {KopceDA, KopceNE, lblPoraka2, txtIzbor2, lblPoraka3, txtIzbor3})

        Me.ResumeLayout(False)

    End Sub
    Private Sub NacrtajPrasanja(ByVal resPras As ResourceManager)
        ' One font instance is shared by all four controls built here.
        Dim fontPras As New Font(LorriBex.fontTekNum, 10)

        lblPoraka2.Location = New System.Drawing.Point(5, 48)
        lblPoraka2.Size = New System.Drawing.Size(150, 20)
        lblPoraka2.Font = fontPras
        ' The label texts are read from resTek, not from the resPras parameter.
        lblPoraka2.Text = resTek.GetString("m-novpwd")

        txtIzbor2.Location = New System.Drawing.Point(160, 48)
        txtIzbor2.Size = New System.Drawing.Size(bSirinaPole, bVisinaPole)
        txtIzbor2.TabIndex = 2
        txtIzbor2.Font = fontPras
        txtIzbor2.PasswordChar = "*"c

        lblPoraka3.Location = New System.Drawing.Point(5, 78)
        lblPoraka3.Size = New System.Drawing.Size(150, 20)
        lblPoraka3.Font = fontPras
        lblPoraka3.Text = resTek.GetString("m-novpwd-potv")

        txtIzbor3.Location = New System.Drawing.Point(160, 78)
        txtIzbor3.Size = New System.Drawing.Size(bSirinaPole, bVisinaPole)
        txtIzbor3.TabIndex = 3
        txtIzbor3.Font = fontPras
        txtIzbor3.PasswordChar = "*"c
    End Sub

#End Region


    'Handlers za kopcinjata DaNe:
    Private Sub KopceDA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KopceDA.Click
        Try


            If ProvValidiran() Then
                ' The new password is sent trimmed, matching the length check. If this call
                ' throws, the next line is skipped, so bValidiran remains False.
                System.Data.SqlClient.SqlConnection.ChangePassword(cn.ConnectionString, txtIzbor2.Text.Trim)
                bValidiran = True
            Else
                Exit Sub
            End If
        Catch ex As Exception
            ' After both messages, control falls through to Me.Close, so a failed change still
            ' closes the dialog.
            MsgBox(ex.Message)
            Msg.Kazi("neuspesno")
        End Try

        Me.Close()
    End Sub


    Private Sub KopceNE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KopceNE.Click
        bValidiran = False
        Me.Close()
    End Sub

    Private Sub Preview_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Enter is converted into Tab so it moves to the next field instead of submitting, and
        ' Handled stops the original keystroke.
        If e.KeyChar = ChrW(Keys.Enter) Then
            System.Windows.Forms.SendKeys.Send(vbTab)
            e.Handled = True
        End If
    End Sub

    Private Sub Preview_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Dim objImeTip As String
        Dim bIsTextBox As Boolean = False

        Try
            objImeTip = Me.ActiveControl.GetType.Name

            ' The check compares the exact type name, so only plain TextBox or OpstTextBox
            ' controls react to the arrow keys.
            If objImeTip = "TextBox" OrElse objImeTip = "OpstTextBox" Then
                bIsTextBox = True
            End If

            If bIsTextBox Then
                If e.KeyCode = Keys.Down Then
                    System.Windows.Forms.SendKeys.Send(vbTab)
                ElseIf e.KeyCode = Keys.Up Then
                    ' In SendKeys, "+" means Shift, so Up moves focus backward.
                    System.Windows.Forms.SendKeys.Send("+" & vbTab)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.GetBaseException.ToString & " " & ex.Message)
        End Try


    End Sub


    Private Sub txtIzbor2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIzbor2.Validated
        Dim s As String
        s = txtIzbor2.Text.Trim

    End Sub

    Private Sub txtIzbor3_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIzbor3.Validated
        Dim s As String
        s = txtIzbor3.Text.Trim

    End Sub


End Class
