Partial Class PodgIzmenaRabotnik
	Inherits wPlata5.PodgOpst
#Region "Windows Form Designer generated code "
	
	Private GreskaProv As New System.Windows.Forms.ErrorProvider
	
	Private lblOrgEd As New System.Windows.Forms.Label
	Private lblImeOrgEd As New System.Windows.Forms.Label
    Private WithEvents txtOrgEd As New BridanoSifra("OrgEd", 6, lblImeOrgEd, Nothing)
	Private lblOd As New System.Windows.Forms.Label
	Private lblDo As New System.Windows.Forms.Label
	Private lblSiteDat As New System.Windows.Forms.Label
    Private WithEvents txtOd As New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)
    Private WithEvents txtDo As New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)
    Private chSiteDat As New wPlata5.OpstCheckBox
	Private lblSif_RabotOd As New System.Windows.Forms.Label
	Private lblImeRabOd As New System.Windows.Forms.Label
    Private WithEvents txtSif_RabotOd As New BridanoSifra("Rabotnik", 6, lblImeRabOd, Nothing)
	Private lblSif_RabotDo As New System.Windows.Forms.Label
	Private lblImeRabDo As New System.Windows.Forms.Label
    Private WithEvents txtSif_RabotDo As New BridanoSifra("Rabotnik", 6, lblImeRabDo, Nothing)
    Private grboxOpt As New System.Windows.Forms.GroupBox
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
		'
		'PodgIzmenaRabotnik
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(656, 365)
		Me.Name = "PodgIzmenaRabotnik"

	End Sub
#End Region 
End Class
