Partial Class PodgFileTrezor
	Inherits wPlata5.PodgOpst

#Region " Windows Form Designer generated code "

    Private GreskaProv As New ErrorProvider
    Private lblSifra_Firma As New Label
    Private lblOpis2 As New Label
    Private lblIme_Firma As New Label
    Private WithEvents lstSifra_Firma As New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)

    Private lblFolio As New Label
    Private WithEvents txtFolio As New OpstTextBox

    Private lblDat As New Label
    Private WithEvents txtDatDo As New txtGodinaMesec(GreskaProv)

    Private lblDatum As New Label
    Private lblIdentif As New Label
    Private lblBrCiklus As New Label
    Private WithEvents txtDatum As New DatumTextBox
    Private WithEvents txtIdentif As New StrTextBox(3, "", False, Nothing)
    Private WithEvents txtbrCiklus As New NumTextBox

    Private lblOpc As New Label
    Private lblOpcOpis As New Label
    Private WithEvents txtOpc As New StrTextBox(1, "123456", False, Nothing)
    Private WithEvents txtOpis2 As New StrTextBox(0, "", False, Nothing)

    Private lblVolonteri As New Label
    Private WithEvents chVolonteri As New OpstCheckBox

    'Form overrides dispose to clean up the component list.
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
