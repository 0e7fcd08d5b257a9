Imports wBaza
Partial Public Class PodgIzrabPonorma
    Inherits PodgOpst

#Region " Windows Form Designer generated code "

    Private GreskaProv As New System.Windows.Forms.ErrorProvider
    Private lblSifra_Firma As New System.Windows.Forms.Label
    Private lblIme_Firma As New System.Windows.Forms.Label
    Private WithEvents lstSifra_Firma As New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Private lblDatOd As New System.Windows.Forms.Label
    Private WithEvents txtDatOd As New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)
    Private lblDatDo As New System.Windows.Forms.Label
    Private WithEvents txtDatDo As New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)
    Private lblSifra_Oe As New System.Windows.Forms.Label
    Private lblImeOe As New System.Windows.Forms.Label
    Private txtSifra_Oe As New BridanoSifra("OrgEd", 6, lblImeOe, GreskaProv, True)
    Private lblSif_Rabot As New System.Windows.Forms.Label
    Private lblIme_Rabot As New System.Windows.Forms.Label
    Private WithEvents txtSif_Rabot As New BridanoSifra("Rabotnik", 6, lblIme_Rabot, Nothing)
    Private grBoxPrikazi As New System.Windows.Forms.GroupBox

    Private btnPoedinecno As New OpstRadioButton
    Private btnZbirno As New OpstRadioButton
    Private btnPrijavenoPov As New OpstRadioButton

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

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
