Partial Class MaskIsplati
    Inherits wPlata5.MaskOpst

    Private GreskaProv As System.Windows.Forms.ErrorProvider = New System.Windows.Forms.ErrorProvider()
    Private lblSif_Isplata As System.Windows.Forms.Label = New System.Windows.Forms.Label()
    Private lblVid_Isplata As System.Windows.Forms.Label = New System.Windows.Forms.Label()
    Private WithEvents txtVid_Isplata As StrTextBox = New StrTextBox(40, "", False, GreskaProv)
    Private grboxOsn As System.Windows.Forms.GroupBox = New System.Windows.Forms.GroupBox()
    Private WithEvents txtSif_Isplata As Kluc
    
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    
    
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        'Required by the Windows Form Designer
        If disposing AndAlso (Not (components) Is Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(656, 365)
        Me.Name = "MaskIsplati"
    End Sub
    
End Class
