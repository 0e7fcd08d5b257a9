''' <summary>
''' Caches the NasiBoi table in NasiBoi.xml and reads single values from that file. Kreiraj fills
''' LorriBex.KonfigDataSet through connection cn and writes it with its schema, but only when the
''' file is absent and this instance has not yet done so. ZemiKonfig calls Kreiraj first, then
''' searches the one shared forward-only reader, so each later lookup continues from where the
''' previous one stopped.
''' </summary>
Public Class Boi
    Private XMLCitac As New System.Xml.XmlTextReader("NasiBoi.xml")
    Private KonfigCmd As New System.Data.SqlClient.SqlCommand
    Private KonfigAdapt As New System.Data.SqlClient.SqlDataAdapter
    Private bKreiraj As Boolean
    Public Sub New()
        ' Stops the reader from resolving external resources such as DTDs.
        XMLCitac.XmlResolver = Nothing
    End Sub
    Public Function Kreiraj() As Boolean
        If Not bKreiraj And Not System.IO.File.Exists("NasiBoi.xml") Then
            With KonfigCmd
                .CommandText = "SELECT * FROM NasiBoi"
                .CommandType = System.Data.CommandType.Text
                .Connection = cn
            End With
            KonfigAdapt.SelectCommand = KonfigCmd
            KonfigAdapt.Fill(LorriBex.KonfigDataSet, "NasiBoi")
            LorriBex.KonfigDataSet.WriteXml("NasiBoi.xml", System.Data.XmlWriteMode.WriteSchema)
            bKreiraj = True
        End If
    End Function
    Public Function ZemiKonfig(ByVal sPole As String) As String
        Kreiraj()
        While XMLCitac.Read
            XMLCitac.MoveToContent()
            If XMLCitac.NodeType = System.Xml.XmlNodeType.Element And XMLCitac.Name = sPole Then
                ' Returns the element's inner markup; when nothing matches, the reader is closed
                ' and the function returns Nothing.
                Return XMLCitac.ReadInnerXml
            End If
        End While
        XMLCitac.Close()
    End Function
End Class
