Partial Class MaskKritEvalRab
    Inherits wPlata5.MaskOpst

    Private GreskaProv As New System.Windows.Forms.ErrorProvider
    Private lblSifra As New System.Windows.Forms.Label
    Private lblIme As New System.Windows.Forms.Label
    Private lblTip As New System.Windows.Forms.Label
    Private lblSkrImeKritEval As New System.Windows.Forms.Label
    Private lblDozvVredC As New System.Windows.Forms.Label
    Private lblDozvVredNOd As New System.Windows.Forms.Label
    Private lblDozvVredNDo As New System.Windows.Forms.Label
    Private lblOpis As New System.Windows.Forms.Label
    Private lbltemp As New System.Windows.Forms.Label
    Private lblA As New System.Windows.Forms.Label
    Private WithEvents txtIme As New StrTextBox(50, , , GreskaProv)
    Private WithEvents txtTip As New StrTextBox(1, "DCI", True, GreskaProv)
    Private WithEvents txtSkrImeKritEval As New StrTextBox(10, , True, GreskaProv)
    Private WithEvents txtDozvVredC As New OpstTextBoxMulti
    Private WithEvents txtDozvVredNOd As New NumTextBox
    Private WithEvents txtDozvVredNDo As New NumTextBox
    Private grboxOsn As New System.Windows.Forms.GroupBox
    Private WithEvents txtSifra As Kluc

    'Required by the Windows Form Designer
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
    'It can be modified using the Windows Form Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        '
        'MaskKritEvalRab
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(656, 365)
        Me.Name = "MaskKritEvalRab"

    End Sub

End Class
