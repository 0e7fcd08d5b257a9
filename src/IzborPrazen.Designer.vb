Partial Public Class IzborPrazen
    Inherits System.Windows.Forms.Form

    Private lblWarn As New Label
    Private lblKod As New Label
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
        'IzborPrazen
        '
        Me.SuspendLayout()
        Me.AutoScaleDimensions = New System.Drawing.Size(5, 13)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(300, 200)
        Me.Name = "IzborPrazen"
        Me.Text = "Warning"
        Me.ResumeLayout(False)

    End Sub
End Class
