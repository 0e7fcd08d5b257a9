Partial Class PrevzOperacii
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Friend WithEvents lblPrevzemam As System.Windows.Forms.Label
    Friend WithEvents stsTabeli As System.Windows.Forms.ProgressBar
    Friend WithEvents stsTekTabela As System.Windows.Forms.ProgressBar
    Friend WithEvents cmdPocni As System.Windows.Forms.Button
    Friend WithEvents lvwStatus As System.Windows.Forms.ListView
    Friend WithEvents lblRecNo As System.Windows.Forms.Label
    Friend WithEvents cmdIzlez As System.Windows.Forms.Button
    Friend WithEvents DataView1 As System.Data.DataView

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    End Sub

#End Region

End Class
