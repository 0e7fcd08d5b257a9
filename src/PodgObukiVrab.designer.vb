Partial Class PodgObukiVrab
    Inherits wPlata5.PodgOpst

#Region "Windows Form Designer generated code "
    Private lblSif_Obuka As New System.Windows.Forms.Label
    Private lblIme_Obuka As New System.Windows.Forms.Label
    Private lblImeRab As New System.Windows.Forms.Label
    Private lblTip_Obuka As New System.Windows.Forms.Label
    Private lblDatum_Od As New System.Windows.Forms.Label
    Private lblDatum_Do As New System.Windows.Forms.Label
    Private lblTipObuka As New System.Windows.Forms.Label
    Private WithEvents txtSif_Obuka As New wPlata5.BridanoSifra("ObukiVrab", 6, lblIme_Obuka, Nothing)
    Private WithEvents txtDatum_Od As New wPlata5.DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)
    Private WithEvents txtDatum_Do As New wPlata5.DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)
    Private lblSiteDat As New System.Windows.Forms.Label
    Private chSiteDat As New wPlata5.OpstCheckBox
    Private lblSifra_Rab As New System.Windows.Forms.Label
    Private lblPoraka As New System.Windows.Forms.Label
    Private WithEvents txtSifra_Rab As New wPlata5.BridanoSifra("Rabotnik", 6, lblImeRab, Nothing)
    Private GreskaProv As New System.Windows.Forms.ErrorProvider
    Private lblSifra_Firma As New System.Windows.Forms.Label
    Private lblIme_Firma As New System.Windows.Forms.Label
    Private WithEvents lstSifra_Firma As New wPlata5.OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Private lblSifra_Oe As New System.Windows.Forms.Label
    Private lblImeOe As New System.Windows.Forms.Label
    Private txtSifra_Oe As New wPlata5.BridanoSifra("OrgEd", 6, lblImeOe, GreskaProv, True)
    Private lblSif_TipObuka As New System.Windows.Forms.Label
    Private WithEvents lstSif_TipObuka As New wPlata5.OpstBridanoComboBox("TipObuki", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Private lblBezObuki As New System.Windows.Forms.Label
    Private WithEvents chBezObuki As New wPlata5.OpstCheckBox
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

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

End Class
