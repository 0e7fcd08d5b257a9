Partial Class PodgDanociZaKnizi
    Inherits wPlata5.PodgOpst

    Private GreskaProv As New ErrorProvider
    Private lblSifra_Firma As New Label
    Private lblIme_Firma As New Label
    Private WithEvents lstSifra_Firma As New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Private lblDat As New Label()
    Private WithEvents txtGodMes As New txtGodinaMesec(GreskaProv)

    Private lblSifra_Oe As New Label
    Private lblIme_Oe As New Label
    Private WithEvents lstSifra_Oe As New OpstChkListBox
    Private grboxOe As New GroupBox

    Private lblDaliRabot As New Label
    Private WithEvents chDaliRabot As New OpstCheckBox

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
