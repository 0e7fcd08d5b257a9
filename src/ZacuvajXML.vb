' Keeps the DataSet given to the constructor, and when Zacuvaj raises FileOk, WriteXml saves it to
' the chosen FileName without an inline schema, replacing any existing file.
Partial Public Class ZacuvajXML

    Public Sub New(ByRef DS As DataSet)
        MyBase.New()

        DSet = DS

        'This call is required by the Windows Form Designer.
        InitializeComponent()


    End Sub

    Dim bDS As DataSet
    Public Property DSet() As DataSet
        Get
            Return bDS
        End Get
        Set(ByVal Value As DataSet)
            bDS = Value
        End Set
    End Property

    Private Sub Zacuvaj_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Zacuvaj.FileOk
        bDS.WriteXml(Zacuvaj.FileName)
    End Sub
End Class
