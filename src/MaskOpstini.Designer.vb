Partial Class MaskOpstini
    Private GreskaProv As New ErrorProvider
    Private lblSifra As Label = New Label
    Private lblIme As Label = New Label
    Private lblDodIme As Label = New Label
    Private lblRed_Dogovor As Label = New Label
    Private lblDodRed_Dog As Label = New Label
    Private WithEvents txtRed_Dogovor As New StrTextBox(1, "DR", True, GreskaProv)
    Private WithEvents txtIme As New StrTextBox(20, "", False, GreskaProv)
    Private lblSifPrim_PD As Label = New Label
    Private WithEvents lstSifPrim_PD As New OpstBridanoComboBox("Primateli", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Private lblSifPrim_PIO As Label = New Label
    Private WithEvents lstSifPrim_PIO As New OpstBridanoComboBox("Primateli", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Private lblSifPrim_Zdr As Label = New Label
    Private WithEvents lstSifPrim_Zdr As New OpstBridanoComboBox("Primateli", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Private lblSifPrim_Vrab As Label = New Label
    Private WithEvents lstSifPrim_Vrab As New OpstBridanoComboBox("Primateli", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Private lblSifPrim_DopolZdr As Label = New Label
    Private WithEvents lstSifPrim_DopolZdr As New OpstBridanoComboBox("Primateli", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Private lblSifPrim_Vodostop As Label = New Label
    Private WithEvents lstSifPrim_Vodostop As New OpstBridanoComboBox("Primateli", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Private lblSifPrim_KomoraRM As Label = New Label
    Private WithEvents lstSifPrim_KomoraRM As New OpstBridanoComboBox("Primateli", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Private lblSifPrim_KomoraDr As Label = New Label
    Private WithEvents lstSifPrim_KomoraDr As New OpstBridanoComboBox("Primateli", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Private lblOzn_FZO As Label = New Label
    Private lblOzn_PD As Label = New Label
    Private lblSifra_Grad As Label = New Label
    Private lblImeGrad As Label = New Label
    Private WithEvents txtSifra_Grad As BridanoSifra = New BridanoSifra("Grad", 5, lblImeGrad, GreskaProv)

    Private WithEvents txtOzn_FZO As New StrTextBox(10, "", True, Nothing)
    Private WithEvents txtOzn_PD As New StrTextBox(10, "", True, Nothing)
    Private grboxOsn As New System.Windows.Forms.GroupBox

    Private WithEvents txtSifra As Kluc

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        ' 
        'MaskTarifi
        ' 
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(656, 365)
        Me.Name = "MaskTarifi"

    End Sub

#End Region
End Class
