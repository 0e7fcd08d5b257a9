Partial Public Class MsgKopce
	#Region "Windows Form Designer generated code "
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
	Friend WithEvents KopceDA As System.Windows.Forms.Button
	Friend WithEvents lblPoraka As System.Windows.Forms.Label
	Friend WithEvents lblPoraka2 As System.Windows.Forms.Label

	Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(MsgKraj))
		Me.KopceDA = New System.Windows.Forms.Button
		Me.lblPoraka = New System.Windows.Forms.Label
		Me.lblPoraka2 = New System.Windows.Forms.Label
		Me.PictureBox1 = New System.Windows.Forms.PictureBox
		Me.SuspendLayout()
		'
		'KopceDA
		'
		Me.KopceDA.Location = New System.Drawing.Point(74, 88)
		Me.KopceDA.Size = New System.Drawing.Size(80, 24)
		Me.KopceDA.TabIndex = 0
		'
		'lblPoraka
		'
		Me.lblPoraka.Location = New System.Drawing.Point(65, 18)
		Me.lblPoraka.Size = New System.Drawing.Size(200, 16)
		Me.lblPoraka.TabIndex = 2
		Me.lblPoraka.AutoSize = True
		'
		'lblPoraka2
		'
		Me.lblPoraka2.Location = New System.Drawing.Point(65, 38)
		Me.lblPoraka2.Size = New System.Drawing.Size(200, 16)
		Me.lblPoraka2.TabIndex = 2
		Me.lblPoraka2.AutoSize = True
		'
		'PictureBox1
		'
		Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Bitmap)
		Me.PictureBox1.Location = New System.Drawing.Point(8, 24)
		Me.PictureBox1.Size = New System.Drawing.Size(56, 56)
		Me.PictureBox1.TabIndex = 3
		Me.PictureBox1.TabStop = False
		'
		'MsgKopce
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(294, 128)
		Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.PictureBox1, Me.lblPoraka, Me.lblPoraka2, Me.KopceDA})
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.ResumeLayout(False)

        System.Windows.Forms.SendKeys.Send(vbTab)
    End Sub
	#End Region 
End Class
