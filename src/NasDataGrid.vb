' A DataGrid that tracks a bound DataTable, a per-row stability array and a forced column header
' height. BrisiRed, InsertRed and DodajPrazenRed commit each edit with AcceptChanges. InsertRed
' and DodajPrazenRed then adjust MaxRow themselves, and row deletion lowers it through the
' RowDeleted handler. Each of these paths resizes StabilniRedovi through
' InicirajKolkuRediciStabilno. bTabela starts as Nothing, so PostaviTabela or the two-argument
' InicirajKolkuRediciStabilno must run before any table method. OnLayout and OnPaint reapply the
' header height before the base class draws.
Option Strict On
Option Explicit On 

Imports System.Windows.Forms
Imports System.Drawing
Imports System.Reflection


Public Class NasDataGrid
    Inherits DataGrid
    Private Const KolkuZgol As Integer = 10


    ''' <summary>
    ''' Indexed 0 to MaxRow, one slot more than the MaxRow rows that StabilnoPostavi fills.
    ''' </summary>
    Public StabilniRedovi() As GridStabilnosti
    Public BeseRowNum As Integer = -1
    Public NaglasenRed As Integer = -1
    Public DrugNaglasenRed As Integer = -1
    Public FabrickaPaintLogikaOdGrid As Boolean = False
    Private MaxRow As Integer = -1
    Private bDozvoliNavigacija As Boolean = True
    Private bDviziDesnoNaEnter As Boolean
    Private WithEvents bTabela As DataTable
    Public Structure FontGrid
        Public ImaFont As Boolean
        Public ImeFont As String
        Public GoleminaFont As Single
    End Structure

    Public Enum GridStabilnosti
        Nestabilen
        Stabilen
    End Enum

    Public ForsPaint As Boolean = False
    Private bColumnHeaderHeight As Integer = 18


    Public Sub New(ByVal DaliDviziDesnoNaEnter As Boolean)
        bDviziDesnoNaEnter = DaliDviziDesnoNaEnter
    End Sub

    Public Sub PostaviTabela(ByVal wTabela As DataTable)
        bTabela = wTabela
    End Sub

    Public Sub BrisiTabela()
        bTabela.Clear()
        InicirajKolkuRediciStabilno(-1)
        BeseRowNum = -1
    End Sub

    Public Sub BrisiRed(ByVal KojRedNulaBaziran As Integer)
        bTabela.Rows.RemoveAt(KojRedNulaBaziran)
        bTabela.AcceptChanges()
    End Sub

    Public Sub InsertRed(ByVal KojRedNulaBaziran As Integer)
        Dim NovRed As DataRow = bTabela.NewRow
        bTabela.Rows.InsertAt(NovRed, KojRedNulaBaziran)
        bTabela.AcceptChanges()
        MaxRow = MaxRow + 1
        ' Passing MaxRow - 1 keeps MaxRow unchanged, because the callee adds 1 back; the ReDim
        ' also resets every row's stability flag.
        InicirajKolkuRediciStabilno(MaxRow - 1)
    End Sub

    Private Sub bTabela_RowDeleted(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs) Handles bTabela.RowDeleted
        ' Keeps MaxRow in step when BrisiRed removes a row, since BrisiRed does not change it.
        MaxRow = MaxRow - 1
        InicirajKolkuRediciStabilno(MaxRow - 1)
    End Sub

    Public Sub DodajPrazenRed()
        For RedCount As Integer = 1 To KolkuZgol
            Dim NovRed As DataRow = bTabela.NewRow
            bTabela.Rows.Add(NovRed)
        Next
        bTabela.AcceptChanges()
        '-------- sekogas moze da dodava za 10 pa MaxRow = MaxRow + 10
        MaxRow = MaxRow + KolkuZgol
        InicirajKolkuRediciStabilno(MaxRow - 1)
    End Sub

    Public Sub InicirajKolkuRediciStabilno(ByVal KolkuRedici As Integer, ByVal wTabela As DataTable)
        bTabela = wTabela
        InicirajKolkuRediciStabilno(KolkuRedici)
    End Sub

    Public Sub InicirajKolkuRediciStabilno(ByVal KolkuRedici As Integer)
        ' Example: KolkuRedici 9 gives MaxRow 10 and an 11-slot array; BrisiTabela's -1 gives
        ' MaxRow 0 and one slot.
        MaxRow = KolkuRedici + 1
        ' ReDim without Preserve clears every slot to Nestabilen, the first enum value.
        ReDim StabilniRedovi(MaxRow)
    End Sub

    Public Sub StabilnoPostavi(ByVal DaliEStabilno As GridStabilnosti)
        If MaxRow < 0 Then
            Exit Sub
        End If
        ' Stops before index MaxRow, which keeps its cleared Nestabilen value.
        For i As Integer = 0 To MaxRow - 1
            StabilniRedovi(i) = DaliEStabilno
        Next
    End Sub

    Public Property DozvoliNavigacija() As Boolean
        Get
            Return bDozvoliNavigacija
        End Get
        Set(ByVal Value As Boolean)
            bDozvoliNavigacija = Value
        End Set
    End Property

    Public Property DviziDesnoNaEnter() As Boolean
        Get
            Return bDviziDesnoNaEnter
        End Get
        Set(ByVal Value As Boolean)
            bDviziDesnoNaEnter = Value
        End Set
    End Property

    Public Function KakovProbl(ByVal KojRedNulaBaziran As Integer) As String
        If bTabela Is Nothing Then
            Return ""
        End If
        Try
            ' Any failure, such as an out-of-range row or a table with no xProblem column, yields
            ' "".
            Return Konv.ObjVoStr(bTabela.Rows(KojRedNulaBaziran).Item("xProblem"))
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Public ReadOnly Property Redici() As Integer
        Get
            Return MaxRow
        End Get
    End Property

    Public Sub FontPostavi(ByVal wFontGrid As FontGrid)
        If Not wFontGrid.ImaFont Then
            Exit Sub
        End If
        Dim wFontIme As String = Konv.ObjVoStr(wFontGrid.ImeFont).Trim
        If wFontIme = "" Then
            wFontIme = Me.Font.Name
        End If
        Dim wFontSize As Single = Convert.ToSingle(Konv.ObjVoDec(wFontGrid.GoleminaFont))
        If wFontSize <= 0 Then
            wFontSize = Me.Font.Size
        End If
        Me.Font = New Font(wFontIme, wFontSize)
    End Sub

    Public Property ColumnHeaderHeight() As Integer
        Get
            Return bColumnHeaderHeight
        End Get
        Set(ByVal Value As Integer)
            bColumnHeaderHeight = Value
            ' Forces a relayout at once, so the new height applies without waiting for a repaint.
            OnLayout(Nothing)
        End Set
    End Property


    Protected Overrides Sub OnLayout(ByVal levent As LayoutEventArgs)
        setColumnHeaderSize()
        MyBase.OnLayout(levent)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        setColumnHeaderSize()
        MyBase.OnPaint(e)
    End Sub

    Private Sub setColumnHeaderSize()
        Try
            If Not Me Is Nothing Then
                Dim grid As New DataGrid
                ' The field is declared on DataGrid, so its FieldInfo, taken from a plain
                ' DataGrid, also reads and writes this subclass.
                Dim f As FieldInfo = grid.GetType().GetField("headerFontHeight", BindingFlags.Instance Or BindingFlags.NonPublic)
                If f Is Nothing Then Exit Sub ' Mono's DataGrid keeps no such field
                Dim originalValue As Integer = CType(f.GetValue(Me), Integer)
                ' A negative height leaves the grid's own header height unchanged.
                If ColumnHeaderHeight >= 0 Then
                    f.SetValue(Me, ColumnHeaderHeight)
                End If
            End If
        Catch pEx As Exception
            Throw pEx
        End Try
    End Sub

End Class
