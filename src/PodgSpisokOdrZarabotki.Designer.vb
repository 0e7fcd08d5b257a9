Partial Public Class PodgSpisokOdrZarabotki

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private GreskaProv As New System.Windows.Forms.ErrorProvider
    Private lblSifra_Firma As New System.Windows.Forms.Label
    Private lblIme_Firma As New System.Windows.Forms.Label
    Private WithEvents lstSifra_Firma As New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Private lblSifra_Oe As New System.Windows.Forms.Label
    Private lblIme_Oe As New System.Windows.Forms.Label
    Private WithEvents txtOe As New BridanoSifra("OrgEd", 6, lblIme_Oe, Nothing)
    Private lblSif_Zarab As New System.Windows.Forms.Label
    Private lblIme_Zarab As New System.Windows.Forms.Label
    Private WithEvents lstSif_Zarab As New OpstChkListBox
    Private lblDatDo As New System.Windows.Forms.Label
    Private WithEvents txtDatDo As New txtGodinaMesec(GreskaProv)
    Private lblDatOd As New System.Windows.Forms.Label
    Private WithEvents txtDatOd As New txtGodinaMesec(GreskaProv)
    Private grboxRabMesto As New System.Windows.Forms.GroupBox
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

End Class
