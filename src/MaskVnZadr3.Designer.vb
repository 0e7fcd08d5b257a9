Partial Class MaskVnZadr3
    Inherits MaskOpst

#Region " Windows Form Designer generated code "

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
        '
        'MaskVnZadr
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(656, 365)
        Me.Name = "MaskVnZadr"

    End Sub

#End Region

    Private GreskaProv As New ErrorProvider
    Private lblSifra_Firma As New Label
    Private lblSif_Firma As New Label
    Private lblIme_Firma As New Label
    Private lblSif_Rabot As New Label
    Private lblSif_Zadr As New Label
    Private lblDogovor_Br As New Label
    Private lblSif_Primatel As New Label
    Private lblPoc_Mesec As New Label
    Private lblKr_Mesec As New Label
    Private lblVk_Iznos As New Label
    Private lblMes_Rata As New Label
    Private lblPrva_Rata As New Label
    Private lblImeRab As New Label
    Private lblImeZadr As New Label
    Private lblImeKom As New Label
    Private lblImePrimatel As New Label
    Private lblOe As New Label
    Private lblImeOe As New Label

    Private WithEvents txtSif_Rabot As New BridanoSifra("Rabotnik", 6, lblImeRab, GreskaProv)
    Private WithEvents txtPoc_Mesec As New txtGodinaMesec(GreskaProv)
    Private WithEvents txtSif_Zadr As New BridanoSifra("Zadrski", 6, lblImeZadr, GreskaProv)
    Private WithEvents txtSif_Primatel As New BridanoSifra("Komint", 6, lblImeKom, GreskaProv)
    Private WithEvents txtDogovor_Br As New OpstTextBox
    Private WithEvents txtKr_Mesec As New txtGodinaMesec(GreskaProv)
    Private WithEvents txtVk_Iznos As New NumTextBox
    Private WithEvents txtMes_Rata As New NumTextBox
    Private WithEvents txtPrva_Rata As New NumTextBox
    Private lblPoraka As New Label

    Private grboxOsn As New GroupBox
    Private grboxOsn2 As New GroupBox
End Class
