Partial Class PodgRekapZadrskiOe
    Inherits PodgOpst

    Private GreskaProv As New System.Windows.Forms.ErrorProvider
    Private lblSifra_Firma As New Label
    Private lblIme_Firma As New Label
    Private WithEvents lstSifra_Firma As New OpstBridanoComboBox("Firmi", True)
    Private lblDat As New Label
    Private WithEvents txtDatDo As New txtGodinaMesec(GreskaProv)

    Private lblSif_Zadr As New Label
    Private lblImeZadr As New Label
    Private WithEvents txtZadr As New BridanoSifra("Zadrski", 6, lblImeZadr)

    Private lblSifra_Oe As New Label
    Private lblIme_Oe As New Label
    Private WithEvents lstSifra_Oe As New OpstChkListBox
    Private grboxOe As New System.Windows.Forms.GroupBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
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
