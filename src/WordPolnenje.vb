''' <summary>
''' Fill and save steps shared by the Word document generators (decisions, leave, salary
''' certificate). A template holds placeholders written as &lt;&lt;Name&gt;&gt;.
''' </summary>
Public Module WordPolnenje

    ''' <summary>
    ''' Opens the template Sablon in the given Word instance, replaces every &lt;&lt;Name&gt;&gt; with its
    ''' value (Polinja holds pairs: name, value), saves the document as Izlez and closes it. On any
    ''' failure the user gets a message, Word is closed and False is returned.
    ''' </summary>
    Public Function PopolniSablon(ByVal wApp As Word.Application, ByVal Sablon As String, ByVal Izlez As String, _
                                  ByVal ParamArray Polinja() As String) As Boolean
        Try
            Dim doc As Word.Document = wApp.Documents.Open(Sablon)
            For i As Integer = 0 To Polinja.Length - 2 Step 2
                doc.Content.Find.Execute(FindText:="<<" & Polinja(i) & ">>", ReplaceWith:=Polinja(i + 1), _
                                         Replace:=Word.WdReplace.wdReplaceAll)
            Next
            doc.SaveAs(Izlez)
            doc.Close()
            Return True
        Catch ex As Exception
            MessageBox.Show("Greska vo kreiranje na dokumentot " & Izlez & vbCrLf & ex.Message)
            wApp.Quit()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Date as dd.MM.yyyy; the empty-date marker 1900-01-01 (and anything before) gives "".
    ''' </summary>
    Public Function DatumVoTekst(ByVal Datum As Date) As String
        If Datum <= Konv.DefDatum Then Return ""
        Return Datum.ToString("dd.MM.yyyy")
    End Function

End Module
