Partial Class KorNajavi
    Inherits System.Windows.Forms.Form

    Private WithEvents KopceDA As System.Windows.Forms.Button = New System.Windows.Forms.Button()
    Private WithEvents KopceNE As System.Windows.Forms.Button = New System.Windows.Forms.Button()
    Private lblPoraka1 As System.Windows.Forms.Label = New System.Windows.Forms.Label()
    Private lblPoraka2 As System.Windows.Forms.Label = New System.Windows.Forms.Label()
    Private WithEvents txtIzbor1 As OpstTextBox = New OpstTextBox
    Private WithEvents txtIzbor2 As OpstTextBox = New OpstTextBox
    Private WithEvents chkEksterna As OpstCheckBox = New OpstCheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

End Class
