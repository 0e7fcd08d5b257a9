#Region " Imports "

Imports wMaski.Opsti
Imports System.Windows.Forms

#End Region

Partial Class PodgKartVrab
	Inherits PodgOpst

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
		'PodgKartPlata
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(656, 365)
		Me.Name = "PodgKartPlata"

	End Sub

#End Region

#Region " Kontroli "

    Private GreskaProv As New ErrorProvider

	Private lblFirma As New Label
	Private lblImeFirma As New Label
    Private WithEvents lstSifra_Firma As New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
	Private lblSifra_Firma As New Label
	Private lblIme_Firma As New Label
	Private lblRabOd As New Label
	Private lblRabDo As New Label
	Private lblImeRabOd As New Label
	Private lblImeRabDo As New Label
	Private lblOrgEd As New Label
	Private lblImeOrgEd As New Label
    Private WithEvents txtRabOd As New BridanoSifra("Rabotnik", lblImeRabOd, Nothing, False)
    Private WithEvents txtRabDo As New BridanoSifra("Rabotnik", lblImeRabDo, Nothing, False)
	Private WithEvents txtOrgEd As New BridanoSifra("OrgEd", 6, lblImeOrgEd, Nothing, False)
	Private lblGod As New Label
	Private WithEvents txtGod As New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)
	Private lblBruto As New Label
	Private WithEvents chBruto As New OpstCheckBox
	Private lblEvidStaz As New Label
	Private WithEvents chEvidStaz As New OpstCheckBox
	Private lblGodMes As New Label
    Private WithEvents txtGodMes As New txtGodinaMesec(GreskaProv)

#End Region

End Class
