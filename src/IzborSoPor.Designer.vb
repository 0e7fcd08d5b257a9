Partial Public Class IzborSoPor
    Inherits System.Windows.Forms.Form

    Private lblWarn As New Label
    Private lblKod As New Label
    Private txtPoraka As New TextBox
    Private lblHelp As New Label
    Private components As System.ComponentModel.IContainer

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        '
        'IzborSoPor
        '
        Me.SuspendLayout()
        Me.AutoScaleDimensions = New System.Drawing.Size(5, 13)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        If bKakvaPoraka = KakvaPoraka.Nagrada Then
            Me.ClientSize = New System.Drawing.Size(500, 500)
            Me.BackColor = Color.LightGreen
        Else
            Me.ClientSize = New System.Drawing.Size(300, 220)
        End If
        Me.Name = "IzborSoPor"
        If bKakvaPoraka = KakvaPoraka.Warning Then
            Me.Text = modPrv.resTek.GetStrRob("predupreduvanje")
        Else
            Me.Text = ""
        End If
        Me.ResumeLayout(False)

    End Sub
End Class
