Partial Public Class MaskResenijaVrab
    Inherits wPlata5.MaskOpst

#Region " Windows Form Designer generated code "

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
        'MaskKObj
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(656, 365)
        Me.Name = "MaskKObj"

    End Sub

#End Region
#Region " Deklaracija na kontroli"

    Private GreskaProv As System.Windows.Forms.ErrorProvider = New System.Windows.Forms.ErrorProvider

    Private WithEvents bTimer As System.Timers.Timer = New System.Timers.Timer(10000)

    Private lblBroj_Resenie As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private lblDatum As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private lblSif_Rabot As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private lblSif_TipResVrab As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private lblZabeleska As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private lblFile_Resenije As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private lblDatum_Od As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private lblDatum_OdRR As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private lblDatum_Do As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private lblDatum_DoRR As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private lblZa_Godina As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private lblRabMesto As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private lblSif_RabMes As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private lblSif_RabMesNov As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private lblSif_RabMesOpis As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private WithEvents txtSif_RabMesNov As BridanoSifra = New BridanoSifra("RabMesta", 6, lblSif_RabMesOpis, GreskaProv)
    Private lblIme_Oe As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private lblSifra_Oe As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private lblIme_OeNov As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private lblSifra_OeNov As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private WithEvents txtSifra_OeNov As BridanoSifra = New BridanoSifra("OrgEd", 6, lblIme_OeNov, GreskaProv)
    Private lblImeProgram As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private lblSif_Progr As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private lblImeProgramNov As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private lblSif_ProgrNov As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private WithEvents txtSif_ProgrNov As BridanoSifra = New BridanoSifra("Programi", 6, lblImeProgramNov, True, GreskaProv)
    Private lblDog_Brutoplata As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private lblDog_BrutoplataNov As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private lblDog_BrutoplataIznos As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private lblDenari As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private WithEvents txtDog_BrutoplataNov As NumTextBox = New NumTextBox
    Private lblOe As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private lblImeOe As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private lblRabMes As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private lblImeRabMes As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private lblDogPlata As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private lblDogPlataIznos As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private lblBrojDogovor As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private lblStsRabMesto As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private lblImeStsRabMes As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private WithEvents txtBrojDogovor As StrTextBox = New StrTextBox(10, "", True, GreskaProv)
    Private lblIme_StsRabMesto As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private lblSif_StsRabMes As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private lblIme_StsRabMesNov As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private lblSif_StsRabMesNov As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private WithEvents txtSif_StsRabMesNov As BridanoSifra = _
        New BridanoSifra("StsRabMesto", 6, lblIme_StsRabMesNov, True, GreskaProv)
    Private lblRabMesPres As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private lblImeRabMesPres As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private lblza_godinaPres As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private WithEvents txtZa_GodinaPres As NumTextBox = New NumTextBox(4)
    Private lblTip As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private lblTipRes As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private lblTemp_Resenie As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private lblIme As System.Windows.Forms.Label = New System.Windows.Forms.Label
    Private lblOpisTip As System.Windows.Forms.Label = New System.Windows.Forms.Label


    Private WithEvents txtBroj_Resenie As Kluc
    Private WithEvents txtDatum As DatumTextBox = New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)
    Private WithEvents txtSif_Rabot As BridanoSifra = New BridanoSifra("Rabotnik", 6, lblIme, GreskaProv)
    Private WithEvents txtFile_Resenie As StrTextBox = New StrTextBox(10, "", False, GreskaProv)
    Private WithEvents txtDatum_Od As DatumTextBox = New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)
    Private WithEvents txtDatum_Do As DatumTextBox = New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)
    Private WithEvents txtZa_Godina As NumTextBox = New NumTextBox(4)
    Private WithEvents txtZabeleska As OpstTextBoxMulti = New OpstTextBoxMulti(UnvMulti.Tastaturi.MK)
    Private WithEvents cmdResGodOdmor As System.Windows.Forms.Button = New System.Windows.Forms.Button
    Private WithEvents cmdResRabMes As System.Windows.Forms.Button = New System.Windows.Forms.Button
    Private WithEvents cmdResOE As System.Windows.Forms.Button = New System.Windows.Forms.Button
    Private WithEvents cmdResProgram As System.Windows.Forms.Button = New System.Windows.Forms.Button
    Private WithEvents cmdResDogBrPlata As System.Windows.Forms.Button = New System.Windows.Forms.Button
    Private WithEvents cmdDogRab As System.Windows.Forms.Button = New System.Windows.Forms.Button
    Private WithEvents cmdResStatus As System.Windows.Forms.Button = New System.Windows.Forms.Button
    Private WithEvents cmdResPrestanok As System.Windows.Forms.Button = New System.Windows.Forms.Button
    Private WithEvents cmdopomena As System.Windows.Forms.Button = New System.Windows.Forms.Button
    Private WithEvents lstTip As OpstBridanoComboBox = New OpstBridanoComboBox("TipResenijaVrab", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)

    Private lblPoraka As Label = New System.Windows.Forms.Label
    Private picOK As PictureBox = New System.Windows.Forms.PictureBox
    Private picNOK As PictureBox = New System.Windows.Forms.PictureBox
    Private grboxOsn As System.Windows.Forms.GroupBox = New System.Windows.Forms.GroupBox
    Private grOdmor As System.Windows.Forms.GroupBox = New System.Windows.Forms.GroupBox
    Private grPlata As System.Windows.Forms.GroupBox = New System.Windows.Forms.GroupBox
    Private grRM As System.Windows.Forms.GroupBox = New System.Windows.Forms.GroupBox
    Private grOE As System.Windows.Forms.GroupBox = New System.Windows.Forms.GroupBox
    Private grProgr As System.Windows.Forms.GroupBox = New System.Windows.Forms.GroupBox
    Private grDatumi As System.Windows.Forms.GroupBox = New System.Windows.Forms.GroupBox
    Private grDogRab As System.Windows.Forms.GroupBox = New System.Windows.Forms.GroupBox
    Private grStatus As GroupBox = New System.Windows.Forms.GroupBox
    Private grPrestanok As GroupBox = New System.Windows.Forms.GroupBox
    Private grOpomena As GroupBox = New System.Windows.Forms.GroupBox

    Private lblDatPraz As Label = New System.Windows.Forms.Label
    Private WithEvents chDatPraz As OpstCheckBox = New OpstCheckBox
#End Region

End Class
