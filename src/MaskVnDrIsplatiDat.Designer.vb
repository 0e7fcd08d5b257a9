Option Strict Off
Option Explicit On 
Partial Class MaskVnDrIsplatiDat
    Inherits wPlata5.MaskOpst
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

        If TekParam.ImaProgrami = "D" Then
            Sirina = 940
        End If

        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(Sirina + 220, 365)
        Me.Name = "MaskOperacListaArt"

    End Sub
    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Private components As System.ComponentModel.IContainer
    Dim GreskaProv As New ErrorProvider
    Private lblSif_Rabot As New Label
    Private lblImeRab As New Label
    Private WithEvents txtSif_Rabot As New BridanoSifra("Rabotnik", 6, lblImeRab, Nothing)
    Private lblSif_Firma As New Label
    Private lblIme_Firma As New Label
    Private lblSifra_Firma As New Label
    Private lblSif_Oe As New Label
    Private lblSifra_Oe As New Label
    Private lblIme_Oe As New Label
    Private lblGodMes As New Label
    Private WithEvents txtGodMes As New txtGodinaMesec(GreskaProv)
    Private lblSif_Isplata As New Label
    Private lblVid_Isplata As New Label
    Private WithEvents txtSif_Isplata As New BridanoSifra("Isplati", 2, lblVid_Isplata, GreskaProv)
    Private WithEvents dgVnDrIsplatiDat As DataGridViewBridanoSifra
    Private grboxOsn As New GroupBox
    Private lblImeIznosBruto As New Label
    Private lblIznosBruto As New Label
    Private lblImeIznosNeto As New Label
    Private lblIznosNeto As New Label
    Private lblImeIznosPD As New Label
    Private lblIznosPd As New Label
    Private lblOpis As New Label
    Private WithEvents txtOpis As New StrTextBox(200, "", True, Nothing)
#End Region
End Class
