Partial Class PodgEvalRabot
    Inherits PodgOpst

    Private lblSifra As New System.Windows.Forms.Label
    Private lblOcenaC As New System.Windows.Forms.Label
    Private lblOcenaN As New System.Windows.Forms.Label

    Private lblDatum_Eval As New System.Windows.Forms.Label
    Private lblDatum_Do As New System.Windows.Forms.Label
    Private lblImeRab As New System.Windows.Forms.Label

    Private WithEvents txtDatum_Eval As New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)
    Private GreskaProv As New System.Windows.Forms.ErrorProvider
    Private WithEvents txtSifra As New BridanoSifra("Rabotnik", 6, lblImeRab, GreskaProv)
    Private WithEvents txtOcenaN As New NumTextBox(NumTextBox.FormatirackiOpcii.OstaviNula)
    Private WithEvents txtOcenaC As New StrTextBox(50, "", True, Nothing)

    Private WithEvents txtDatum_Do As New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)

    Private lblOrgEd As New System.Windows.Forms.Label
    Private lblImeOrgEd As New System.Windows.Forms.Label
    Private WithEvents txtOrgEd As New BridanoSifra("OrgEd", 6, lblImeOrgEd, Nothing, False)

    Protected WithEvents cmdNapred As New System.Windows.Forms.Button
    Protected WithEvents cmdNazad As New System.Windows.Forms.Button

    Protected WithEvents cmdPrv As New System.Windows.Forms.Button
    Protected WithEvents cmdPosleden As New System.Windows.Forms.Button

    Private lblSifra_Firma As New System.Windows.Forms.Label
    Private lblIme_Firma As New System.Windows.Forms.Label
    Private WithEvents lstSifra_Firma As New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)

    Private lblFiltriraj As New System.Windows.Forms.Label
    Private WithEvents chFiltriraj As New OpstCheckBox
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
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(656, 365)
        Me.Name = "MaskFirmi"

    End Sub

End Class
