Partial Public Class MaskNacinPresmZ

#Region " Windows Form Designer generated code "

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        'This method overrides Dispose() in order to add
        'your code. Do not change or delete this method.                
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
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(656, 365)
        Me.Name = "MaskArt"

    End Sub

#End Region

#Region " Vnesuvacki Kontroli "
    Private GreskaProv As New ErrorProvider

#End Region

#Region " Kontroli "
    Private lblSifra As New Label
    Private lblIme As New Label
    Private WithEvents txtIme As New StrTextBox(30, "", False, GreskaProv)

    Private lblKolku_Pros As New Label
    Private WithEvents txtKolku_Pros As New NumTextBox(True)
    Private grboxOsn As New GroupBox
    Private WithEvents txtSifra As Kluc
#End Region

#Region " Grid "
    Private WithEvents grdBarKod As New DataGrid
#End Region

End Class
