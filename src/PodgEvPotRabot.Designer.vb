Partial Class PodgEvPotRabot
    Inherits PodgOpst

    Private GreskaProv As New System.Windows.Forms.ErrorProvider

    Private lblSifra_Firma As New System.Windows.Forms.Label
    Private lblIme_Firma As New System.Windows.Forms.Label
    Private lblDatum_Od As New System.Windows.Forms.Label
    Private lblDatum_Do As New System.Windows.Forms.Label
    Private WithEvents lstSifra_Firma As New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Private WithEvents txtDatum_Od As New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)
    Private WithEvents txtDatum_Do As New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)
    Private WithEvents txtStatus As New StrTextBox(1, "RN ", True, GreskaProv)
    Private WithEvents lblStatus As New System.Windows.Forms.Label
    Private WithEvents lblStatusOpis As New System.Windows.Forms.Label

    Private components As System.ComponentModel.IContainer

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(656, 365)
        Me.Name = "MaskFirmi"

    End Sub

End Class
