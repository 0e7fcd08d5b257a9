Partial Class PodgPotvrda
    Inherits PodgOpst

#Region " Windows Form Designer generated code "

    Dim GreskaProv As New ErrorProvider

    Dim lblSif_Rabot As New Label, lblSif_Firma As New Label
    Dim lblFile_Potvrda As New Label, lblZabeleska As New Label
    Dim lblIme_Rabot As New Label, lblIme_Firma As New Label
    Dim lblFirma As New Label, lblDat As New Label, lblDat1 As New Label

    Private WithEvents txtRabot As New BridanoSifra("Rabotnik", 6, lblIme_Rabot, GreskaProv)
    Private WithEvents lstSifra_Firma As New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Private WithEvents txtDatOd As New txtGodinaMesec(GreskaProv)
    Private WithEvents txtDatDo As New txtGodinaMesec(GreskaProv)
    Private WithEvents txtZabeleska As New OpstTextBoxMulti(UnvMulti.Tastaturi.MK)
    Private WithEvents txtFile_Potvrda As New StrTextBox(10, "", False, GreskaProv)
    Private WithEvents cmdPotvrdaPlata As New Button
    Private WithEvents grBoxOsn As New GroupBox

    Dim grBoxPodred As New GroupBox
    Dim btnVkupno As New OpstRadioButton, btnPoMeseci As New OpstRadioButton

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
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
        'MaskResenijaVrab
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(656, 365)
        Me.Name = "MaskResenijaVrab"

    End Sub


#End Region

End Class
