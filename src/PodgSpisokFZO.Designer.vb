Partial Public Class PodgSpisokFZO

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private GreskaProv As New System.Windows.Forms.ErrorProvider
    Private lblSifra_Firma As New System.Windows.Forms.Label
    Private lblIme_Firma As New System.Windows.Forms.Label
    Private WithEvents lstSifra_Firma As New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Private lblDat As New System.Windows.Forms.Label
    Private lblDatOd As New System.Windows.Forms.Label
    Private lblDali_Danok As New System.Windows.Forms.Label
    Private lblDodDaliDanok As New System.Windows.Forms.Label
    Private lblInvalidi As New System.Windows.Forms.Label
    Private lblDodInvalidi As New System.Windows.Forms.Label
    Private WithEvents txtDatDo As New txtGodinaMesec(GreskaProv)
    Private WithEvents txtDali_Danok As New StrTextBox(1, "TSZBD ", True, GreskaProv)
    Private WithEvents txtDatOd As New txtGodinaMesec(GreskaProv)
    Private lblSif_Rabot As New System.Windows.Forms.Label
    Private lblIme_Rabot As New System.Windows.Forms.Label
    Private WithEvents txtSif_Rabot As New BridanoSifra("Rabotnik", 6, lblIme_Rabot, Nothing)
    Private lblPoGodMes As New System.Windows.Forms.Label
    Private WithEvents chPoGodMes As New OpstCheckBox
    Private grboxOrd As New System.Windows.Forms.GroupBox
    Private btnPoIme As New OpstRadioButton
    Private btnPoSif As New OpstRadioButton
    Private WithEvents txtInvalidi As New StrTextBox(1, "NDS", False, GreskaProv)
    Private lblMinPlata As New System.Windows.Forms.Label
    Private lblGPlata As New System.Windows.Forms.Label
    Private WithEvents txtMinPlata As New OpstTextBox
    Private WithEvents txtGPlata As New OpstTextBox
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        '
        'MaskFirmi
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(656, 365)
        Me.Name = "MaskFirmi"

    End Sub

End Class
