Partial Class PodgPecatiResVrab
    Inherits PodgOpst

#Region " Windows Form Designer generated code "

    Dim GreskaProv As New ErrorProvider

    Dim lblSifra_Firma As New Label
    Dim lblIme_Firma As New Label
    Private WithEvents lstSifra_Firma As New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Dim lblSifra_OeOd As New Label, lblSifra_OeDo As New Label
    Dim lblIme_OeOd As New Label, lblIme_OeDo As New Label
    Private WithEvents txtOeOd As New BridanoSifra("OrgEd", 6, lblIme_OeOd, Nothing)
    Private WithEvents txtOeDo As New BridanoSifra("OrgEd", 6, lblIme_OeDo, Nothing)
    Dim lblDatOd As New Label, lblDatDo As New Label
    Private WithEvents txtDatOd As New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)
    Private WithEvents txtDatDo As New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)
    Dim lblIme_RabOd As New Label, lblSif_RabOd As New Label
    Dim lblSif_RabDo As New Label, lblIme_RabDo As New Label
    Private WithEvents txtRabOd As New BridanoSifra("Rabotnik", 6, lblIme_RabOd, Nothing)
    Private WithEvents txtRabDo As New BridanoSifra("Rabotnik", 6, lblIme_RabDo, Nothing)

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
