''' <summary>
''' Column style of the report grid (NasDataGrid). It keeps the column's settings from the grid
''' parameters (sums, running totals, formulas and counters are computed by the viewer form from
''' these), paints the cell with the column's format, font and colour, and reports the user's
''' choice on a cell: Enter (in a read-only column) or double-click raises IzbraNesto, a function
''' key raises IzbraFunk, and a width change raises ResizeKolona.
''' </summary>
Public Class DataGridMojColumnStyle
    Inherits DataGridTextBoxColumn

    ''' <summary>
    ''' TekRed is the grid's CurrentRowIndex when the event fires, not a row passed in by the
    ''' caller; ImePole is the column's ImeId, so handlers tell columns apart by that name.
    ''' </summary>
    Public Event IzbraNesto(ByVal TekRed As Int32, ByVal ImePole As String)
    ''' <summary>
    ''' The argument is whatever KolonaVoGridot was set to; the class never computes it, so it stays
    ''' 0 until the caller assigns it.
    ''' </summary>
    Public Event ResizeKolona(ByVal Kolona As Integer)
    ''' <summary>
    ''' Vrednost is the editing TextBox's text at the key press, which can be an edit that has not
    ''' yet been written back to the data source.
    ''' </summary>
    Public Event IzbraFunk(ByVal TekRed As Int32, ByVal ImePole As String, ByVal Key As Keys, ByVal Vrednost As String)

    ''' <summary>
    ''' Paint uses this only to ask for the row's KakovProbl; when it is Nothing, rows are never
    ''' painted red.
    ''' </summary>
    Private bGrid As NasDataGrid
    Private bBojaStr As String
    Private bxProblem As String
    ''' <summary>
    ''' Stays Nothing when the colour name is not a known colour (for example an empty or misspelled
    ''' name), and the grid's own back brush is used.
    ''' </summary>
    Private bPozadina As Brush

    Private bImeId As String = ""
    Private bDaliSuma As String = ""
    Private bKojTipPodatoci As String = ""
    Private bKojTipNumeric As String = ""
    Private bFormulaTek As String = ""
    Private bFormulaNaPocSost As String = ""
    Private bFormulaEdit As String = ""
    Private bRTotal As String = ""
    Private bOrigPoleZaRTotal As String = ""
    Private bKolonaVoGridot As Integer
    Private bPocVr As String = ""
    Private bKod As String = ""
    Private bFormatStr As String = ""
    Private bDaliBrojac As String = ""
    Private bPodredlivo As String = ""
    ''' <summary>
    ''' FontGolemina and FontIme are only stored; Paint draws with FontTek alone.
    ''' </summary>
    Private bFontGolemina As Integer
    Private bFontIme As String = ""
    Private bFontTek As Font

    Public Sub New(ByVal DaliEdit As Boolean, ByVal Grid As NasDataGrid, ByVal DviziDesnoNaEnter As Boolean, _
                   ByVal BridanoSifra As String, ByVal Boja As String, ByVal xProblem As String)
        MyBase.New()
        ' ReadOnly also decides whether Enter raises IzbraNesto in Pole_KeyDown.
        Me.ReadOnly = Not DaliEdit
        bGrid = Grid
        bBojaStr = Boja
        ' An unknown name yields a colour whose IsKnownColor is False, so the next line creates no
        ' brush.
        Dim BojaKolona As Color = Color.FromName(Konv.ObjVoStr(Boja).Trim)
        If BojaKolona.IsKnownColor Then bPozadina = New SolidBrush(BojaKolona)
        bxProblem = xProblem
        ' TextBox is the editing control that DataGridTextBoxColumn supplies, so these handlers
        ' fire only while a cell of this column is being edited.
        AddHandler TextBox.KeyDown, AddressOf Pole_KeyDown
        AddHandler TextBox.DoubleClick, AddressOf Pole_DoubleClick
    End Sub

#Region " Svojstva "
    Public Property ImeId() As String
        Get
            Return bImeId
        End Get
        Set(ByVal Value As String)
            bImeId = Value
        End Set
    End Property
    Public Property DaliSuma() As String
        Get
            Return bDaliSuma
        End Get
        Set(ByVal Value As String)
            bDaliSuma = Value
        End Set
    End Property
    Public Property KojTipPodatoci() As String
        Get
            Return bKojTipPodatoci
        End Get
        Set(ByVal Value As String)
            bKojTipPodatoci = Value
        End Set
    End Property
    Public Property KojTipNumeric() As String
        Get
            Return bKojTipNumeric
        End Get
        Set(ByVal Value As String)
            bKojTipNumeric = Value
        End Set
    End Property
    Public Property FormulaTek() As String
        Get
            Return bFormulaTek
        End Get
        Set(ByVal Value As String)
            bFormulaTek = Value
        End Set
    End Property
    Public Property FormulaNaPocSost() As String
        Get
            Return bFormulaNaPocSost
        End Get
        Set(ByVal Value As String)
            bFormulaNaPocSost = Value
        End Set
    End Property
    Public Property FormulaEdit() As String
        Get
            Return bFormulaEdit
        End Get
        Set(ByVal Value As String)
            bFormulaEdit = Value
        End Set
    End Property
    Public Property RTotal() As String
        Get
            Return bRTotal
        End Get
        Set(ByVal Value As String)
            bRTotal = Value
        End Set
    End Property
    Public Property OrigPoleZaRTotal() As String
        Get
            Return bOrigPoleZaRTotal
        End Get
        Set(ByVal Value As String)
            bOrigPoleZaRTotal = Value
        End Set
    End Property
    Public Property KolonaVoGridot() As Integer
        Get
            Return bKolonaVoGridot
        End Get
        Set(ByVal Value As Integer)
            bKolonaVoGridot = Value
        End Set
    End Property
    Public Property PocVr() As String
        Get
            Return bPocVr
        End Get
        Set(ByVal Value As String)
            bPocVr = Value
        End Set
    End Property
    Public Property Kod() As String
        Get
            Return bKod
        End Get
        Set(ByVal Value As String)
            bKod = Value
        End Set
    End Property
    ''' <summary>
    ''' Format of numbers and dates in the cell, e.g. "#,##0.00". Empty shows the value as is.
    ''' </summary>
    Public Property FormatStr() As String
        Get
            Return bFormatStr
        End Get
        Set(ByVal Value As String)
            bFormatStr = Value
        End Set
    End Property
    Public Property DaliBrojac() As String
        Get
            Return bDaliBrojac
        End Get
        Set(ByVal Value As String)
            bDaliBrojac = Value
        End Set
    End Property
    ''' <summary>
    ''' Sort key of the column among the crosstab columns (PodrediCol).
    ''' </summary>
    Public Property Podredlivo() As String
        Get
            Return bPodredlivo
        End Get
        Set(ByVal Value As String)
            bPodredlivo = Value
        End Set
    End Property
    Public Property FontGolemina() As Integer
        Get
            Return bFontGolemina
        End Get
        Set(ByVal Value As Integer)
            bFontGolemina = Value
        End Set
    End Property
    Public Property FontIme() As String
        Get
            Return bFontIme
        End Get
        Set(ByVal Value As String)
            bFontIme = Value
        End Set
    End Property
    ''' <summary>
    ''' Font the cells are painted with. Nothing paints with the grid's font.
    ''' </summary>
    Public Property FontTek() As Font
        Get
            Return bFontTek
        End Get
        Set(ByVal Value As Font)
            bFontTek = Value
        End Set
    End Property
    ''' <summary>
    ''' Colour name of the column (e.g. "YELLOW"); the cells are painted on it.
    ''' </summary>
    Public ReadOnly Property BojaStr() As String
        Get
            Return bBojaStr
        End Get
    End Property
    ''' <summary>
    ''' When not empty, rows whose xProblem value (NasDataGrid.KakovProbl) is filled are painted in
    ''' red.
    ''' </summary>
    Public ReadOnly Property xProblem() As String
        Get
            Return bxProblem
        End Get
    End Property
#End Region

    Protected Overrides Sub Paint(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal source As CurrencyManager, ByVal rowNum As Integer, _
                                  ByVal backBrush As Brush, ByVal foreBrush As Brush, ByVal alignToRight As Boolean)
        ' The value is read from the bound source, so the painted text ignores any edit still in
        ' the TextBox.
        Dim Vred As Object = GetColumnValueAtRow(source, rowNum)
        Dim Tekst As String
        If Vred Is Nothing OrElse IsDBNull(Vred) Then
            Tekst = NullText
        ElseIf bFormatStr <> "" AndAlso TypeOf Vred Is IFormattable Then
            Tekst = CType(Vred, IFormattable).ToString(bFormatStr, Nothing)
        Else
            Tekst = Vred.ToString
        End If

        Dim Pozadina As Brush = backBrush
        ' A selected row keeps its selection colour.
        Dim Izbran As Boolean = TypeOf backBrush Is SolidBrush AndAlso CType(backBrush, SolidBrush).Color = DataGridTableStyle.SelectionBackColor
        If bPozadina IsNot Nothing AndAlso Not Izbran Then Pozadina = bPozadina
        Dim Pero As Brush = foreBrush
        ' Both conditions must hold: the column has a non-blank xProblem, and the grid reports a
        ' non-blank problem for this rowNum.
        If Konv.ObjVoStr(bxProblem).Trim <> "" AndAlso bGrid IsNot Nothing AndAlso bGrid.KakovProbl(rowNum).Trim <> "" Then
            Pero = Brushes.Red
        End If

        g.FillRectangle(Pozadina, bounds)
        Dim Fnt As Font = bFontTek
        ' Without FontTek the text uses the grid's font, so a column with no font of its own
        ' follows any later change to the grid's font.
        If Fnt Is Nothing Then Fnt = DataGridTableStyle.DataGrid.Font
        ' NoWrap keeps the text on one line, and since NoClip is not set, text longer than the
        ' cell is cut off at the cell edge; left alignment is the StringFormat default (Near), so
        ' only Right and Center need setting.
        Dim Fmt As New StringFormat(StringFormatFlags.NoWrap)
        Fmt.LineAlignment = StringAlignment.Center
        If Alignment = HorizontalAlignment.Right Then
            Fmt.Alignment = StringAlignment.Far
        ElseIf Alignment = HorizontalAlignment.Center Then
            Fmt.Alignment = StringAlignment.Center
        End If
        g.DrawString(Tekst, Fnt, Pero, RectangleF.op_Implicit(bounds), Fmt)
    End Sub

    ''' <summary>
    ''' WidthChanged fires for every width change, whether the user drags the column or code sets
    ''' the width.
    ''' </summary>
    Private Sub Stil_WidthChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.WidthChanged
        RaiseEvent ResizeKolona(bKolonaVoGridot)
    End Sub

    Private Sub Pole_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        ' The edited cell is always in the current row, so the grid's CurrentRowIndex identifies
        ' it.
        Dim Red As Integer = DataGridTableStyle.DataGrid.CurrentRowIndex
        ' Enter in an editable column matches neither branch, so it is not marked handled and the
        ' grid processes it as usual.
        If e.KeyCode = Keys.Enter AndAlso Me.ReadOnly Then
            e.Handled = True
            RaiseEvent IzbraNesto(Red, bImeId)
        ElseIf e.KeyCode >= Keys.F1 AndAlso e.KeyCode <= Keys.F12 AndAlso _
               e.KeyCode <> Keys.F3 AndAlso e.KeyCode <> Keys.F8 AndAlso e.KeyCode <> Keys.F10 Then
            ' F3, F8 and F10 belong to the viewer form (confirm, search).
            RaiseEvent IzbraFunk(Red, bImeId, e.KeyCode, TextBox.Text)
        End If
    End Sub

    ''' <summary>
    ''' Unlike Enter, a double-click raises IzbraNesto in editable columns too.
    ''' </summary>
    Private Sub Pole_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent IzbraNesto(DataGridTableStyle.DataGrid.CurrentRowIndex, bImeId)
    End Sub
End Class
