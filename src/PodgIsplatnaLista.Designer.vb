Partial Class PodgIsplatnaLista
    Inherits wPlata5.PodgOpst
#Region "Windows Form Designer generated code "
    Private GreskaProv As New System.Windows.Forms.ErrorProvider
    Private lblSifra_Firma As New System.Windows.Forms.Label
    Private lblSif_Rabot As New System.Windows.Forms.Label
    Private lblIme_Firma As New System.Windows.Forms.Label
    Private lblIme_Rabot As New System.Windows.Forms.Label
    Private WithEvents lstSifra_Firma As New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Private WithEvents txtRabot As New BridanoSifra("Rabotnik", 6, lblIme_Rabot, Nothing)
    Private lblDat As New System.Windows.Forms.Label
    Private WithEvents txtDatDo As New txtGodinaMesec(GreskaProv)
	Private lblSifra_Oe As New System.Windows.Forms.Label
	Private lblImeOe As New System.Windows.Forms.Label
    Private txtSifra_Oe As New BridanoSifra("OrgEd", 6, lblImeOe, GreskaProv, True)
	Private lblNeto As New System.Windows.Forms.Label
    Private WithEvents chNeto As New OpstCheckBox
    Private lblDataMailer As New System.Windows.Forms.Label
    Private WithEvents chDataMailer As New wPlata5.OpstCheckBox
    Private grBoxPodred As New System.Windows.Forms.GroupBox
    Private grnovo As New System.Windows.Forms.GroupBox
    Private btnSifra As New wPlata5.OpstRadioButton
    Private btnIme As New wPlata5.OpstRadioButton
    Private btnObrazecOZ As New wPlata5.OpstCheckBox
	Private lblIme_RabOd As New System.Windows.Forms.Label
    Private lblSif_RabOd As New System.Windows.Forms.Label
    Private lblSif_RabDo As New System.Windows.Forms.Label
    Private lblIme_RabDo As New System.Windows.Forms.Label
    Private WithEvents txtRabOd As New BridanoSifra("Rabotnik", 6, lblIme_RabOd, Nothing)
    Private WithEvents txtRabDo As New BridanoSifra("Rabotnik", 6, lblIme_RabDo, Nothing)
    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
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
        'PodgIsplatnaLista
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(656, 365)
        Me.Name = "PodgIsplatnaLista"
    End Sub
#End Region
End Class
