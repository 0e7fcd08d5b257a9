Partial Public Class ObrKnizPlata
    Inherits ObrOpst

#Region " Windows Form Designer generated code "

    Private GreskaProv As New ErrorProvider
    Private lblSifra_Firma As New Label
    Private lblImeFirma As New Label
    Private WithEvents lstSifra_Firma As New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Private lblSifra_Nal As New Label
    Private lblBrNal As New Label

    Private lblPecati As New Label

    Private lblImeNal As New Label
    Private WithEvents txtBrNal As New NumTextBox(NumTextBox.FormatirackiOpcii.NulaKakoBlank)
    Private WithEvents txtSifNal As New BridanoSifra("TipNal", 3, lblImeNal, GreskaProv)
    Private WithEvents chPecati As New OpstCheckBox

    Private WithEvents grOsn As New System.Windows.Forms.GroupBox
    Private lblGodMes As New System.Windows.Forms.Label
    Private WithEvents txtGodMes As New txtGodinaMesec(GreskaProv)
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

#End Region

End Class
