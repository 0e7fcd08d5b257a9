Partial Class ObrVnAvansiSiteRab
    Inherits ObrOpst

    Private GreskaProv As New ErrorProvider
    Private lblSifra_Firma As New Label
    Private lblImeFirma As New Label
    Private WithEvents lstSifra_Firma As New OpstBridanoComboBox("Firmi", True, _
                                OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Private lblSif_Zadr As New Label
    Private lblIme_Zadr As New Label
    Private WithEvents txtSif_Zadr As New BridanoSifra("Zadrski", 3, lblIme_Zadr, GreskaProv, False)
    Private lblGodMes As New Label
    Private WithEvents txtGodMes As New txtGodinaMesec(GreskaProv)
    Private lblIznos As New Label
    Private WithEvents txtIznos As New NumTextBox
    Private lblOpisIznos As New Label
    Private lblOrgEd As New Label
    Private lblImeOrgEd As New Label
    Private WithEvents txtOrgEd As New BridanoSifra("OrgEd", 6, lblImeOrgEd, Nothing)
    Private lblBrutoNeto As New Label
    Private lblDodBrutoNeto As New Label
    Private WithEvents txtBrutoNeto As New StrTextBox(1, "NB", True, GreskaProv)

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
    End Sub
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
