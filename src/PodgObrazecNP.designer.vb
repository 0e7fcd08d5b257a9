Partial Class PodgObrazecNP
    Inherits wPlata5.PodgOpst

#Region "Windows Form Designer generated code "
    'Предупредување: Следнава процедура е потребна за Windows Form Designer-от
    'Може да се менува користејќи го Windows Form Designer.  
    'Не менувај го со уредувачот за кодови.
    Private GreskaProv As New System.Windows.Forms.ErrorProvider
    Private grBoxKojNp As New System.Windows.Forms.GroupBox
    Private lblSif_Rabot As New System.Windows.Forms.Label
    Private lblSif_Firma As New System.Windows.Forms.Label
    Private lblIme_Rabot As New System.Windows.Forms.Label
    Private lblIme_Firma As New System.Windows.Forms.Label
    Private lblFirma As New System.Windows.Forms.Label
    Private WithEvents txtRabot As New wPlata5.BridanoSifra("Rabotnik", 6, lblIme_Rabot, GreskaProv)
    Private WithEvents lstSifra_Firma As New wPlata5.OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Private lblGodMes As New System.Windows.Forms.Label
    Private WithEvents txtGodMes As New wPlata5.txtGodinaMesec(GreskaProv)
    Private btnNp1 As New wPlata5.OpstRadioButton
    Private btnNp1_1 As New wPlata5.OpstRadioButton
    Private btnNp2 As New wPlata5.OpstRadioButton
    Private btnNp3 As New wPlata5.OpstRadioButton
    Private lblSif_Zarab As New System.Windows.Forms.Label
    Private lblIme_Zarab As New System.Windows.Forms.Label
    Private WithEvents lstSif_Zarab As New wPlata5.OpstChkListBox
    Private grboxZarab As New System.Windows.Forms.GroupBox
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        '
        'PodgObrazecNP
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(656, 365)
        Me.Name = "PodgObrazecNP"

    End Sub
#End Region

End Class
