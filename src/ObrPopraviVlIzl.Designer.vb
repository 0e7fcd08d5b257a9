Partial Class ObrPopraviVlIzl
    Private GreskaProv As New ErrorProvider
    Private grboxOsn As New GroupBox
    Private WithEvents cmdPrik As New Button
    Private lblDatOd As New Label
    Private txtDatOd As New DatumTextBox
    Private lblDatDo As New Label
    Private txtDatDo As New DatumTextBox
    Private lblSifra_Rab As New Label
    Private lblImeRab As New Label
    Private WithEvents txtSifra_Rab As New BridanoSifra("Rabotnik", 6, lblImeRab, GreskaProv, True)
    Private lblOpisKodovi As New Label
    Private WithEvents lstStavki As NasLstEd
    Private txtDatumVreme As New OpstTextBox
    Private WithEvents txtKod As New StrTextBox(1, "DZIVSP", False, Nothing)
    Private WithEvents txtCepnat As New StrTextBox(1, "DN", False, Nothing)
    Private lblSifZa As New Label

    Private components As System.ComponentModel.IContainer

    'Free up used resources
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
        components = New System.ComponentModel.Container
    End Sub
End Class
