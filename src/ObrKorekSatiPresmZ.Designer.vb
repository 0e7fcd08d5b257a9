Partial Class ObrKorekSatiPresmZ
    Inherits ObrOpst

    Private GreskaProv As New ErrorProvider

    Private lblSifra_Firma As New Label
    Private lblImeFirma As New Label
    Private WithEvents lstSifra_Firma As New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Private lblMesec As New Label
    Private WithEvents txtMesec As New txtGodinaMesec(GreskaProv)

    Private lblIme_Rab As New Label
    Private lblSifra_Rab As New Label
    Private WithEvents txtSifra_Rab As New BridanoSifra("Rabotnik", 5, lblIme_Rab, GreskaProv, True)
    Private lblSif_Zarab As New Label
    Private lblIme_Zarab As New Label
    Private WithEvents txtSif_Zarab As New BridanoSifra("Zarab", 3, lblIme_Zarab, GreskaProv, False)
    Private lblSati As New Label
    Private txtSati As New NumTextBox

    Private lblBrPrijava As New Label
    Private WithEvents txtBrPrijava As New OpstTextBox
    Private lblPretSati As New Label
    Private lblImePretSati As New Label
    Private lblImeIznos As New Label
    Private lblIznos As New Label
    Private lblImeIzn_Bruto As New Label
    Private lblIzn_Bruto As New Label

    Private grboxOsn As New GroupBox

    'Required by the Windows Form Designer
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
        components = New System.ComponentModel.Container
    End Sub

End Class
