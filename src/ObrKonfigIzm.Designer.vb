Partial Class ObrKonfigIzm
    Inherits ObrOpst

    Private GreskaProv As New System.Windows.Forms.ErrorProvider
    Private lblPole As New System.Windows.Forms.Label
    Private lblDataType As New System.Windows.Forms.Label
    Private lblVrednostNum As New System.Windows.Forms.Label
    Private lblVrednost As New System.Windows.Forms.Label
    Private lblAkcija As New System.Windows.Forms.Label
    Private lblGolemina As New System.Windows.Forms.Label
    Private WithEvents txtPole As New System.Windows.Forms.TextBox
    Private WithEvents cboDataType As New OpstComboBox(System.Windows.Forms.ComboBoxStyle.DropDown, False)
    Private WithEvents txtGolemina As New System.Windows.Forms.TextBox
    Private WithEvents txtVrednost As New System.Windows.Forms.TextBox
    Private WithEvents txtAkcija As New StrTextBox(1, "DN", False, GreskaProv)
    Private lblInicDat As New System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Protected Overrides Overloads Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
    End Sub

End Class
