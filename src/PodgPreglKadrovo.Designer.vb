Partial Class PodgPreglKadrovo

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private GreskaProv As New ErrorProvider
    'Deklariranje na kontrolite

    Private lblSifra_Firma As New Label  'labela za atributot grupa
    Private lblIme_Firma As New Label  'labela za atributot grupa

    Private WithEvents lstSifra_Firma As New OpstChkListBox

    Private lblSif_StrSprema As New Label  'labela za atributot grupa
    Private lblIme_StrSprema As New Label  'labela za atributot grupa

    Private WithEvents lstSif_StrSprema As New OpstChkListBox

    Private lblSif_RabMesto As New Label  'labela za atributot grupa
    Private lblIme_RabMesto As New Label  'labela za atributot grupa

    Private WithEvents lstSif_RabMesto As New OpstChkListBox

    Private lblSif_Obraz As New Label  'labela za atributot grupa
    Private lblIme_Obraz As New Label  'labela za atributot grupa

    Private WithEvents lstSif_Obraz As New OpstChkListBox

    Private lblSif_StsRabMesto As New Label  'labela za atributot grupa
    Private lblIme_StsRabMesto As New Label  'labela za atributot grupa

    Private WithEvents lstSif_StsRabMesto As New OpstChkListBox

    Private lblSifra_Ban As New Label  'labela za atributot grupa
    Private lblIme_Banka As New Label  'labela za atributot grupa

    Private WithEvents lstSifra_Banka As New OpstChkListBox

    Private lblSif_Opstina As New Label  'labela za atributot grupa
    Private lblIme_Opstina As New Label  'labela za atributot grupa

    Private WithEvents lstSif_Opstina As New OpstChkListBox

    Private lblSifra_Oe As New Label  'labela za atributot grupa
    Private lblIme_Oe As New Label  'labela za atributot grupa

    Private WithEvents lstSifra_Oe As New OpstChkListBox

    Private lblRabotnik As New Label
    Private lblIme_Rabotnik As New Label
    Private WithEvents lstRabotnik As New OpstChkListBox

    Private lblPol As New Label
    Private WithEvents lstPol As New OpstChkListBox

    Private lblVozD As New Label
    Private WithEvents lstVozD As New OpstChkListBox

    Private lblDanok As New Label
    Private WithEvents lstDanok As New OpstChkListBox

    Private lblVer As New Label
    Private WithEvents lstVer As New OpstChkListBox

    Private lblJazik As New Label
    Private WithEvents lstJazik As New OpstChkListBox

    Private WithEvents MojTabOsnPod As New OpstEdenTabPage("", TipoviEkrani.Podg)
    Private WithEvents MojTabVtor As New OpstEdenTabPage("", TipoviEkrani.Podg)

    Private grboxOsn, grboxDrugo, grboxTreto As New GroupBox
    Private grboxDodatno1, grboxDodatno2, grboxDodatno3, grboxDodatno4 As New GroupBox

    Private grboxFirma As New GroupBox
    Private grboxStrSprema As New GroupBox
    Private grboxRabMesto As New GroupBox
    Private grboxObazovanie As New GroupBox
    Private grboxStsRabMesto As New GroupBox
    Private grboxTipRes As New GroupBox
    Private grboxOpstina As New GroupBox
    Private grboxPrikazi As New GroupBox
    Private grboxOpsitna As New GroupBox
    Private grboxOe As New GroupBox
    Private grboxPol As New GroupBox

    Private grboxDanok As New GroupBox
    Private grboxVeroispoved As New GroupBox
    Private grboxVozDozv As New GroupBox

    Private grboxJazik As New GroupBox

    Private lblRabOdnos As New Label
    Private lblOpisRabOdnos As New Label
    Private WithEvents txtRabOdnos As New StrTextBox(1, "SND", False, Nothing)
    Private lblSifra_rab As New Label
    Private lblImeRab As New Label
    Private WithEvents txtSifra_Rab As New BridanoSifra("Rabotnik", 8, lblImeRab, GreskaProv)

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(656, 365)
        Me.Name = "PodgPreglKadrovo"
    End Sub

End Class
