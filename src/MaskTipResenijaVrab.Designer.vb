Partial Class MaskTipResenijaVrab

    Private GreskaProv As New ErrorProvider()

    Private lblSifra As New System.Windows.Forms.Label
    Private lblIme As New System.Windows.Forms.Label
    Private lblTemp As New System.Windows.Forms.Label
    Private lblResenie As New System.Windows.Forms.Label
    Private lblTip As New System.Windows.Forms.Label
    Private lblTipRes As New System.Windows.Forms.Label
    Private lblTek_GodMes_Pres As New System.Windows.Forms.Label
    Private WithEvents txtIme As New wPlata5.StrTextBox(30, "", False, GreskaProv)
    Private WithEvents txtTemp_File As New wPlata5.OpstTextBox
    Private WithEvents txtTip As New wPlata5.StrTextBox(1, "MDGERSPBO", False, GreskaProv)
    Private WithEvents txtTek_GodMes_Pres As New txtGodinaMesec(GreskaProv)
    Private WithEvents txtResenie_File As New OpstTextBox
    Private grboxOsn As New System.Windows.Forms.GroupBox
    Private WithEvents txtSifra As wPlata5.Kluc
    Private WithEvents cmdBrowseTemp As New System.Windows.Forms.Button
    Private WithEvents cmdBrowseResenie As New System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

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
        'MaskArt
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(656, 365)
        Me.Name = "MaskArt"

    End Sub

End Class
