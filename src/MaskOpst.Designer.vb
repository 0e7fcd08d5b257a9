Partial Class MaskOpst

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(776, 413)
        Me.Name = "TekContainer"
        Me.Text = "MaskOpst"
    End Sub

    Private WithEvents cmdPotv As New System.Windows.Forms.Button
    Private WithEvents cmdPotvPec As New System.Windows.Forms.Button
    Private WithEvents cmdPonisti As New System.Windows.Forms.Button
    Private WithEvents cmdKraj As New System.Windows.Forms.Button
    Protected WithEvents cmdNapred As New System.Windows.Forms.Button
    Protected WithEvents cmdNazad As New System.Windows.Forms.Button
    Protected WithEvents cmdPrv As New System.Windows.Forms.Button
    Protected WithEvents cmdPosleden As New System.Windows.Forms.Button
    Private WithEvents cmdBrisi As New System.Windows.Forms.Button
    Private WithEvents cmdPreg As New System.Windows.Forms.Button
    Protected WithEvents MojTabCel As New System.Windows.Forms.TabControl
    Private lblPor As New System.Windows.Forms.Label

End Class
