Partial Class PodgOperacListaArt
    Inherits wPlata5.PodgOpst

#Region "Windows Form Designer generated code "
    Private GreskaProv As New System.Windows.Forms.ErrorProvider

    Private lblSifra_ArtOd As New System.Windows.Forms.Label
    Private lblImeArtOd As New System.Windows.Forms.Label
    Private WithEvents txtSifra_ArtOd As New wPlata5.BridanoSifra("Katart", 6, lblImeArtOd, Nothing)
    Private lblSifra_ArtDo As New System.Windows.Forms.Label
    Private lblImeArtDo As New System.Windows.Forms.Label
    Private WithEvents txtSifra_ArtDo As New wPlata5.BridanoSifra("Katart", 6, lblImeArtDo, Nothing)
    Private grBoxPrikazi As New System.Windows.Forms.GroupBox
    Private btnPoedinecno As New wPlata5.OpstRadioButton
    Private btnZbirno As New wPlata5.OpstRadioButton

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
        'MaskFirmi
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(656, 365)
        Me.Name = "MaskFirmi"

    End Sub
#End Region

End Class
