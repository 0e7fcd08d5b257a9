' Reads single field values from small XML files through one shared DataSet. The DataSet is
' disposed and rebuilt on every call, so each lookup sees only the file it just loaded. Each
' function loads its file with an inferred schema and returns the named column of a row in the
' first table; on failure it returns Nothing.
Imports System.Xml
Imports System.Data

Public Class ZemiVirman
    ''' <summary>
    ''' A shared staging box for the Virman, Pret and Doznaka lookups; their result is the Text read
    ''' back from it.
    ''' </summary>
    Private Shared txtVirman As New OpstTextBox()

    Private Shared book As DataSet = New DataSet()

    ''' <summary>
    ''' iKojVirman is a zero-based row index into the first table of Virmani.xml, and sPole is a
    ''' column name. A missing file, row or column falls into the empty Catch, and the function
    ''' returns Nothing.
    ''' </summary>
    Public Shared Function ZemiKoordVirman(ByVal sPole As String, _
    ByVal iKojVirman As Integer) As String

        If IsNothing(book) Then
            book = New DataSet
        Else
            ' Replacing the DataSet drops the tables of any file loaded earlier, which ReadXml
            ' into the same DataSet would otherwise keep.
            book.Dispose()
            book = Nothing
            book = New DataSet
        End If
        Try
            book.ReadXml(PatekaVirmani + "\Virmani.xml", XmlReadMode.Auto)
            txtVirman.Text = book.Tables(0).Rows(iKojVirman).Item(sPole).ToString()
            Return txtVirman.Text
        Catch
        End Try
    End Function

    Public Shared Function ZemiPret(ByVal sPole As String) As String

        If IsNothing(book) Then
            book = New DataSet
        Else
            book.Dispose()
            book = Nothing
            book = New DataSet
        End If
        Try
            book.ReadXml(PatekaVirmani + "\Pret.xml", XmlReadMode.Auto)
            txtVirman.Text = book.Tables(0).Rows(0).Item(sPole).ToString()
            Return txtVirman.Text
        Catch
            ' On any failure Kazi receives the file path and the function returns Nothing.
            Call Kazi(PatekaVirmani + "Pret.xml")
        End Try
    End Function

    Public Shared Function ZemiKoordDoznaka(ByVal sPole As String, _
    ByVal iKojaDoznaka As Integer) As String

        If IsNothing(book) Then
            book = New DataSet
        Else
            book.Dispose()
            book = Nothing
            book = New DataSet
        End If
        Try
            book.ReadXml(PatekaVirmani + "\Doznaki.xml", XmlReadMode.Auto)
            txtVirman.Text = book.Tables(0).Rows(iKojaDoznaka).Item(sPole).ToString()
            Return txtVirman.Text
        Catch
        End Try
    End Function

    ''' <summary>
    ''' Pateka and ImeXml are joined directly, so Pateka must end with a separator. Returns column
    ''' sPole of the first row, or Nothing after showing the error.
    ''' </summary>
    Public Shared Function ZemiXMLOpst(ByVal Pateka As String, ByVal ImeXml As String, ByVal sPole As String) As String
        If IsNothing(book) Then
            book = New DataSet
        Else
            book.Dispose()
            book = Nothing
            book = New DataSet
        End If

        Try
            book.ReadXml(Pateka & ImeXml, XmlReadMode.Auto)
            Return book.Tables(0).Rows(0).Item(sPole).ToString
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function
End Class
