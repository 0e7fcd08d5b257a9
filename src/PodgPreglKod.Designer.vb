Partial Class PodgPreglKod
    Inherits wPlata5.PodgOpst

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private GreskaProv As New ErrorProvider
    Private lblSif_Firma As New System.Windows.Forms.Label
    Private lblIme_Firma As New System.Windows.Forms.Label
    Private WithEvents lstSifra_Firma As New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Private lblRab As New System.Windows.Forms.Label
    Private lblImeRab As New System.Windows.Forms.Label
    Private lblImeRabDo As New System.Windows.Forms.Label
    Private WithEvents txtRab As New BridanoSifra("Rabotnik", 6, lblImeRab, GreskaProv, False)
    Private WithEvents txtRabDo As New BridanoSifra("Rabotnik", 6, lblImeRabDo, GreskaProv, False)
    Private lblDat As New System.Windows.Forms.Label
    Private WithEvents txtDatOd As New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)
    Private WithEvents txtDatDo As New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)
    Private lblOrgEd As New System.Windows.Forms.Label
    Private lblImeOrgEd As New System.Windows.Forms.Label
    Private lblImeOrgEdDo As New System.Windows.Forms.Label
    Private WithEvents txtOrgEdOd As New BridanoSifra("OrgEd", 6, lblImeOrgEd, GreskaProv, False)
    Private WithEvents txtOrgEdDo As New BridanoSifra("OrgEd", 6, lblImeOrgEdDo, GreskaProv, False)
    Private WithEvents optBoled As New OpstRadioButton
    Private WithEvents optGodisen As New OpstRadioButton
    Private WithEvents optNeopr As New OpstRadioButton
    Private WithEvents optPrekuVr As New OpstRadioButton
    Private WithEvents optPriv As New OpstRadioButton
    Private WithEvents optSluzb As New OpstRadioButton
    Private WithEvents optBolFond As New OpstRadioButton
    Private WithEvents optNedelOdmor As New OpstRadioButton
    Private WithEvents optVk As New OpstRadioButton
    Private grboxKod As New System.Windows.Forms.GroupBox
    Private WithEvents optPoRabotnik As New OpstRadioButton
    Private WithEvents optPoDen As New OpstRadioButton
    Private lblVnZarab As New System.Windows.Forms.Label
    Private WithEvents chVnZarab As New OpstCheckBox
    Private lblNePrijaveni As New System.Windows.Forms.Label
    Private WithEvents chNePrijaveni As New OpstCheckBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        '
        'MaskTarifi
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(656, 365)
        Me.Name = "MaskTarifi"

    End Sub

#Region " Windows Form Designer generated code "

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region
End Class
