Imports Microsoft.Office.Interop
Imports System.Security.Permissions
Imports System.Data
Imports System.Data.DataTable
Namespace OfficeExcel
''' <summary>
''' Exports every DataTable of a DataSet into a single new worksheet. The first table gets a title
''' block above its header row, and each later table is placed below the one before it.
''' </summary>
Public Class ExcelGenerator

#Region "Private member variable Declaration "
    Private lArrSummaryColumns() As Integer

    Private ArrSumKumul() As Integer
    Private ArrSumNeKumul() As Integer
    Private lsDecimalFormat As String = "0.000"
    Private wDaliTrade As Boolean = False

    Public KojIzvestaj As String
    Private ArrGrSum As New ArrayList
    Public PoSto As String
    Public DatumOd As Date
    Public DatumDo As Date

#End Region

#Region "PUBLIC - PROPERTIES"

    Public Property DaliTrade() As Boolean
        Get
            Return wDaliTrade
        End Get
        Set(ByVal Value As Boolean)
            wDaliTrade = Value
        End Set
    End Property

#End Region

#Region "PUBLIC - SUMMARY ROW"


    ''' <summary>
    ''' Builds column indexes in descending order, used as summary columns. Example with 5 columns:
    ''' kumul True gives {4,3,2,1}, and kumul False gives {4,3,2}, skipping column 1 as well as
    ''' column 0.
    ''' </summary>
    Public Sub SetSumArr(ByVal dt As Data.DataTable, ByVal kumul As Boolean)
        If kumul Then
            Dim ArrKum(dt.Columns.Count - 2) As Integer
            Dim iArrCnt As Integer = 0

            For i As Integer = dt.Columns.Count - 1 To 1 Step -1
                ArrKum(iArrCnt) = i
                iArrCnt = iArrCnt + 1
            Next
            ArrSumKumul = ArrKum
        Else
            Dim ArrKum(dt.Columns.Count - 3) As Integer
            Dim iArrCnt As Integer = 0

            For i As Integer = dt.Columns.Count - 1 To 2 Step -1
                ArrKum(iArrCnt) = i
                iArrCnt = iArrCnt + 1
            Next
            ArrSumNeKumul = ArrKum
        End If
    End Sub


#End Region

#Region "PRIVATE - UTILITY FUNCTION FOR PROCESSING"

    ''' <summary>
    ''' Returns a (rows+1) x 2 array with only column 0 filled from column liColumnIndex. Assigned
    ''' to a one-column range, Excel takes the rows in order and ignores the unused column.
    ''' </summary>
    Private Function CreateArray(ByVal CusDataSample As Object, _
                                ByRef lObjDataTable As Data.DataTable, _
                                 ByVal liColumnIndex As Integer) As Object(,)

        Dim lObjArray(lObjDataTable.Rows.Count, 1) As Object
        Dim liIndex As Integer = 0
        Dim ObjDataRow As Data.DataRow
        For Each ObjDataRow In lObjDataTable.Rows
            lObjArray(liIndex, 0) = ObjDataRow.Item(liColumnIndex)
            liIndex = liIndex + 1
        Next

        Return lObjArray

    End Function

    ''' <summary>
    ''' Expects an uppercase letter: "A" gives 1 and "C" gives 67-64 = 3.
    ''' </summary>
    Private Function ConvertToInteger(ByVal lcAlpha As Char) As Integer
        Return (Asc(lcAlpha) - 64)
    End Function

    ''' <summary>
    ''' Excel column number to letters. 1-26 give one letter, and 27-52 give "A" plus a letter, for
    ''' example 28 gives "AB".
    ''' </summary>
    Private Function ConvertToAlpha(ByVal liInt As Integer) As String

        If (liInt >= 1) And (liInt <= 26) Then
            ConvertToAlpha = Chr(liInt + 64)
            Exit Function
        ElseIf (liInt > 26) And (liInt <= 52) Then
            ConvertToAlpha = "A" & Chr(liInt - 26 + 64)
            Exit Function
        ElseIf (liInt > 26) And (liInt <= 52) Then
            ConvertToAlpha = "B" & Chr(liInt - 52 + 64)
            Exit Function
        Else
            ' For numbers above 52, liCntr becomes the first letter. Example 60: the loop stops at
            ' liCntr 2 because 52 >= 34, giving Chr(66) & Chr(8+64) = "BH".
            Dim liCntr As Integer = 0
            While liCntr * 26 < (liInt - 26)
                liCntr = liCntr + 1
            End While
            ConvertToAlpha = Chr(liCntr + 64) & Chr(liInt - (liCntr * 26) + 64)

        End If

    End Function

#End Region

#Region "PUBLIC - FUNCTION TO PROCESS REPORTS"

    ''' <summary>
    ''' Function is used to export the report page to Excel
    ''' </summary>
    ''' <param name="PrvDataSet">Represents dataset with data to be exported </param>
    ''' <param name="ArrNaslovi">Represents array of report title</param>
    ''' <param name="LevoGore">Represents Report title on left side</param>
    ''' <param name="LevoDolu">Represents Report title left bottom side</param>
    ''' <param name="Naslov">Represents main title for the report</param>
    ''' <param name="DesnoDolu">Represents right bottom side</param>
    ''' <param name="lsStartCell">Represents init start cell</param>
    Public Sub CreateExcePregl(ByRef PrvDataSet As Data.DataSet, ByRef ArrNaslovi As ArrayList, _
                                     ByVal LevoGore As String, ByVal LevoDolu As String, _
                                     ByVal Naslov As String, ByVal DesnoDolu As String, _
                                     Optional ByVal lsStartCell As String = "A5")

        Dim li As Integer
        Dim liCnt As Integer

        Dim lxlAppl As Excel.Application
        Dim lxlSheet As Excel.Worksheet
        Dim lxlBook As Excel.Workbook

        Dim lxlRange As Excel.Range

        Dim lStartCellWithOutAlpha As String
        Dim liNaslov As Integer = 6
        Dim liPrvTabela As Integer = 0
        Dim liTotalRows As Integer
        ''Default is culture of windows setting - India has , as decimal separator & valuse which are 
        ''given in english is not readable properly so forming excel sheet in english US is logical
        ''so we are making our process to run in English US culture
        Dim lsNeKulturType As String

        Dim lsPrvTabelaIme As String
        Dim liStartCellIndex As Integer


        lsNeKulturType = System.Threading.Thread.CurrentThread.CurrentCulture.ToString
        ' Cultures are compared by LCID, so only a thread that is not already en-US gets switched.
        If (System.Threading.Thread.CurrentThread.CurrentCulture.LCID <> Globalization.CultureInfo.CreateSpecificCulture("en-US").LCID) Then
            Dim lNewCulture As New System.Globalization.CultureInfo("en-US")
            System.Threading.Thread.CurrentThread.CurrentCulture = lNewCulture
        End If

        lxlAppl = New Excel.Application
        ' Until Excel is shown it stays hidden: a failure before then closes the unsaved workbook
        ' and quits Excel before the error goes on to the caller.
        Try

        ' With one sheet per new workbook, Sheets(1) below is the only sheet.
        lxlAppl.SheetsInNewWorkbook = 1
        lxlBook = lxlAppl.Workbooks.Add

        ''Naming the sheet

        Dim liLenNaslov As Integer = Len(Naslov.Trim)
        lxlSheet = lxlBook.Sheets(1)
        ' Excel rejects sheet names longer than 31 characters, so longer titles are cut to 31.
        ' Titles of 31 characters or fewer leave the fixed name.
        If (liLenNaslov > 31) Then
            lxlSheet.Name = Mid(Naslov.Trim, 1, 31)
        Else
            lxlSheet.Name = "Petko"
        End If

        li = 0
        ' Only the last character is read as the row and the first as the column. The start cell
        ' must be one letter plus one digit, so "A5" gives column 1 and header row 5.
        lStartCellWithOutAlpha = Microsoft.VisualBasic.Right(lsStartCell, 1)
        lsPrvTabelaIme = lsStartCell

        For liCnt = li To (PrvDataSet.Tables.Count - 1)
            liPrvTabela = Konv.ObjVoInt(Microsoft.VisualBasic.Right(lsStartCell, 1))
            liStartCellIndex = ConvertToInteger(Microsoft.VisualBasic.Left(lsStartCell, 1))
            ''Important - Comment this out for which 3rd level data tables are not there
            lArrSummaryColumns = ArrSumNeKumul

            ' The table at index 1 is moved to row 6 + rows of the first table + 9, and each later
            ' table to the header row of the one before + its rows + 9. For example, 20 rows in the
            ' first table put the second header on row 35.
            If (liCnt >= 1) Then
                lArrSummaryColumns = ArrSumNeKumul
                liNaslov = liNaslov + (liTotalRows + 9)
                lsStartCell = Microsoft.VisualBasic.Left(lsPrvTabelaIme, 1) & liNaslov
                Try
                    liPrvTabela = liNaslov
                    liStartCellIndex = ConvertToInteger(Microsoft.VisualBasic.Left(lsPrvTabelaIme, 1))
                Catch ex As Exception

                End Try
            End If

            Dim lObjDataTable As Data.DataTable = PrvDataSet.Tables(liCnt)
            liTotalRows = PrvDataSet.Tables(liCnt).Rows.Count
            Dim liTotalColumns As Integer = PrvDataSet.Tables(liCnt).Columns.Count

            ' Data starts one row below the header row. The format is set before the values are
            ' written, so "@" keeps numeric-looking strings as text.
            For j As Integer = 0 To liTotalColumns - 1
                If lObjDataTable.Columns(j).DataType.ToString() = "System.String" Then
                    lxlRange = lxlSheet.Range(ConvertToAlpha(liStartCellIndex + j) & liPrvTabela + 1, ConvertToAlpha(liStartCellIndex + j) & liPrvTabela + liTotalRows)
                    lxlRange.NumberFormat = "@"
                ElseIf lObjDataTable.Columns(j).DataType.ToString() = "System.Decimal" Then
                    lxlRange = lxlSheet.Range(ConvertToAlpha(liStartCellIndex + j) & liPrvTabela + 1, ConvertToAlpha(liStartCellIndex + j) & liPrvTabela + liTotalRows)
                    lxlRange.NumberFormat = "0.00"
                ElseIf lObjDataTable.Columns(j).DataType.ToString() = "System.DateTime" Then
                    lxlRange = lxlSheet.Range(ConvertToAlpha(liStartCellIndex + j) & liPrvTabela + 1, ConvertToAlpha(liStartCellIndex + j) & liPrvTabela + liTotalRows)
                    lxlRange.NumberFormat = "dd.mm.yyyy"
                End If
                lxlRange = lxlSheet.Range(lxlSheet.Cells(liPrvTabela + 1, liStartCellIndex + j), lxlSheet.Cells(liPrvTabela + liTotalRows, liStartCellIndex + j))
                ' A table with no rows writes no values: it shows its header alone.
                If liTotalRows > 0 Then lxlRange.Value = CreateArray(lObjDataTable.Rows(0).Item(j), lObjDataTable, j)
            Next

            ' Only row 0 is filled. The target range is a single row, so only that row is written.
            Dim arrayHeading(1, liTotalColumns) As String

            For j As Integer = 0 To liTotalColumns - 1
                arrayHeading(0, j) = lObjDataTable.Columns(j).ColumnName.ToString()
            Next

            lxlRange = lxlSheet.Range(lsStartCell, lxlSheet.Cells(liPrvTabela, liStartCellIndex + liTotalColumns - 1))

            Try
                lxlRange.Value2 = arrayHeading
                ' COM errors are caught without a message, and the remaining formatting of that
                ' block is skipped.
                lxlRange.BorderAround(Excel.XlLineStyle.xlContinuous, Excel.XlBorderWeight.xlThick)
                lxlRange.Font.Bold = True

            Catch e As Runtime.InteropServices.COMException

            End Try

            lxlRange = lxlSheet.Range(lsStartCell, lxlSheet.Cells(liPrvTabela + liTotalRows, liStartCellIndex + liTotalColumns - 1))

            Try

                lxlRange.Borders.Weight = Excel.XlBorderWeight.xlThin
                lxlRange.BorderAround(Excel.XlLineStyle.xlContinuous, Excel.XlBorderWeight.xlThick)
                lxlRange.EntireColumn.AutoFit()

            Catch e As Runtime.InteropServices.COMException

            End Try


            lxlRange = lxlSheet.Range(lsStartCell, lxlSheet.Cells(liPrvTabela, liStartCellIndex + liTotalColumns - 1))

            Try
                lxlRange = lxlSheet.Range(ConvertToAlpha(liStartCellIndex) & liPrvTabela + 1, ConvertToAlpha(liStartCellIndex + liTotalColumns - 1) & liPrvTabela + liTotalRows)

                ' Title rows sit 4, 3 and 2 rows above the header row, so the header row must be 5
                ' or more. Example with 7 columns: (7-1)/2 = 3, so the left blocks span A-C and
                ' DesnoDolu spans D-G.
                If (liCnt = 0) Then
                    ''Entry for first level report common heading
                    lxlRange = lxlSheet.Range(ConvertToAlpha(liStartCellIndex) & (liPrvTabela - 4), ConvertToAlpha(liStartCellIndex + Konv.ObjVoInt(((liTotalColumns - 1) / 2)) - 1) & (liPrvTabela - 4))
                    lxlRange.Clear()
                    lxlRange.Merge()
                    lxlRange.Value = LevoGore
                    lxlRange.HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                    lxlRange.RowHeight = 30

                    lxlRange = lxlSheet.Range(ConvertToAlpha(liStartCellIndex) & (liPrvTabela - 3), ConvertToAlpha(liStartCellIndex + liTotalColumns - 1) & (liPrvTabela - 3))
                    lxlRange.Clear()
                    lxlRange.Merge()
                    lxlRange.Value = Naslov
                    lxlRange.HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter


                    lxlRange = lxlSheet.Range(ConvertToAlpha(liStartCellIndex) & (liPrvTabela - 2), ConvertToAlpha(liStartCellIndex + Konv.ObjVoInt(((liTotalColumns - 1) / 2)) - 1) & (liPrvTabela - 2))
                    lxlRange.Clear()
                    lxlRange.Merge()
                    lxlRange.Value = LevoDolu
                    lxlRange.HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft

                    lxlRange = lxlSheet.Range(ConvertToAlpha(liStartCellIndex + Konv.ObjVoInt((liTotalColumns - 1) / 2)) & (liPrvTabela - 2), ConvertToAlpha(liStartCellIndex + liTotalColumns - 1) & (liPrvTabela - 2))
                    lxlRange.Clear()
                    lxlRange.Merge()
                    lxlRange.Value = DesnoDolu
                    lxlRange.HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                    lxlRange.RowHeight = 50


                    ' Code columns are shown padded to six digits, for example 42 displays as
                    ' 000042. This applies only to the first table.
                    For j As Integer = 0 To (liTotalColumns - 1)
                        If lObjDataTable.Columns(j).ColumnName.ToString().ToUpper() = "SIFRA_ART" Then
                            lxlRange = lxlSheet.Range(ConvertToAlpha(liStartCellIndex + j) & liPrvTabela + 1, ConvertToAlpha(liStartCellIndex + j) & liPrvTabela + liTotalRows)
                            lxlRange.NumberFormat = "000000"
                        ElseIf lObjDataTable.Columns(j).ColumnName.ToString().ToUpper() = "SIFRA_KUP" Then
                            lxlRange = lxlSheet.Range(ConvertToAlpha(liStartCellIndex + j) & liPrvTabela + 1, ConvertToAlpha(liStartCellIndex + j) & liPrvTabela + liTotalRows)
                            lxlRange.NumberFormat = "000000"
                        ElseIf lObjDataTable.Columns(j).ColumnName.ToString().ToUpper() = "SIFRA_SUR" Then
                            lxlRange = lxlSheet.Range(ConvertToAlpha(liStartCellIndex + j) & liPrvTabela + 1, ConvertToAlpha(liStartCellIndex + j) & liPrvTabela + liTotalRows)
                            lxlRange.NumberFormat = "000000"
                        End If
                    Next

                    ''Entry for column wise header

                    lxlRange = lxlSheet.Range(ConvertToAlpha(liStartCellIndex) & liPrvTabela, ConvertToAlpha(liStartCellIndex + liTotalColumns - 1) & liPrvTabela)
                    ' The ArrNaslovi captions overwrite the column names written above. They fill
                    ' the header row left to right, one per column.
                    lxlRange.Value2 = ArrNaslovi.ToArray()

                End If

            Catch e As Runtime.InteropServices.COMException
                MsgBox(e.Message)
            End Try

            Try

            Catch e As Runtime.InteropServices.COMException

            End Try
            ' Excel is shown after each table. Clearing the reference leaves the workbook open for
            ' the user.
            lxlAppl.Visible = True

        Next liCnt
        Catch When Not lxlAppl.Visible
            If lxlBook IsNot Nothing Then lxlBook.Close(False)
            lxlAppl.Quit()
            Throw
        Finally
            ' The session goes back to its own culture, also when the workbook could not be made.
            System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(lsNeKulturType)
        End Try
        lxlAppl = Nothing
    End Sub


#End Region

End Class
End Namespace
