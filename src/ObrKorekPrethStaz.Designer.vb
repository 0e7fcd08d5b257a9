Partial Class ObrKorekPrethStaz
    Inherits ObrOpst

    Private GreskaProv As New System.Windows.Forms.ErrorProvider

    Private lblSifra_Firma As New System.Windows.Forms.Label
    Private lblImeFirma As New System.Windows.Forms.Label
    Private WithEvents lstSifra_Firma As New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)

    Private lblIme_RabOd As New System.Windows.Forms.Label
    Private lblSifra_RabOd As New System.Windows.Forms.Label
    Private WithEvents txtSifra_RabOd As New BridanoSifra("Rabotnik", 5, lblIme_RabOd, GreskaProv, True)
    Private lblIme_RabDo As New System.Windows.Forms.Label
    Private lblSifra_RabDo As New System.Windows.Forms.Label
    Private WithEvents txtSifra_RabDo As New BridanoSifra("Rabotnik", 5, lblIme_RabDo, GreskaProv, True)

    Private lblSifra_Oe As New System.Windows.Forms.Label
    Private lblImeOe As New System.Windows.Forms.Label
    Private txtSifra_Oe As New BridanoSifra("OrgEd", 6, lblImeOe, GreskaProv, True)

    Private lblPretSati As New System.Windows.Forms.Label
    Private lblImePretSati As New System.Windows.Forms.Label
    Private lblImeIznos As New System.Windows.Forms.Label
    Private lblIznos As New System.Windows.Forms.Label
    Private lblImeIzn_Bruto As New System.Windows.Forms.Label
    Private lblIzn_Bruto As New System.Windows.Forms.Label

    Private grboxOsn As New System.Windows.Forms.GroupBox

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
