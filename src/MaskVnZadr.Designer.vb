Partial Class MaskVnZadr
    Inherits wPlata5.MaskOpst

    Private GreskaProv As New System.Windows.Forms.ErrorProvider
    Private lblSifra_Firma As New System.Windows.Forms.Label
    Private lblSif_Firma As New System.Windows.Forms.Label
    Private lblIme_Firma As New System.Windows.Forms.Label
    Private lblSif_Rabot As New System.Windows.Forms.Label
    Private lblSif_Zadr As New System.Windows.Forms.Label
    Private lblDogovor_Br As New System.Windows.Forms.Label
    Private lblSif_Primatel As New System.Windows.Forms.Label
    Private lblPoc_Mesec As New System.Windows.Forms.Label
    Private lblKr_Mesec As New System.Windows.Forms.Label
    Private lblVk_Iznos As New System.Windows.Forms.Label
    Private lblMes_Rata As New System.Windows.Forms.Label
    Private lblPrva_Rata As New System.Windows.Forms.Label
    Private lblImeRab As New System.Windows.Forms.Label
    Private lblImeZadr As New System.Windows.Forms.Label
    Private lblImeKom As New System.Windows.Forms.Label
    Private lblImePrimatel As New System.Windows.Forms.Label
    Private lblOe As New System.Windows.Forms.Label
    Private lblImeOe As New System.Windows.Forms.Label
    Private WithEvents txtSif_Rabot As New BridanoSifra("Rabotnik", 6, lblImeRab, GreskaProv)
    Private WithEvents txtPoc_Mesec As New txtGodinaMesec(GreskaProv)
    Private WithEvents txtSif_Zadr As New BridanoSifra("Zadrski", 6, lblImeZadr, GreskaProv)
    Private WithEvents txtSif_Primatel As New BridanoSifra("Komint", 6, lblImeKom, GreskaProv)
    Private WithEvents txtDogovor_Br As New OpstTextBox
    Private WithEvents txtKr_Mesec As New txtGodinaMesec(GreskaProv)
    Private WithEvents txtVk_Iznos As New NumTextBox
    Private WithEvents txtMes_Rata As New NumTextBox
    Private WithEvents txtPrva_Rata As New NumTextBox
    Private lblPoraka As New System.Windows.Forms.Label
    Private grboxOsn As New System.Windows.Forms.GroupBox
    Private grboxOsn2 As New System.Windows.Forms.GroupBox
    Private lblOpis As New System.Windows.Forms.Label

    Private components As System.ComponentModel.IContainer

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(656, 365)
        Me.Name = "MaskVnZadr"
    End Sub

End Class
