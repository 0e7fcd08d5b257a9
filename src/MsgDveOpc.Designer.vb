Partial Public Class MsgDveOpc
    Private WithEvents KopceDA As New System.Windows.Forms.Button
    Dim lblOpis1 As New System.Windows.Forms.Label
    Dim lblOpis2 As New System.Windows.Forms.Label
    Dim lblPoraka1 As New System.Windows.Forms.Label
    Dim lblPoraka2 As New System.Windows.Forms.Label
    Dim lblOpisPoraka1 As New System.Windows.Forms.Label
    Dim lblOpisPoraka2 As New System.Windows.Forms.Label
    Private WithEvents lblIzbor As New System.Windows.Forms.Label
    Private WithEvents txtIzbor As New wPlata5.OpstTextBox
End Class
