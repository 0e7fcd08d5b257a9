' Stand-in for Microsoft Excel interop (Microsoft.Office.Interop.Excel); no COM here. Workbooks are held in
' memory; making Excel visible writes each sheet's cell texts to a CSV file in the folder named by the
' environment variable WPLATA_OFFICE_DIR (default: <temp>/wplata-office). Workbooks.Open reads a plain text
' sheet (comma or tab separated).
Imports System.Collections.Generic
Imports System.Globalization
Imports System.IO
Imports System.Text

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlHAlign
        xlHAlignCenter = -4108
        xlHAlignLeft = -4131
        xlHAlignRight = -4152
    End Enum

    Public Enum XlBorderWeight
        xlThin = 2
        xlThick = 4
    End Enum

    Public Enum XlLineStyle
        xlContinuous = 1
    End Enum

    Public Class Application
        Public SheetsInNewWorkbook As Integer = 1
        Public ReadOnly Workbooks As New Workbooks(Me)
        Private bVisible As Boolean

        ''' <summary>
        ''' Showing Excel hands the workbooks to the user: here every sheet is written to
        ''' WPLATA_OFFICE_DIR\[sheet name].csv.
        ''' </summary>
        Public Property Visible() As Boolean
            Get
                Return bVisible
            End Get
            Set(ByVal value As Boolean)
                bVisible = value
                If value Then
                    For Each wb As Workbook In Workbooks.Lista
                        wb.Zapisi()
                    Next
                End If
            End Set
        End Property

        Public Sub Quit()
            Workbooks.Lista.Clear()
        End Sub
    End Class

    Public Class Workbooks
        Friend ReadOnly Lista As New List(Of Workbook)
        Private ReadOnly oApp As Application

        Friend Sub New(ByVal App As Application)
            oApp = App
        End Sub

        Public Function Add() As Workbook
            Dim wb As New Workbook
            For i As Integer = 1 To Math.Max(oApp.SheetsInNewWorkbook, 1)
                wb.Listovi.Add(New Worksheet With {.Name = "Sheet" & i})
            Next
            Lista.Add(wb)
            Return wb
        End Function

        ''' <summary>
        ''' Reads a CSV or tab separated text file into one sheet; every cell keeps its text as written.
        ''' </summary>
        Public Function Open(ByVal Filename As String) As Workbook
            Dim ws As New Worksheet With {.Name = Path.GetFileNameWithoutExtension(Filename)}
            Dim redovi() As String = File.ReadAllLines(Filename)
            For r As Integer = 0 To redovi.Length - 1
                Dim polinja As List(Of String) = Worksheet.Razdeli(redovi(r), If(redovi(r).Contains(vbTab), vbTab, ","))
                For c As Integer = 0 To polinja.Count - 1
                    If polinja(c) <> "" Then ws.Celija(r + 1, c + 1).Vrednost = polinja(c)
                Next
            Next
            Dim wb As New Workbook
            wb.Listovi.Add(ws)
            Lista.Add(wb)
            Return wb
        End Function
    End Class

    Public Class Workbook
        Friend ReadOnly Listovi As New List(Of Worksheet)

        Public ReadOnly Property Sheets(ByVal Index As Integer) As Worksheet
            Get
                Return Listovi(Index - 1)
            End Get
        End Property

        Public ReadOnly Property Worksheets(ByVal Index As Integer) As Worksheet
            Get
                Return Listovi(Index - 1)
            End Get
        End Property

        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
            If SaveChanges IsNot Nothing AndAlso CBool(SaveChanges) Then Zapisi()
        End Sub

        Friend Sub Zapisi()
            Dim papka As String = Environment.GetEnvironmentVariable("WPLATA_OFFICE_DIR")
            If String.IsNullOrEmpty(papka) Then papka = Path.Combine(Path.GetTempPath(), "wplata-office")
            Directory.CreateDirectory(papka)
            For Each ws As Worksheet In Listovi
                Dim ime As String = ws.Name
                For Each ch As Char In Path.GetInvalidFileNameChars()
                    ime = ime.Replace(ch, "_"c)
                Next
                File.WriteAllText(Path.Combine(papka, ime & ".csv"), ws.VoCsv(), Encoding.UTF8)
            Next
        End Sub
    End Class

    Friend Class Celija
        Public Vrednost As Object
        Public Format As String = ""
    End Class

    Public Class Worksheet
        Public Name As String = ""
        Friend ReadOnly Celii As New Dictionary(Of Tuple(Of Integer, Integer), Celija)

        Friend Function Celija(ByVal r As Integer, ByVal c As Integer) As Celija
            Dim k As Tuple(Of Integer, Integer) = Tuple.Create(r, c)
            If Not Celii.ContainsKey(k) Then Celii(k) = New Celija
            Return Celii(k)
        End Function

        ''' <summary>Cell1 and Cell2 are addresses such as "AB12" or ranges returned by Cells.</summary>
        Public ReadOnly Property Range(ByVal Cell1 As Object, ByVal Cell2 As Object) As Range
            Get
                Dim a As Range = Adresa(Cell1), b As Range = Adresa(Cell2)
                Return New Range(Me, Math.Min(a.R1, b.R1), Math.Min(a.C1, b.C1), Math.Max(a.R1, b.R1), Math.Max(a.C1, b.C1))
            End Get
        End Property

        Public ReadOnly Property Cells(ByVal RowIndex As Integer, ByVal ColumnIndex As Integer) As Range
            Get
                Return New Range(Me, RowIndex, ColumnIndex, RowIndex, ColumnIndex)
            End Get
        End Property

        ' Whole-sheet row and column ranges, of Excel's sheet size.
        Public ReadOnly Property Rows() As Range
            Get
                Return New Range(Me, 1, 1, 1048576, 1)
            End Get
        End Property

        Public ReadOnly Property Columns() As Range
            Get
                Return New Range(Me, 1, 1, 1, 16384)
            End Get
        End Property

        Private Function Adresa(ByVal Cell As Object) As Range
            If TypeOf Cell Is Range Then Return DirectCast(Cell, Range)
            Dim s As String = CStr(Cell).ToUpperInvariant(), c As Integer = 0, i As Integer = 0
            While i < s.Length AndAlso Char.IsLetter(s(i))
                c = c * 26 + AscW(s(i)) - 64
                i += 1
            End While
            Dim r As Integer
            ' Excel refuses an address it can't read (e.g. "@@1") with a COM error, which callers catch.
            If c = 0 OrElse Not Integer.TryParse(s.Substring(i), r) Then Throw New System.Runtime.InteropServices.COMException("Exception from HRESULT: 0x800A03EC", &H800A03EC)
            Return New Range(Me, r, c, r, c)
        End Function

        ''' <summary>Cell texts of rows 1..last used row and columns 1..last used column, comma separated.</summary>
        Friend Function VoCsv() As String
            Dim maxR As Integer = 0, maxC As Integer = 0
            For Each p As KeyValuePair(Of Tuple(Of Integer, Integer), Celija) In Celii
                If p.Value.Vrednost IsNot Nothing Then
                    maxR = Math.Max(maxR, p.Key.Item1)
                    maxC = Math.Max(maxC, p.Key.Item2)
                End If
            Next
            Dim sb As New StringBuilder
            For r As Integer = 1 To maxR
                For c As Integer = 1 To maxC
                    If c > 1 Then sb.Append(",")
                    Dim t As String = Cells(r, c).Text
                    If t.IndexOfAny({","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then t = """" & t.Replace("""", """""") & """"
                    sb.Append(t)
                Next
                sb.AppendLine()
            Next
            Return sb.ToString()
        End Function

        ''' <summary>Splits one line at Sep; fields in double quotes may hold the separator and "" for a quote.</summary>
        Friend Shared Function Razdeli(ByVal Red As String, ByVal Sep As String) As List(Of String)
            Dim polinja As New List(Of String), sb As New StringBuilder, voNavodnici As Boolean = False
            Dim i As Integer = 0
            While i < Red.Length
                Dim ch As Char = Red(i)
                If voNavodnici Then
                    If ch = """"c AndAlso i + 1 < Red.Length AndAlso Red(i + 1) = """"c Then
                        sb.Append(ch)
                        i += 1
                    ElseIf ch = """"c Then
                        voNavodnici = False
                    Else
                        sb.Append(ch)
                    End If
                ElseIf ch = """"c Then
                    voNavodnici = True
                ElseIf ch = Sep(0) Then
                    polinja.Add(sb.ToString())
                    sb.Clear()
                Else
                    sb.Append(ch)
                End If
                i += 1
            End While
            polinja.Add(sb.ToString())
            Return polinja
        End Function
    End Class

    Public Class Font
        Public Bold As Object
    End Class

    Public Class Borders
        Public Weight As Object
    End Class

    Public Class Range
        Friend ReadOnly oList As Worksheet
        Friend ReadOnly R1, C1, R2, C2 As Integer
        Private bSpoeno As Boolean

        Public HorizontalAlignment As Object
        Public RowHeight As Object
        Public ReadOnly Font As New Font
        Public ReadOnly Borders As New Borders

        Friend Sub New(ByVal ws As Worksheet, ByVal r1 As Integer, ByVal c1 As Integer, ByVal r2 As Integer, ByVal c2 As Integer)
            oList = ws
            Me.R1 = r1 : Me.C1 = c1 : Me.R2 = r2 : Me.C2 = c2
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return (R2 - R1 + 1) * (C2 - C1 + 1)
            End Get
        End Property

        Public ReadOnly Property EntireColumn() As Range
            Get
                Return New Range(oList, 1, C1, 1048576, C2)
            End Get
        End Property

        ''' <summary>
        ''' Get: the first cell's value (Nothing when empty). Set: a 2-D array fills the range from its
        ''' top-left element, a 1-D array fills every row of the range left to right, any other value
        ''' goes into every cell (only the first one of a merged range).
        ''' </summary>
        Public Property Value() As Object
            Get
                Return oList.Celija(R1, C1).Vrednost
            End Get
            Set(ByVal v As Object)
                Dim niza As Array = TryCast(v, Array)
                For r As Integer = R1 To R2
                    For c As Integer = C1 To C2
                        If niza Is Nothing Then
                            If Not bSpoeno OrElse (r = R1 AndAlso c = C1) Then oList.Celija(r, c).Vrednost = v
                        ElseIf niza.Rank = 2 Then
                            Dim i As Integer = niza.GetLowerBound(0) + r - R1, j As Integer = niza.GetLowerBound(1) + c - C1
                            If i <= niza.GetUpperBound(0) AndAlso j <= niza.GetUpperBound(1) Then oList.Celija(r, c).Vrednost = niza.GetValue(i, j)
                        Else
                            Dim j As Integer = niza.GetLowerBound(0) + c - C1
                            If j <= niza.GetUpperBound(0) Then oList.Celija(r, c).Vrednost = niza.GetValue(j)
                        End If
                    Next
                Next
            End Set
        End Property

        Public Property Value2() As Object
            Get
                Return Value
            End Get
            Set(ByVal v As Object)
                Value = v
            End Set
        End Property

        Public Property NumberFormat() As Object
            Get
                Return oList.Celija(R1, C1).Format
            End Get
            Set(ByVal v As Object)
                For r As Integer = R1 To R2
                    For c As Integer = C1 To C2
                        oList.Celija(r, c).Format = CStr(v)
                    Next
                Next
            End Set
        End Property

        ''' <summary>
        ''' The first cell as displayed: numbers and dates through the cell's number format (Excel's
        ''' "dd.mm.yyyy" style), text as it is.
        ''' </summary>
        Public ReadOnly Property Text() As String
            Get
                Dim cel As Celija = oList.Celija(R1, C1)
                Dim v As Object = cel.Vrednost
                If v Is Nothing Then Return ""
                If cel.Format <> "" AndAlso cel.Format <> "@" Then
                    If TypeOf v Is Date Then Return CDate(v).ToString(cel.Format.Replace("m", "M"), CultureInfo.InvariantCulture)
                    If TypeOf v Is IFormattable AndAlso Not TypeOf v Is String Then Return DirectCast(v, IFormattable).ToString(cel.Format, CultureInfo.InvariantCulture)
                End If
                Return Convert.ToString(v, If(TypeOf v Is Date, CultureInfo.CurrentCulture, CultureInfo.InvariantCulture))
            End Get
        End Property

        Public Sub Clear()
            For r As Integer = R1 To R2
                For c As Integer = C1 To C2
                    oList.Celii.Remove(Tuple.Create(r, c))
                Next
            Next
        End Sub

        Public Sub Merge()
            bSpoeno = True
        End Sub

        Public Sub BorderAround(ByVal LineStyle As XlLineStyle, ByVal Weight As XlBorderWeight)
        End Sub

        Public Sub AutoFit()
        End Sub
    End Class

End Namespace
