Partial Class ObrPriprPodMPPP
    Inherits ObrOpst

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private GreskaProv As New System.Windows.Forms.ErrorProvider
    Dim lblSifra_Firma As New System.Windows.Forms.Label
    Dim lblImeFirma As New System.Windows.Forms.Label
    Private WithEvents lstSifra_Firma As New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Dim lblObvrska As New System.Windows.Forms.Label
    Private WithEvents txtVidObvrska As New OpstTextBox
    Dim lblPocOdRbr As New System.Windows.Forms.Label
    Private WithEvents txtPocOdRbr As New OpstTextBox
    Dim lblSifra_RabOd As New System.Windows.Forms.Label
    Dim lblImeRabOd As New System.Windows.Forms.Label
    Private WithEvents txtSifra_RabOd As New BridanoSifra("Rabotnik", 5, lblImeRabOd, GreskaProv, True)
    Dim lblSifra_RabDo As New System.Windows.Forms.Label
    Dim lblImeRabDo As New System.Windows.Forms.Label
    Private WithEvents txtSifra_RabDo As New BridanoSifra("Rabotnik", 5, lblImeRabDo, GreskaProv, True)
    Dim lblMesec As New System.Windows.Forms.Label
    Private WithEvents txtMesec As New txtGodinaMesec(GreskaProv)

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub

End Class
