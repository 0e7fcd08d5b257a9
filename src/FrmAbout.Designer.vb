Partial Class frmAbout
    Inherits System.Windows.Forms.Form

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

    Friend WithEvents iLogo As System.Windows.Forms.PictureBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
        Me.iLogo = New System.Windows.Forms.PictureBox
        CType(Me.iLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'iLogo
        '
        Me.iLogo.Image = CType(resources.GetObject("iLogo.Image"), System.Drawing.Image)
        Me.iLogo.Location = New System.Drawing.Point(8, 8)
        Me.iLogo.Name = "iLogo"
        Me.iLogo.Size = New System.Drawing.Size(120, 40)
        Me.iLogo.TabIndex = 0
        Me.iLogo.TabStop = False
        '
        'frmAbout
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(292, 333)
        Me.Controls.Add(Me.iLogo)
        Me.Name = "frmAbout"
        Me.Text = "frmAbout"
        CType(Me.iLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
