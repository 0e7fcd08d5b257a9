Partial Class MaskVlIzlRab
    Private lblSifra_Rab As New Label, lblDat As New Label, lblDatum As New Label, lblKod As New Label, lblSo_Ured As New Label, lblImeRab As New Label
    Private GreskaProv As New ErrorProvider
    Private WithEvents txtSifra_Rab As New BridanoSifra("Rabotnik", 8, lblImeRab, GreskaProv), txtDatum As New DatumTextBox(True, False)
    Private WithEvents txtKod As New StrTextBox(1, "DN", True, GreskaProv)
    Private lblPoraka As New Label, lblOpisKod As New Label, lblKod1 As New Label
    Private WithEvents txtkod1 As New StrTextBox(1, "SPN", False, GreskaProv)
    Private picOK As New PictureBox, picNOK As New PictureBox
    Private grboxOsn As New GroupBox
    'Component Designer defined variables
    Private components As System.ComponentModel.IContainer

    'Form overrides dispose to clean up the component list.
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
        'MaskKObj
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(656, 365)
        Me.Name = "MaskKObj"

    End Sub

End Class
