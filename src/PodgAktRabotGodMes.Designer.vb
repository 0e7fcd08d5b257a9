Partial Class PodgAktRabotGodMes
    Inherits PodgOpst

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private GreskaProv As New System.Windows.Forms.ErrorProvider
    Private lblSifra_Firma As New System.Windows.Forms.Label
    Private lblIme_Firma As New System.Windows.Forms.Label
    Private WithEvents lstSifra_Firma As New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Private lblSifra_Oe As New System.Windows.Forms.Label
    Private lblIme_Oe As New System.Windows.Forms.Label
    Private WithEvents lstSifra_Oe As New OpstChkListBox
    Private lblGodMes As New System.Windows.Forms.Label
    Private WithEvents txtGodMes As New txtGodinaMesec(GreskaProv)
    Private grboxOrgEd As New System.Windows.Forms.GroupBox
    Private grBoxPodred As New System.Windows.Forms.GroupBox
    Private btnSifra As New OpstRadioButton
    Private btnIme As New OpstRadioButton
    Private lblBlankoLista As New System.Windows.Forms.Label
    Private chBlankoLista As New OpstCheckBox
    Private lblZbirno As New System.Windows.Forms.Label
    Private WithEvents chZbirno As New OpstCheckBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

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
