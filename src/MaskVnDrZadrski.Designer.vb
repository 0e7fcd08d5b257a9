Partial Class MaskVnDrZadrski

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        '
        'MaskOperacListaArt
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(840, 365)
        Me.Name = "MaskOperacListaArt"

    End Sub

    Private GreskaProv As New ErrorProvider
    Private lblSif_Rabot As New Label
    Private lblImeRab As New Label
    Private WithEvents txtSif_Rabot As New BridanoSifra("Rabotnik", 6, lblImeRab, Nothing)
    Private lblSif_Firma As New Label
    Private lblIme_Firma As New Label
    Private lblSifra_Firma As New Label
    Private lblSif_Oe As New Label
    Private lblSifra_Oe As New Label
    Private lblIme_Oe As New Label
    Private lblGodMes As New Label
    Private WithEvents txtGodMes As New txtGodinaMesec(GreskaProv)
    Private WithEvents dgVnDrZadrski As DataGridViewBridanoSifra
    Private grboxOsn As New Windows.Forms.GroupBox

End Class
