Partial Class PodgZdravPreglVrab
    Inherits wPlata5.PodgOpst

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	Private lblSifra_Rab As New System.Windows.Forms.Label
	Private lblDatum As New System.Windows.Forms.Label
	Private lblDatum1 As New System.Windows.Forms.Label
	Private lblTip_Pregl As New System.Windows.Forms.Label
	Private lblSifra_Kup As New System.Windows.Forms.Label
	Private lblRezultat_Tip As New System.Windows.Forms.Label
	Private lblImeRab As New System.Windows.Forms.Label
	Private lblImeKup As New System.Windows.Forms.Label
	Private lblA As New System.Windows.Forms.Label
	Private lblAA As New System.Windows.Forms.Label
	Private WithEvents txtTip_Pregl As New wPlata5.StrTextBox(1, "SKAP ", True, Nothing)
	Private WithEvents txtRezTip As New wPlata5.StrTextBox(1, "DBZ ", True, Nothing)
	Private lblOpisTip As New System.Windows.Forms.Label
	Private lblOpisRezTip As New System.Windows.Forms.Label
	Private WithEvents txtSifra_Rab As New wPlata5.BridanoSifra("Rabotnik", 6, lblImeRab, Nothing)
	Private WithEvents txtDatum As New wPlata5.DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)
	Private WithEvents txtDatum1 As New wPlata5.DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)
	Private WithEvents txtSifra_Kup As New wPlata5.BridanoSifra("Komint", 6, lblImeKup, Nothing)
	Private lblPoraka As New System.Windows.Forms.Label
	Private GreskaProv As New System.Windows.Forms.ErrorProvider
	Private lblSifra_Firma As New System.Windows.Forms.Label
	Private lblIme_Firma As New System.Windows.Forms.Label
	Private WithEvents lstSifra_Firma As New wPlata5.OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
	Private lblSifra_Oe As New System.Windows.Forms.Label
	Private lblImeOe As New System.Windows.Forms.Label
	Private txtSifra_Oe As New wPlata5.BridanoSifra("OrgEd", 6, lblImeOe, GreskaProv, True)
    Private lblSlPregl As New System.Windows.Forms.Label
    Private lblOd As New System.Windows.Forms.Label
    Private lblDo As New System.Windows.Forms.Label
    Private WithEvents chSlPregl As New wPlata5.OpstCheckBox
    Private WithEvents txtOd As New wPlata5.DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)
    Private WithEvents txtDo As New wPlata5.DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)
    Private lblBezPregled As New System.Windows.Forms.Label
    Private WithEvents chBezPregled As New wPlata5.OpstCheckBox
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        '
        'MaskFirmi
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(656, 365)
        Me.Name = "MaskFirmi"

    End Sub

#End Region
End Class
