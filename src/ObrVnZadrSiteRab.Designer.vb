Partial Public Class ObrVnZadrSiteRab
	Inherits wPlata5.ObrOpst
    Private lblSifra_Firma As System.Windows.Forms.Label
    Private lblImeFirma As System.Windows.Forms.Label
    Private WithEvents lstSifra_Firma As OpstBridanoComboBox
	Private lblSif_Zadr As System.Windows.Forms.Label
	Private lblIme_Zadr As System.Windows.Forms.Label
    Private WithEvents txtSif_Zadr As wPlata5.BridanoSifra
    Private lblKomint As System.Windows.Forms.Label
	Private lblImeKomint As System.Windows.Forms.Label
	Private WithEvents txtKomint As wPlata5.BridanoSifra
	Private lblDogovor_Br As System.Windows.Forms.Label
	Private WithEvents txtDogovor_Br As wPlata5.StrTextBox
	Private lblPocOtpl As System.Windows.Forms.Label
	Private WithEvents txtPocOtpl As wPlata5.txtGodinaMesec
	Private lblKrajOtpl As System.Windows.Forms.Label
	Private WithEvents txtKrajOtpl As wPlata5.txtGodinaMesec
	Private lblMes_Rata As System.Windows.Forms.Label
    Private txtMes_Rata As wPlata5.NumTextBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If

        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
    End Sub
End Class
