' Stand-in for Crystal Reports (CrystalDecisions.CrystalReports.Engine.ReportDocument): the real renderer
' can't be had here. A report is its name, its parameter and formula values and the rows it was given;
' printing writes a job file, export writes the rows as CSV, the viewer shows them in a grid.
Imports System.ComponentModel
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits Component

        Dim bIme As String = ""
        Dim bDataSet As DataSet
        Dim bTabela As DataTable
        Dim bDataDefinition As New DataDefinition
        Dim bReportDefinition As New ReportDefinition
        Dim bDatabase As New Database
        Dim bSubreports As New Subreports
        Dim bSummaryInfo As New SummaryInfo
        Dim bPrintOptions As New PrintOptions
        Dim bExportOptions As New ExportOptions

        ' No .rpt file is read: the report is known by its file name, and everything set on the
        ' previous layout is dropped, as loading a fresh layout does.
        Public Sub Load(ByVal filename As String)
            ' In this stub only the name is taken from the path, so a missing or unreadable file
            ' goes unnoticed. Crystal Reports fails the load in that case.
            bIme = Path.GetFileNameWithoutExtension(filename.Replace("\"c, "/"c))
            bDataSet = Nothing
            bTabela = Nothing
            bDataDefinition = New DataDefinition
            bReportDefinition = New ReportDefinition
            bDatabase = New Database
            bSubreports = New Subreports
            bSummaryInfo = New SummaryInfo
            bExportOptions = New ExportOptions
        End Sub

        Public Sub SetDataSource(ByVal dataSet As DataSet)
            bDataSet = dataSet
            bTabela = Nothing
        End Sub

        Public Sub SetDataSource(ByVal dataTable As DataTable)
            bTabela = dataTable
            bDataSet = Nothing
        End Sub

        Public ReadOnly Property DataDefinition As DataDefinition
            Get
                Return bDataDefinition
            End Get
        End Property

        Public ReadOnly Property ReportDefinition As ReportDefinition
            Get
                Return bReportDefinition
            End Get
        End Property

        Public ReadOnly Property Database As Database
            Get
                Return bDatabase
            End Get
        End Property

        Public ReadOnly Property Subreports As Subreports
            Get
                Return bSubreports
            End Get
        End Property

        Public ReadOnly Property SummaryInfo As SummaryInfo
            Get
                Return bSummaryInfo
            End Get
        End Property

        Public ReadOnly Property PrintOptions As PrintOptions
            Get
                Return bPrintOptions
            End Get
        End Property

        Public ReadOnly Property ExportOptions As ExportOptions
            Get
                Return bExportOptions
            End Get
        End Property

        ' The printer is a device: the job goes to a text file in the print folder
        ' (WPLATA_PRINT_DIR, by default wplata-print in the temp folder).
        Public Sub PrintToPrinter(ByVal nCopies As Integer, ByVal collated As Boolean, ByVal startPageN As Integer, ByVal endPageN As Integer)
            Dim sPapka As String = Environment.GetEnvironmentVariable("WPLATA_PRINT_DIR")
            If String.IsNullOrEmpty(sPapka) Then sPapka = Path.Combine(Path.GetTempPath(), "wplata-print")
            Directory.CreateDirectory(sPapka)
            Dim sOsnova As String = Path.Combine(sPapka, If(bIme = "", "izvestaj", bIme) & "-" & Now.ToString("yyyyMMdd-HHmmss-fff"))
            Dim sDatoteka As String = sOsnova & ".txt"
            Dim iBr As Integer = 1
            Do While File.Exists(sDatoteka)
                iBr += 1
                sDatoteka = sOsnova & "-" & iBr & ".txt"
            Loop
            ' In this stub, collated and the page range are ignored, and nCopies is only written
            ' as a line. Each call writes one file with every row of the main table and of each
            ' subreport that has data. Crystal Reports prints just the pages and copies asked for.
            Dim sb As New StringBuilder
            sb.Append(Zaglavie())
            sb.AppendLine("Pecatar: " & bPrintOptions.PrinterName)
            sb.AppendLine("Kopii: " & nCopies)
            sb.AppendLine("Hartija: " & bPrintOptions.PaperSize.ToString & " " & bPrintOptions.PaperOrientation.ToString)
            sb.AppendLine()
            Redovi(sb, GlavnaTabela(), vbTab)
            For Each oPod As ReportDocument In bSubreports.Lista
                If oPod.GlavnaTabela() IsNot Nothing Then
                    sb.AppendLine()
                    sb.AppendLine("Podizvestaj: " & oPod.bIme)
                    Redovi(sb, oPod.GlavnaTabela(), vbTab)
                End If
            Next
            File.WriteAllText(sDatoteka, sb.ToString, Encoding.UTF8)
        End Sub

        ' Only the Excel-to-disk export is used; it is written as CSV, which a spreadsheet opens.
        Public Sub Export()
            Dim sb As New StringBuilder
            Redovi(sb, GlavnaTabela(), ",")
            ' In this stub the export format and destination type are never read. Any chosen
            ' format gives the same comma-separated rows of the main table, with no subreports.
            ' Crystal Reports writes the format chosen.
            File.WriteAllText(CType(bExportOptions.DestinationOptions, DiskFileDestinationOptions).DiskFileName, sb.ToString, Encoding.UTF8)
        End Sub

        Friend Property Ime As String
            Get
                Return bIme
            End Get
            Set(value As String)
                bIme = value
            End Set
        End Property

        ' The table the report shows: the one set, or the first table of the data set.
        Friend Function GlavnaTabela() As DataTable
            If bTabela IsNot Nothing Then Return bTabela
            If bDataSet IsNot Nothing AndAlso bDataSet.Tables.Count > 0 Then Return bDataSet.Tables(0)
            Return Nothing
        End Function

        ' Report name, title, comments, author, then the parameter and formula values, one a line.
        Friend Function Zaglavie() As String
            Dim sb As New StringBuilder
            sb.AppendLine("Izvestaj: " & bIme)
            If bSummaryInfo.ReportTitle <> "" Then sb.AppendLine("Naslov: " & bSummaryInfo.ReportTitle)
            If bSummaryInfo.ReportComments <> "" Then sb.AppendLine("Komentar: " & bSummaryInfo.ReportComments)
            If bSummaryInfo.ReportAuthor <> "" Then sb.AppendLine("Avtor: " & bSummaryInfo.ReportAuthor)
            For Each oPar As ParameterFieldDefinition In bDataDefinition.ParameterFields.Lista
                sb.AppendLine(oPar.Name & " = " & Tekst(oPar.Vrednost))
            Next
            For Each oFor As FormulaFieldDefinition In bDataDefinition.FormulaFields.Lista
                sb.AppendLine("@" & oFor.Name & " = " & oFor.Text)
            Next
            Return sb.ToString
        End Function

        Private Shared Sub Redovi(ByVal sb As StringBuilder, ByVal tab As DataTable, ByVal sOdd As String)
            If tab Is Nothing Then Exit Sub
            Dim aVr(tab.Columns.Count - 1) As String
            For i As Integer = 0 To tab.Columns.Count - 1
                aVr(i) = Pole(tab.Columns(i).ColumnName, sOdd)
            Next
            sb.AppendLine(String.Join(sOdd, aVr))
            For Each dr As DataRow In tab.Rows
                If dr.RowState = DataRowState.Deleted Then Continue For
                For i As Integer = 0 To tab.Columns.Count - 1
                    aVr(i) = Pole(Tekst(dr(i)), sOdd)
                Next
                sb.AppendLine(String.Join(sOdd, aVr))
            Next
        End Sub

        ' CSV quoting for values holding the separator, quotes or line breaks.
        Private Shared Function Pole(ByVal s As String, ByVal sOdd As String) As String
            If s.Contains(sOdd) OrElse s.Contains("""") OrElse s.Contains(vbCr) OrElse s.Contains(vbLf) Then
                Return """" & s.Replace("""", """""") & """"
            End If
            Return s
        End Function

        Friend Shared Function Tekst(ByVal o As Object) As String
            If o Is Nothing OrElse IsDBNull(o) Then Return ""
            Return Convert.ToString(o, If(TypeOf o Is Date, CultureInfo.CurrentCulture, CultureInfo.InvariantCulture))
        End Function
    End Class

    Public Class ReportClass
        Inherits ReportDocument

        Dim bResourceName As String = ""

        Public Overridable Property ResourceName As String
            Get
                Return bResourceName
            End Get
            Set(value As String)
                bResourceName = value
            End Set
        End Property
    End Class

    Public Class Subreports
        Friend Lista As New List(Of ReportDocument)

        Default Public ReadOnly Property Item(ByVal name As String) As ReportDocument
            Get
                Return Zbirka.PoIme(Lista, name, Function(r) r.Ime, Function(s) New ReportDocument With {.Ime = s})
            End Get
        End Property
    End Class

    Public Class SummaryInfo
        Public Property ReportTitle As String = ""
        Public Property ReportComments As String = ""
        Public Property ReportAuthor As String = ""
    End Class

    Public Class PrintOptions
        Dim bPageMargins As PageMargins

        Public Property PrinterName As String = ""
        Public Property PaperSize As PaperSize
        Public Property PaperOrientation As PaperOrientation = PaperOrientation.Portrait

        Public ReadOnly Property PageMargins As PageMargins
            Get
                Return bPageMargins
            End Get
        End Property

        Public Sub ApplyPageMargins(ByVal margins As PageMargins)
            bPageMargins = margins
        End Sub
    End Class

    ' Lookups of the report's collections: an item is made the first time it is asked for,
    ' since there is no layout to say which exist.
    Friend Module Zbirka
        Function PoBroj(Of T)(ByVal lista As List(Of T), ByVal i As Integer, ByVal nov As Func(Of Integer, T)) As T
            Do While lista.Count <= i
                lista.Add(nov(lista.Count))
            Loop
            Return lista(i)
        End Function

        Function PoIme(Of T)(ByVal lista As List(Of T), ByVal ime As String, ByVal imeNa As Func(Of T, String), ByVal nov As Func(Of String, T)) As T
            For Each x As T In lista
                If String.Equals(imeNa(x), ime, StringComparison.OrdinalIgnoreCase) Then Return x
            Next
            Dim n As T = nov(ime)
            lista.Add(n)
            Return n
        End Function
    End Module

End Namespace
