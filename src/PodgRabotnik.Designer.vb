Partial Class PodgRabotnik
    Inherits PodgOpst
    Private GreskaProv As New ErrorProvider
    Private lblSifra_Firma As New Label
    Private lblIme_Firma As New Label
    Private WithEvents lstSifra_Firma As New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)

    Private lblRabOdnos As New Label
    Private lblOpisRabOdnos As New Label
    Private WithEvents txtRabOdnos As New StrTextBox(1, "SND", False, Nothing)
    Private lblDatumOd As New Label
    Private lblDatumDo As New Label
    Private WithEvents txtDatumOd As New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)
    Private WithEvents txtDatumDo As New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)

    Private WithEvents btnSite As New OpstRadioButton
    Private WithEvents btnDodadeni As New OpstRadioButton
    Private WithEvents btnDodIzm As New OpstRadioButton

    Private lblDatVrabOd As New Label
    Private WithEvents txtDatVrabOd As New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)
    Private WithEvents txtDatVrabDo As New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)
    Private lblSiteDatVrab As New Label
    Private chSiteDatVrab As New OpstCheckBox

    Private lblDatPresOd As New Label
    Private WithEvents txtDatPresOd As New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)
    Private WithEvents txtDatPresDo As New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)
    Private lblSiteDatPres As New Label
    Private chSiteDatPres As New OpstCheckBox
    Private grboxDodIzm As New GroupBox
    Private grBoxDatum As New GroupBox
    Private grBoxDatVrab As New GroupBox
    Private lblInvalid As New Label
    Private lblOpisInvalid As New Label
    Private WithEvents txtInvalid As New StrTextBox(1, "DNS", False, Nothing)
    Private lblSifra_Oe As New Label
    Private lblIme_Oe As New Label
    Private WithEvents lstSifra_Oe As New OpstChkListBox
    Private lblSif_Progr As New Label
    Private WithEvents lstSif_Progr As New OpstBridanoComboBox("Programi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Private lblPecEtik As New Label
    Private chPecEtik As New OpstCheckBox

    ''Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(656, 365)
        Me.Name = "MaskFirmi"
    End Sub

End Class
