#Region " Imports "

Imports wMaski.Opsti
Imports System.Windows.Forms

#End Region

Partial Class PodgKarticaZadrska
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
		'MaskFirmi
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(656, 365)
		Me.Name = "MaskFirmi"

	End Sub

#End Region

#Region " Kontroli "

    Private GreskaProv As New ErrorProvider

	Private lblSif_Zadr As New Label
	Private lblIme_Zadr As New Label
    Private lblImeRab As New Label
	Private lblDatum_Od As New Label
	Private lblDatum_Do As New Label
    Private WithEvents txtSif_Zadr As New BridanoSifra("Zadrski", 6, lblIme_Zadr, GreskaProv, False)
    Private WithEvents txtDatum_Od As New txtGodinaMesec(GreskaProv)
    Private WithEvents txtDatum_Do As New txtGodinaMesec(GreskaProv)
    Private lblSifra_Rab As New Label
    Private lblPoraka As New Label
    Private WithEvents txtSifra_Rab As New BridanoSifra("Rabotnik", 6, lblImeRab, Nothing)
	Private lblSifra_Firma As New Label
	Private lblIme_Firma As New Label
	Private WithEvents lstSifra_Firma As New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)

#End Region

End Class
