Partial Class ObrVnZarSiteRabOdRab
    Inherits wPlata5.ObrOpst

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
        components = New System.ComponentModel.Container
    End Sub

    Private GreskaProv As New System.Windows.Forms.ErrorProvider

    Private lblSifra_Firma As New Label, lblImeFirma As New Label
    Private WithEvents lstSifra_Firma As New wPlata5.OpstBridanoComboBox("Firmi", True, wPlata5.OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)

    Private lblOrgEdOd As New Label, lblImeOrgEdOd As New Label
    Private WithEvents txtOrgEdOd As New wPlata5.BridanoSifra("OrgEd", 6, lblImeOrgEdOd, Nothing)
    Private lblOrgEdDo As New Label, lblImeOrgEdDo As New Label
    Private WithEvents txtOrgEdDo As New wPlata5.BridanoSifra("OrgEd", 6, lblImeOrgEdDo, Nothing)

    Private lblGodMes As New Label
    Private WithEvents txtGodMes As New wPlata5.txtGodinaMesec(GreskaProv)

    Private lblSati As New Label, txtSati As New wPlata5.NumTextBox
    Private lblProcent As New Label, txtProcent As New wPlata5.NumTextBox

End Class
