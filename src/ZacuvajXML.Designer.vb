Partial Public Class ZacuvajXML
    Inherits System.Windows.Forms.Form

    Friend WithEvents Zacuvaj As System.Windows.Forms.SaveFileDialog

    'Required by the Windows Form Designer
    Private Sub InitializeComponent()
        Me.Zacuvaj = New System.Windows.Forms.SaveFileDialog()
        '
        'Zacuvaj
        '
        Me.Zacuvaj.DefaultExt = "xml"
        Me.Zacuvaj.Filter = "XML Dokumenti|*.xml"
        Me.Zacuvaj.InitialDirectory = "C:\"
        Me.Zacuvaj.Title = "Zacuvaj Dokument"
        '
        'ZacuvajXML
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(104, 5)
        Me.Name = "ZacuvajXML"
        Me.ShowInTaskbar = False
        Me.Zacuvaj.ShowDialog()


    End Sub
End Class
