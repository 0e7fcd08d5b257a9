#Region " Imports "

Imports wMaski.Opsti
Imports System.Windows.Forms

#End Region

Partial Class PodgKartPlata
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
		'MaskTarifi
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(656, 365)
		Me.Name = "MaskTarifi"

	End Sub

#End Region

#Region " Kontroli "

    Private GreskaProv As New ErrorProvider

	Private lblFirma As New Label
	Private lblImeFirma As New Label
    Private WithEvents lstSifra_Firma As New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
	Private lblSifra_Firma As New Label
	Private lblIme_Firma As New Label
    Private lblRab As New Label
    Private lblImeRab As New Label
    Private lblImeRabDo As New Label
    Private WithEvents txtRab As New BridanoSifra("Rabotnik", 6, lblImeRab, GreskaProv, False)
    Private WithEvents txtRabDo As New BridanoSifra("Rabotnik", lblImeRabDo, GreskaProv, False)
    Private lblGod As New Label
    Private WithEvents txtGod As New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)
    Private lblGodMes As New Label
    Private WithEvents txtGodMes As New txtGodinaMesec(GreskaProv)
    Private grBoxPodred As New GroupBox
    Private grBoxKojIzv As New GroupBox
    Private grBoxProgram As New GroupBox
    Private lblSite As New Label
    Private lblInvalid As New Label
    Private lblZdravi As New Label
    Private WithEvents rbSite As New OpstRadioButton
    Private WithEvents rbInvalid As New OpstRadioButton
    Private WithEvents rbZdravi As New OpstRadioButton

#End Region

End Class
