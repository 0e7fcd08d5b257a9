' Stand-in for Microsoft Word interop (Microsoft.Office.Interop.Word); no COM here. Documents are plain
' text files: Open reads one, Find.Execute replaces text in it, SaveAs writes it.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

Namespace Microsoft.Office.Interop.Word

    Public Enum WdReplace
        wdReplaceAll = 2
    End Enum

    Public Class Application
        Public Visible As Boolean
        Public ReadOnly Documents As New Documents

        Public Sub Activate()
        End Sub

        Public Sub Quit()
        End Sub
    End Class

    Public Class Documents
        ''' <summary>Like Word, a file that cannot be opened gives a COMException.</summary>
        Public Function Open(ByVal FileName As String) As Document
            Dim doc As New Document
            Try
                doc.Content.Text = File.ReadAllText(FileName)
            Catch ex As IOException
                Throw New COMException("Word: the document " & FileName & " cannot be opened. " & ex.Message)
            End Try
            Return doc
        End Function
    End Class

    Public Class Document
        Public ReadOnly Content As New Range

        ''' <summary>Writes the text as UTF-8; the folder is created, so that Mono's mapping of '\' in
        ''' paths (MONO_IOMAP) finds it.</summary>
        Public Sub SaveAs(ByVal FileName As String)
            Dim papka As String = Path.GetDirectoryName(FileName)
            If papka <> "" Then Directory.CreateDirectory(papka)
            File.WriteAllText(FileName, Content.Text, Encoding.UTF8)
        End Sub

        Public Sub Close()
        End Sub
    End Class

    Public Class Range
        Public Text As String = ""
        Public ReadOnly Find As New Find(Me)
    End Class

    Public Class Find
        Private ReadOnly oRange As Range

        Friend Sub New(ByVal r As Range)
            oRange = r
        End Sub

        ''' <summary>
        ''' Looks for FindText; with Replace = wdReplaceAll every occurrence becomes ReplaceWith. True
        ''' when found.
        ''' </summary>
        Public Function Execute(Optional ByVal FindText As Object = Nothing, Optional ByVal ReplaceWith As Object = Nothing, _
                                Optional ByVal Replace As Object = Nothing) As Boolean
            Dim t As String = CStr(FindText)
            If Not oRange.Text.Contains(t) Then Return False
            If Replace IsNot Nothing AndAlso CInt(Replace) = WdReplace.wdReplaceAll Then oRange.Text = oRange.Text.Replace(t, CStr(ReplaceWith))
            Return True
        End Function
    End Class

End Namespace
