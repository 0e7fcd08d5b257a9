Partial Class obrPriprPodPDDGI
    Inherits ObrOpst

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private GreskaProv As New System.Windows.Forms.ErrorProvider
    Dim lblSifra_Firma As New System.Windows.Forms.Label
    Dim lblImeFirma As New System.Windows.Forms.Label
    Private WithEvents lstSifra_Firma As New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Dim lblMesecOd As New System.Windows.Forms.Label
    Dim lblMesecDo As New System.Windows.Forms.Label
    Private WithEvents txtGodMesOd As New txtGodinaMesec(GreskaProv)
    Private WithEvents txtGodMesDo As New txtGodinaMesec(GreskaProv)

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub

End Class
