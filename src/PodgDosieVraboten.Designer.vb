Partial Class PodgDosieVraboten
    Inherits wPlata5.PodgOpst

    Private lblDatum_Od As New Label
    Private lblDatum_Do As New Label
    Private WithEvents txtDatum_Od As New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema) 'Datum
    Private WithEvents txtDatum_Do As New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema) 'Datum

    Private lblSifra_Rab As New Label
    Private lblImeRab As New Label
    Private WithEvents txtSifra_Rab As New BridanoSifra("Rabotnik", 6, lblImeRab, Nothing) 'Sifra (podatok vo rab.sif.) 

    Private lblIgnDat As New Label
    Private WithEvents chIgnDat As New OpstCheckBox()

    Private lblRabVreme As New Label
    Private WithEvents chRabVreme As New OpstCheckBox() 'Rabotno vreme treba da bide presmetano

    Private lblBezEval As New Label
    Private WithEvents chBezEval As New OpstCheckBox() 'Bez evaluacija

    Private lblPodrDatum As New Label
    Private WithEvents chPodrDatum As New OpstCheckBox() 'Podredi po datum

    Private lblBezStaz As New Label
    Private WithEvents chBezStaz As New OpstCheckBox() 'Bez stazista

    Private GreskaProv As New ErrorProvider
    Private lblPoraka As New Label

    'Form overrides dispose to clean up the component list.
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        '
        'MaskFirmi
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(656, 365)
        Me.Name = "MaskFirmi"

    End Sub

End Class
