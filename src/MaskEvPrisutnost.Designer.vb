Partial Class MaskEvPrisutnost

    Private lblSifra_Rab As New System.Windows.Forms.Label
    Private lblImeRab As New System.Windows.Forms.Label
    Private lblDatum_Od As New System.Windows.Forms.Label
    Private lblDatum_Do As New System.Windows.Forms.Label
    Private lblKod As New System.Windows.Forms.Label
    Private lblOpisKod As New System.Windows.Forms.Label
    Private lblKoef As New System.Windows.Forms.Label
    Private lblKomentar As New System.Windows.Forms.Label

    Private GreskaProv As New System.Windows.Forms.ErrorProvider
    Private WithEvents txtSifra_Rab As New BridanoSifra("Rabotnik", 6, lblImeRab, GreskaProv)
    Private WithEvents txtDatum_Od As New wPlata5.DatumTextBox(True, True)
    Private WithEvents txtDatum_Do As New wPlata5.DatumTextBox(True, True)
    Private WithEvents txtkod As New wPlata5.StrTextBox(1, "EFGOSPNBX", False, GreskaProv)
    Private WithEvents txtKomentar As New wPlata5.StrTextBox(50, "", True, GreskaProv)
    Private WithEvents txtkoef As New wPlata5.NumTextBox
    Private WithEvents cmdObjStrana As New System.Windows.Forms.Button

    Private grboxOsn As New System.Windows.Forms.GroupBox
    Private grboxDrPod As New System.Windows.Forms.GroupBox

#Region " Windows Form Designer generated code "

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
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(656, 365)
        Me.Name = "MaskEvPrisutnost"

    End Sub

#End Region

End Class
