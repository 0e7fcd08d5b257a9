Partial Class PodgGodPrijava
	Inherits wPlata5.PodgOpst

#Region " Windows Form Designer generated code "

    Private GreskaProv As New ErrorProvider
    Private lblSif_Firma As New Label
    Private lblIme_Firma As New Label
    Private lblFirma As New Label
    Private WithEvents lstSifra_Firma As New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)

    Private lblDat As New Label
    Private WithEvents txtDatOd As New txtGodinaMesec(GreskaProv)
    Private lblDat1 As New Label
    Private WithEvents txtDatDo As New txtGodinaMesec(GreskaProv)

    Private lblSifra_Oe As New Label
    Private lblImeOe As New Label
    Private txtSifra_Oe As New BridanoSifra("OrgEd", 6, lblImeOe, GreskaProv, True)

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        '
        'PodgGodPrijava
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(656, 365)
        Me.Name = "PodgGodPrijava"
    End Sub

#End Region

End Class
