Partial Class PodgPreglProgramiGodMes

	Inherits PodgOpst

#Region " Windows Form Designer generated code "

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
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
		'MaskFirmi
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(656, 365)
		Me.Name = "MaskFirmi"

	End Sub

#End Region

#Region " Generated Members "

	Private GreskaProv As New ErrorProvider

	Private lblSifra_Firma As New Label
	Private lblIme_Firma As New Label
	Private WithEvents lstSifra_Firma As New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
	Private lblSifra_Oe As New Label
	Private lblIme_Oe As New Label
	Private WithEvents txtOe As New BridanoSifra("OrgEd", 6, lblIme_Oe, Nothing)

	Private lblDatOd As New Label
	Private WithEvents txtDatOd As New txtGodinaMesec(GreskaProv)
	Private lblDatDO As New Label
	Private WithEvents txtDatDo As New txtGodinaMesec(GreskaProv)

#End Region

#Region "  Items  "

	Private grBoxPodred As New GroupBox
	Private grBoxKojIzv As New GroupBox
	Private grBoxPrikazzi As New GroupBox
	Private btnSifra As New OpstRadioButton
	Private btnIme As New OpstRadioButton
	Private lblSif_Progr As New Label
	Private WithEvents lstSif_Progr As New OpstBridanoComboBox("Programi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
	Private lblBruto As New Label
	Private lblNeto As New Label
	Private lblPridonesi As New Label
	Private WithEvents chBruto As New OpstCheckBox
	Private WithEvents chNeto As New OpstCheckBox
	Private WithEvents chPridonesi As New OpstCheckBox

#End Region

End Class
Partial Class PodgPreglRes

	Inherits PodgOpst

#Region " Windows Form Designer generated code "

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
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
		'MaskResenijaVrab
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(656, 365)
		Me.Name = "MaskResenijaVrab"

	End Sub

#End Region

	Private GreskaProv As New ErrorProvider

	Private lblSif_Rabot As New Label
	Private lblIme_Rabot As New Label
	Private WithEvents txtRabot As New BridanoSifra("Rabotnik", 6, lblIme_Rabot, Nothing)

	Private lblTip As New Label

	Private lblSifra_Oe As New Label
	Private lblImeOe As New Label
	Private txtSifra_Oe As New BridanoSifra("OrgEd", 6, lblImeOe, GreskaProv, True)


	Private lblDat As New Label
	Private WithEvents txtDatOd As New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)
	Private lblDatDo As New Label
	Private WithEvents txtDatDo As New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)

	Private lblSifra_Firma As New Label
	Private lblIme_Firma As New Label
	Private WithEvents lstSifra_Firma As New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
	Private WithEvents lstTip As New OpstBridanoComboBox("TipResenijaVrab", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)

End Class
Partial Class PodgPreglVnZadr

	Inherits PodgOpst

#Region " Windows Form Designer generated code "

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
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
		'PodgPreglVnZadr
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(656, 365)
		Me.Name = "PodgPreglVnZadr"

	End Sub

#End Region

#Region "  Items  "

	Private GreskaProv As New ErrorProvider

	Private lblSifra_Firma As New Label
	Private lblIme_Firma As New Label
	Private WithEvents lstSifra_Firma As New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)

	Private lblRab As New Label
	Private lblRabDo As New Label
	Private lblImeRab As New Label
	Private lblImeRabDo As New Label
	Private WithEvents txtRab As New BridanoSifra("Rabotnik", lblImeRab, Nothing, False)
	Private WithEvents txtRabDo As New BridanoSifra("Rabotnik", lblImeRabDo, Nothing, False)

	Private lblSif_Zadr As New Label
	Private lblImeZadr As New Label
	Private WithEvents txtSif_Zadr As New BridanoSifra("Zadrski", 6, lblImeZadr, GreskaProv)
	Private lblDat As New Label
	Private WithEvents txtGodMes As New txtGodinaMesec(GreskaProv)

#End Region

#Region "  Form Items  "

	Private lblNenapZadr As New Label
	Private WithEvents chNenapZadr As New OpstCheckBox

#End Region

End Class
