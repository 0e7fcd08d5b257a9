Partial Class ObrPresmPlata
    Private GreskaProv As New ErrorProvider

    Private lblSifra_Firma As New Label
    Private lblImeFirma As New Label
    Private WithEvents lstSifra_Firma As New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)

    Private lblSifra_RabOd As New Label
    Private lblImeRabOd As New Label
    Private WithEvents txtSifra_RabOd As New BridanoSifra("Rabotnik", 5, lblImeRabOd, GreskaProv, True)
    Private lblSifra_RabDo As New Label
    Private lblImeRabDo As New Label
    Private WithEvents txtSifra_RabDo As New BridanoSifra("Rabotnik", 5, lblImeRabDo, GreskaProv, True)

    Private lblMesec As New Label
    Private WithEvents txtMesec As New txtGodinaMesec(GreskaProv)

    Private lblSifra_OeOd As New Label
    Private lblImeOeOd As New Label
    Private txtSifra_OeOd As New BridanoSifra("OrgEd", 6, lblImeOeOd, GreskaProv, True)
    Private lblSifra_OeDo As New Label
    Private lblImeOeDo As New Label
    Private txtSifra_OeDo As New BridanoSifra("OrgEd", 6, lblImeOeDo, GreskaProv, True)

    Private grboxOsn As New GroupBox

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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
    End Sub
End Class
