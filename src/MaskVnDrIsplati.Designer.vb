Partial Class MaskVnDrIsplati

#Region " Windows Form Designer generated code "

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
        '
        'MaskVnDrIsplati
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(656, 365)
        Me.Name = "MaskVnDrIsplati"

    End Sub

#End Region

    '  Inicijaliziraj objekti odnosno kontroli
    Private lblSif_Firma As New Label
    Private lblIme_Firma As New Label
    Private lblSifra_Firma As New Label
    Private lblSif_Rabot As New Label
    Private WithEvents txtSif_Rabot As BridanoSifra
    Private lblSif_Isplata As New Label
    Private WithEvents txtSif_Isplata As BridanoSifra
    Private lblGodMes As New Label
    Private WithEvents txtIznos As NumTextBox
    Private lblIznos As New Label
    Private WithEvents txtGodMes As txtGodinaMesec
    Private WithEvents txtBrutoNeto As StrTextBox
    Private lblBrutoNeto As New Label
    Private lblDodBrutoNeto As New Label
    Private lblImeRab As New Label
    Private lblVid_Isplata As New Label
    Private WithEvents txtDanOsl As NumTextBox
    Private lblDanOsl As New Label
    Private lblSif_Oe As New Label
    Private lblSifra_Oe As New Label
    Private lblIme_Oe As New Label
    Private lblPoraka As New Label
    Private picOK As New PictureBox
    Private picNOK As New PictureBox
    Private lblSif_Progr As New Label
    Private WithEvents lstSif_Progr As OpstBridanoComboBox = New OpstBridanoComboBox("Programi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Private grboxOsn As New GroupBox

End Class
