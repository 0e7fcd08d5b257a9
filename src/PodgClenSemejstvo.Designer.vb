Partial Class PodgClenSemejstvo
    Inherits wPlata5.PodgOpst

    Private lblSif_Rabot As New Label
    Private lblImeRab As New Label
    Private GreskaProv As New ErrorProvider
    Private WithEvents txtSif_Rabot As New BridanoSifra("Rabotnik", 6, lblImeRab, GreskaProv)
    Private lblOrgEd As New Label
    Private lblImeOrgEd As New Label
    Private WithEvents txtOrgEd As New BridanoSifra("OrgEd", 6, lblImeOrgEd, Nothing, False)
    Private lblPol As New Label
    Private lblDodPol As New Label
    Private WithEvents txtPol As New StrTextBox(1, "M@`Z ", True, Nothing)
    Private lblGodiniDo As New Label
    Private lblOpisGodiniDo As New Label
    Private WithEvents txtGodiniDo As New NumTextBox()

    Private lblSifra_Firma As New Label
    Private lblIme_Firma As New Label
    Private WithEvents lstSifra_Firma As New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)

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
