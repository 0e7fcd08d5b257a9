Partial Class PromLozinkaIstecena
    Inherits System.Windows.Forms.Form

    Private WithEvents KopceDA As New System.Windows.Forms.Button
    Private WithEvents KopceNE As New System.Windows.Forms.Button
    Private lblPoraka2 As New System.Windows.Forms.Label
    Private lblPoraka3 As New System.Windows.Forms.Label
    Private WithEvents txtIzbor2 As New OpstTextBox
    Private WithEvents txtIzbor3 As New OpstTextBox

End Class
