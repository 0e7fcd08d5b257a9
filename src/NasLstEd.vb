''' <summary>
''' Editable list grid: a ListView whose columns are edited through the text boxes given to
''' DodajKolona. The boxes stay on the caller's form (next to the list, so they share its parent);
''' the list places the box of the current column over the current cell. All boxes hold the values
''' of the current row, and every change in a box is written straight into that row's cell, so the
''' code behind a box (a code box filling its name box, a check clearing other boxes) also fills
''' the row. Rows are numbered from 1.
''' Keys in a box: Enter and Tab go to the next column that is not read-only and not zero-wide
''' (after the last one to the next row, and a new empty row is added below a filled last row),
''' Shift+Tab goes back, Up and Down change the row (an empty one is entered at its first column), Left and Right change the column at the ends
''' of the text, Ctrl+Delete deletes the row when MozeBrisenjeRed is set. Before the cell is left
''' the box must be in order (VoRed) and the column's IzlezOdPole may refuse; before the row is left
''' the routine given to PostaviCallBackRutini may refuse. A list made with DaliEdit False only
''' browses: Up and Down move the row, Enter or a double-click raise Prifateno, and a click on a
''' column header sorts by that column.
''' </summary>
Public Class NasLstEd
    Inherits ListView

    Public Enum LstTekPodred
        Rastecki
        Opagacki
    End Enum

    Public Delegate Function IzlezOdPole() As Boolean
    Public Delegate Function VlezVoPole() As Boolean
    Public Delegate Function RutinaOdiVoNovRedica(ByVal OdRed As Integer) As Boolean

    ''' <summary>
    ''' The current row changed. The boxes already hold the new row's values.
    ''' </summary>
    Public Event VoNovaRedica(ByVal Kojaredica As Integer)
    ''' <summary>
    ''' Browsing list: the user accepted the row (Enter or double-click).
    ''' </summary>
    Public Event Prifateno(ByVal Redica As Integer)

    Private Class Kolona
        Public Kluc As String
        Public Pole As OpstTextBox
        Public SamoCitaj As Boolean
        Public Izlez As IzlezOdPole
        Public Vlez As VlezVoPole
    End Class

    Private bKoloni As New List(Of Kolona)
    Private bDaliEdit As Boolean
    Private bFontVred As Font
    Private bMozeBrisenjeRed As Boolean
    Private bCallBack As RutinaOdiVoNovRedica
    ' Current cell: item index (-1 = none) and column index.
    Private bTekRed As Integer = -1
    Private bTekKol As Integer
    ' Counts the moves; a move started from inside a handler of another move makes the outer one stop.
    Private bPoteg As Integer
    ' True while the boxes are filled from a row, so their TextChanged writes nothing back.
    Private bPolnam As Boolean
    Private bPodred As LstTekPodred = LstTekPodred.Opagacki
    Private bPodredKol As Integer = -1

    ''' <summary>
    ''' FontNsl is the font of the column headings, FontVred of the rows and the boxes. GreskaProv
    ''' is not used by the list.
    ''' </summary>
    Public Sub New(ByVal Ime As String, ByVal xKoor As Integer, ByVal yKoor As Integer, ByVal Sirina As Integer, ByVal Visina As Integer, _
                   Optional ByVal GreskaProv As ErrorProvider = Nothing, Optional ByVal DaliEdit As Boolean = True, _
                   Optional ByVal FontNsl As Font = Nothing, Optional ByVal FontVred As Font = Nothing)
        MyBase.New()
        Name = Ime
        Location = New Point(xKoor, yKoor)
        Size = New Size(Sirina, Visina)
        View = View.Details
        FullRowSelect = True
        HideSelection = False
        MultiSelect = False
        bDaliEdit = DaliEdit
        If DaliEdit Then HeaderStyle = ColumnHeaderStyle.Nonclickable
        If FontNsl IsNot Nothing Then Font = FontNsl
        bFontVred = FontVred
        If bFontVred Is Nothing Then bFontVred = Font
    End Sub

#Region " Koloni i redici "
    ''' <summary>
    ''' Adds a column edited in Pole. SamoCitaj columns are skipped by the keys (their box is still
    ''' filled and written like the others).
    ''' </summary>
    Public Sub DodajKolona(ByVal Kluc As String, ByVal Naslov As String, ByVal Pole As OpstTextBox, ByVal Sirina As Integer, _
                           Optional ByVal SamoCitaj As Boolean = False, Optional ByVal Izlez As IzlezOdPole = Nothing, Optional ByVal Vlez As VlezVoPole = Nothing)
        Dim k As New Kolona
        k.Kluc = Kluc
        k.Pole = Pole
        k.SamoCitaj = SamoCitaj
        k.Izlez = Izlez
        k.Vlez = Vlez
        bKoloni.Add(k)
        Columns.Add(Kluc, Naslov, Math.Max(Sirina, 0))
        For Each it As ListViewItem In Items
            it.SubItems.Add("")
        Next

        With Pole
            .Visible = False
            .TabStop = False
            .Font = bFontVred
            If Not bDaliEdit Then .ReadOnly = True
        End With
        AddHandler Pole.PreviewKeyDown, AddressOf Pole_PreviewKeyDown
        AddHandler Pole.KeyDown, AddressOf Pole_KeyDown
        AddHandler Pole.TextChanged, AddressOf Pole_TextChanged
        AddHandler Pole.DoubleClick, AddressOf Pole_DoubleClick
        AddHandler Pole.ParentChanged, AddressOf Pomesteno
    End Sub

    ''' <summary>
    ''' As DodajKolona, with the width given in characters of the row font.
    ''' </summary>
    Public Sub DodajKolonaSirChar(ByVal Kluc As String, ByVal Naslov As String, ByVal Pole As OpstTextBox, ByVal SirChar As Integer, _
                           Optional ByVal SamoCitaj As Boolean = False, Optional ByVal Izlez As IzlezOdPole = Nothing, Optional ByVal Vlez As VlezVoPole = Nothing)
        Dim SirZnak As Integer = TextRenderer.MeasureText("abcdefghijklmnopqrstuvwxyz", bFontVred).Width \ 26
        DodajKolona(Kluc, Naslov, Pole, SirChar * SirZnak, SamoCitaj, Izlez, Vlez)
    End Sub

    ''' <summary>
    ''' Value of the column in the current row.
    ''' </summary>
    Public Function Pole(ByVal Kluc As String) As String
        Return Pole(Kluc, bTekRed + 1)
    End Function

    ''' <summary>
    ''' Value of the column in row Redica (from 1). A row that does not exist gives "".
    ''' </summary>
    Public Function Pole(ByVal Kluc As String, ByVal Redica As Integer) As String
        Dim Kol As Integer = NajdiKol(Kluc)
        If Redica < 1 OrElse Redica > Items.Count Then Return ""
        Return Items(Redica - 1).SubItems(Kol).Text
    End Function

    Public Sub Stavi(ByVal Kluc As String, ByVal Redica As Integer, ByVal Vrednost As String)
        Dim Kol As Integer = NajdiKol(Kluc)
        If Redica < 1 OrElse Redica > Items.Count Then Exit Sub
        Items(Redica - 1).SubItems(Kol).Text = Vrednost
        If Redica - 1 = bTekRed Then
            bPolnam = True
            bKoloni(Kol).Pole.Text = Vrednost
            bPolnam = False
        End If
    End Sub

    ''' <summary>
    ''' Adds an empty row at the end.
    ''' </summary>
    Public Sub DodajRedica()
        DodajRedica(New String() {})
    End Sub

    ''' <summary>
    ''' Adds a row at the end; the values go to the columns in the order they were added.
    ''' </summary>
    Public Sub DodajRedica(ByVal Vrednosti() As String)
        Dim it As New ListViewItem
        it.Font = bFontVred
        For i As Integer = 0 To Columns.Count - 1
            Dim Vred As String = ""
            If i < Vrednosti.Length AndAlso Vrednosti(i) IsNot Nothing Then Vred = Vrednosti(i)
            If i = 0 Then
                it.Text = Vred
            Else
                it.SubItems.Add(Vred)
            End If
        Next
        Items.Add(it)
    End Sub

    Public Sub BrisiLista()
        Items.Clear()
        bTekRed = -1
    End Sub

    Public Sub PoleSetReadOnly(ByVal Kluc As String, ByVal SamoCitaj As Boolean)
        bKoloni(NajdiKol(Kluc)).SamoCitaj = SamoCitaj
    End Sub

    Public Function PoleGetReadOnly(ByVal Kluc As String) As Boolean
        Return bKoloni(NajdiKol(Kluc)).SamoCitaj
    End Function

    Public ReadOnly Property BrojNaRedici() As Integer
        Get
            Return Items.Count
        End Get
    End Property

    Public ReadOnly Property BrojNaKoloni() As Integer
        Get
            Return Columns.Count
        End Get
    End Property

    ''' <summary>
    ''' Current row, from 1; 0 when there is none.
    ''' </summary>
    Public ReadOnly Property TekovnaRedica() As Integer
        Get
            Return bTekRed + 1
        End Get
    End Property

    Public Property MozeBrisenjeRed() As Boolean
        Get
            Return bMozeBrisenjeRed
        End Get
        Set(ByVal Value As Boolean)
            bMozeBrisenjeRed = Value
        End Set
    End Property

    ''' <summary>
    ''' Width the list needs to show all columns without a horizontal scroll bar.
    ''' </summary>
    Public Function SirinaPoKoloni() As Integer
        Dim Sir As Integer = SystemInformation.VerticalScrollBarWidth + 4
        For Each ch As ColumnHeader In Columns
            Sir += ch.Width
        Next
        Return Sir
    End Function

    ''' <summary>
    ''' Rutina(OdRed) is asked before the current row OdRed is left; False keeps the row.
    ''' </summary>
    Public Sub PostaviCallBackRutini(ByVal Rutina As RutinaOdiVoNovRedica)
        bCallBack = Rutina
    End Sub

    Private Function NajdiKol(ByVal Kluc As String) As Integer
        Dim Kol As Integer = bKoloni.FindIndex(Function(k) String.Equals(k.Kluc, Kluc, StringComparison.OrdinalIgnoreCase))
        If Kol < 0 Then Throw New ArgumentException("NasLstEd " & Name & ": nema kolona " & Kluc)
        Return Kol
    End Function
#End Region

#Region " Crtanje i pocetok "
    Public Sub PocniCrtanje()
        BeginUpdate()
    End Sub

    ''' <summary>
    ''' Ends the filling and takes the focus (the list hands it to the box of the current cell).
    ''' </summary>
    Public Sub ZavrsiCrtanje()
        EndUpdate()
        If CanFocus Then Focus()
    End Sub

    Public Sub ZavrsiCrtanjeBezFokus()
        EndUpdate()
    End Sub

    ''' <summary>
    ''' Goes to the first row and its first column that takes input, and focuses its box.
    ''' </summary>
    Public Sub Pocni()
        PocniBezFokus()
        FokusPole()
    End Sub

    Public Sub PocniBezFokus()
        If Items.Count = 0 OrElse bKoloni.Count = 0 Then
            bTekRed = -1
            Exit Sub
        End If
        Dim Kol As Integer = SlednaKol(-1, 1)
        If Kol < 0 Then Kol = 0
        bTekRed = -1
        OdiNa(0, Kol, False)
    End Sub

    Public Sub OdiNaKolonaTekRedica(ByVal Kluc As String, ByVal SoFokus As Boolean)
        If bTekRed < 0 Then Exit Sub
        OdiNa(bTekRed, NajdiKol(Kluc), SoFokus)
    End Sub

    Public Sub OdiNaRedicaKolona(ByVal Redica As Integer, ByVal Kluc As String)
        If Redica < 1 OrElse Redica > Items.Count Then Exit Sub
        OdiNa(Redica - 1, NajdiKol(Kluc), True)
    End Sub
#End Region

#Region " Dvizenje "
    ''' <summary>
    ''' Makes (Red, Kol) the current cell: a new row fills the boxes and raises VoNovaRedica, the
    ''' column's box is put over the cell (and focused with SoFokus), and VlezVoPole is called.
    ''' </summary>
    Private Sub OdiNa(ByVal Red As Integer, ByVal Kol As Integer, ByVal SoFokus As Boolean)
        bPoteg += 1
        Dim MojPoteg As Integer = bPoteg
        Dim NovRed As Boolean = (Red <> bTekRed)
        bTekRed = Red
        bTekKol = Kol
        If NovRed Then
            bPolnam = True
            For i As Integer = 0 To bKoloni.Count - 1
                bKoloni(i).Pole.Text = Items(Red).SubItems(i).Text
            Next
            bPolnam = False
            Items(Red).Selected = True
            Items(Red).Focused = True
            EnsureVisible(Red)
        End If

        Dim Tek As OpstTextBox = bKoloni(Kol).Pole
        Postavi()
        Tek.Visible = True
        Tek.BringToFront()
        If SoFokus AndAlso Tek.CanFocus Then
            Tek.Focus()
            Tek.SelectAll()
        End If
        ' The focus change runs the old box's Validated, which may already have moved elsewhere.
        If MojPoteg <> bPoteg Then Exit Sub
        For Each k As Kolona In bKoloni
            If k.Pole IsNot Tek Then k.Pole.Visible = False
        Next

        If NovRed Then RaiseEvent VoNovaRedica(Red + 1)
        If MojPoteg <> bPoteg Then Exit Sub
        If bKoloni(Kol).Vlez IsNot Nothing Then bKoloni(Kol).Vlez()
    End Sub

    ''' <summary>
    ''' The user leaves the current cell for (Red, Kol). In an editing list the box must be in
    ''' order, IzlezOdPole must agree and, for another row, the row routine must agree. Red past
    ''' the last row adds an empty row when the last row is not empty, otherwise the focus goes on
    ''' to the next control of the form.
    ''' </summary>
    Private Sub Dvizi(ByVal Red As Integer, ByVal Kol As Integer)
        If bTekRed < 0 OrElse Red < 0 OrElse Kol < 0 Then Exit Sub
        Dim MojPoteg As Integer = bPoteg
        If bDaliEdit Then
            Dim k As Kolona = bKoloni(bTekKol)
            If Not k.Pole.VoRed() Then Exit Sub
            If k.Izlez IsNot Nothing AndAlso Not k.Izlez() Then Exit Sub
            If MojPoteg <> bPoteg Then Exit Sub
            Items(bTekRed).SubItems(bTekKol).Text = k.Pole.Text
            If Red <> bTekRed AndAlso bCallBack IsNot Nothing Then
                If Not bCallBack(bTekRed + 1) Then Exit Sub
                ' The routine may have filled the list anew.
                If MojPoteg <> bPoteg OrElse bTekRed < 0 Then Exit Sub
            End If
            If Red >= Items.Count Then
                If PrazenRed(Items.Count - 1) Then
                    Parent.SelectNextControl(Me, True, True, True, True)
                    Exit Sub
                End If
                DodajRedica()
            End If
        End If
        If Red >= Items.Count Then Exit Sub
        If bDaliEdit AndAlso Red <> bTekRed AndAlso PrazenRed(Red) Then Kol = Math.Max(SlednaKol(-1, 1), 0)
        OdiNa(Red, Kol, True)
    End Sub

    ''' <summary>
    ''' Next column from Kol in direction Smer (1 or -1) that takes input; -1 when there is none.
    ''' A browsing list takes every visible column.
    ''' </summary>
    Private Function SlednaKol(ByVal Kol As Integer, ByVal Smer As Integer) As Integer
        Kol += Smer
        Do While Kol >= 0 AndAlso Kol < bKoloni.Count
            If Columns(Kol).Width > 0 AndAlso (Not bDaliEdit OrElse Not bKoloni(Kol).SamoCitaj) Then Return Kol
            Kol += Smer
        Loop
        Return -1
    End Function

    Private Function PrazenRed(ByVal Red As Integer) As Boolean
        For Each s As ListViewItem.ListViewSubItem In Items(Red).SubItems
            If s.Text.Trim <> "" Then Return False
        Next
        Return True
    End Function

    Private Sub NaprednaKol()
        Dim Kol As Integer = SlednaKol(bTekKol, 1)
        If Kol >= 0 Then
            Dvizi(bTekRed, Kol)
        Else
            Dvizi(bTekRed + 1, Math.Max(SlednaKol(-1, 1), 0))
        End If
    End Sub

    Private Sub NazadKol()
        Dim Kol As Integer = SlednaKol(bTekKol, -1)
        If Kol >= 0 Then
            Dvizi(bTekRed, Kol)
        ElseIf bTekRed > 0 Then
            Dvizi(bTekRed - 1, Math.Max(SlednaKol(bKoloni.Count, -1), 0))
        End If
    End Sub

    Private Sub BrisiRed()
        If bCallBack IsNot Nothing AndAlso Not bCallBack(bTekRed + 1) Then Exit Sub
        If Items.Count = 1 Then
            For Each k As Kolona In bKoloni
                k.Pole.Text = ""
            Next
            Exit Sub
        End If
        Dim Red As Integer = Math.Min(bTekRed, Items.Count - 2)
        Items.RemoveAt(bTekRed)
        bTekRed = -1
        OdiNa(Red, bTekKol, True)
    End Sub

    Private Sub FokusPole()
        If bTekRed < 0 Then Exit Sub
        Dim Tek As OpstTextBox = bKoloni(bTekKol).Pole
        If Tek.CanFocus Then Tek.Focus()
    End Sub

    ''' <summary>
    ''' Puts the current box over the current cell, in the coordinates of the box's parent.
    ''' </summary>
    Private Sub Postavi()
        If bTekRed < 0 OrElse bTekRed >= Items.Count Then Exit Sub
        Dim Tek As OpstTextBox = bKoloni(bTekKol).Pole
        Dim Kelija As Rectangle = GetItemRect(bTekRed)
        Dim x As Integer = Kelija.X
        For i As Integer = 0 To bTekKol - 1
            x += Columns(i).Width
        Next
        Dim Tocka As New Point(x, Kelija.Y)
        If Tek.Parent IsNot Nothing AndAlso IsHandleCreated AndAlso Tek.Parent.IsHandleCreated Then
            Tocka = Tek.Parent.PointToClient(PointToScreen(Tocka))
        Else
            Tocka.Offset(Left + 2, Top + 2)
        End If
        Tek.Location = Tocka
        Tek.Width = Columns(bTekKol).Width
    End Sub

    Private Sub Pomesteno(ByVal sender As Object, ByVal e As EventArgs)
        Postavi()
    End Sub

    Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
        MyBase.OnHandleCreated(e)
        Postavi()
    End Sub

    Protected Overrides Sub OnLayout(ByVal levent As LayoutEventArgs)
        MyBase.OnLayout(levent)
        Postavi()
    End Sub

    Protected Overrides Sub OnLocationChanged(ByVal e As EventArgs)
        MyBase.OnLocationChanged(e)
        Postavi()
    End Sub

    Protected Overrides Sub OnColumnWidthChanged(ByVal e As ColumnWidthChangedEventArgs)
        MyBase.OnColumnWidthChanged(e)
        Postavi()
    End Sub
#End Region

#Region " Nastani "
    Private Sub Pole_PreviewKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs)
        Select Case e.KeyCode
            Case Keys.Tab
                e.IsInputKey = bDaliEdit
            Case Keys.Enter, Keys.Up, Keys.Down
                e.IsInputKey = True
        End Select
    End Sub

    Private Sub Pole_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If bTekRed < 0 OrElse sender IsNot bKoloni(bTekKol).Pole Then Exit Sub
        Dim Tek As OpstTextBox = bKoloni(bTekKol).Pole
        Dim Obraboten As Boolean = True
        If Not bDaliEdit Then
            Select Case e.KeyCode
                Case Keys.Enter
                    RaiseEvent Prifateno(bTekRed + 1)
                Case Keys.Down
                    Dvizi(Math.Min(bTekRed + 1, Items.Count - 1), bTekKol)
                Case Keys.Up
                    Dvizi(Math.Max(bTekRed - 1, 0), bTekKol)
                Case Else
                    Obraboten = False
            End Select
        Else
            Select Case e.KeyCode
                Case Keys.Enter
                    NaprednaKol()
                Case Keys.Tab
                    If e.Shift Then NazadKol() Else NaprednaKol()
                Case Keys.Down
                    Dvizi(bTekRed + 1, bTekKol)
                Case Keys.Up
                    If bTekRed > 0 Then Dvizi(bTekRed - 1, bTekKol)
                Case Keys.Right
                    Obraboten = Tek.SelectionStart >= Tek.TextLength AndAlso Tek.SelectionLength = 0
                    If Obraboten Then NaprednaKol()
                Case Keys.Left
                    Obraboten = Tek.SelectionStart = 0 AndAlso Tek.SelectionLength = 0
                    If Obraboten Then NazadKol()
                Case Keys.Delete
                    Obraboten = e.Control AndAlso bMozeBrisenjeRed
                    If Obraboten Then BrisiRed()
                Case Else
                    Obraboten = False
            End Select
        End If
        If Obraboten Then
            e.Handled = True
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub Pole_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        If bPolnam OrElse Not bDaliEdit OrElse IsDisposed OrElse bTekRed < 0 OrElse bTekRed >= Items.Count Then Exit Sub
        Dim Kol As Integer = bKoloni.FindIndex(Function(k) k.Pole Is sender)
        Items(bTekRed).SubItems(Kol).Text = bKoloni(Kol).Pole.Text
    End Sub

    Private Sub Pole_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        If Not bDaliEdit AndAlso bTekRed >= 0 Then RaiseEvent Prifateno(bTekRed + 1)
    End Sub

    Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
        MyBase.OnDoubleClick(e)
        If Not bDaliEdit AndAlso bTekRed >= 0 Then RaiseEvent Prifateno(bTekRed + 1)
    End Sub

    ''' <summary>
    ''' The list hands its focus to the box of the current cell.
    ''' </summary>
    Protected Overrides Sub OnEnter(ByVal e As EventArgs)
        MyBase.OnEnter(e)
        ' Deferred: a focus change made inside Enter does not hold.
        If IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf VlezVoLista))
    End Sub

    Private Sub VlezVoLista()
        If Not Focused Then Exit Sub
        If bTekRed < 0 Then
            If Items.Count > 0 AndAlso bKoloni.Count > 0 Then Pocni()
        Else
            FokusPole()
        End If
    End Sub

    ''' <summary>
    ''' A click on a cell moves there (in an editing list a read-only column keeps the current one).
    ''' </summary>
    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        Dim it As ListViewItem = GetItemAt(e.X, e.Y)
        If it Is Nothing OrElse bTekRed < 0 Then Exit Sub
        Dim Kol As Integer = -1
        Dim x As Integer = GetItemRect(it.Index).X
        For i As Integer = 0 To Columns.Count - 1
            x += Columns(i).Width
            If e.X < x Then
                Kol = i
                Exit For
            End If
        Next
        If Kol < 0 OrElse Columns(Kol).Width = 0 OrElse (bDaliEdit AndAlso bKoloni(Kol).SamoCitaj) Then Kol = bTekKol
        Dvizi(it.Index, Kol)
    End Sub

    ''' <summary>
    ''' Browsing list: sorts by the clicked column, as numbers or dates when every cell is one,
    ''' ascending first and descending on the next click.
    ''' </summary>
    Protected Overrides Sub OnColumnClick(ByVal e As ColumnClickEventArgs)
        MyBase.OnColumnClick(e)
        If bDaliEdit OrElse Items.Count = 0 Then Exit Sub
        If e.Column = bPodredKol AndAlso bPodred = LstTekPodred.Rastecki Then
            bPodred = LstTekPodred.Opagacki
        Else
            bPodred = LstTekPodred.Rastecki
        End If
        bPodredKol = e.Column
        Dim SiteBroj As Boolean = True, SiteDatum As Boolean = True
        For Each it As ListViewItem In Items
            Dim t As String = it.SubItems(e.Column).Text
            If t <> "" AndAlso Not IsNumeric(t) Then SiteBroj = False
            If Not IsDate(t) Then SiteDatum = False
        Next
        If SiteBroj Then
            ListViewItemSorter = New NasLstSort.SortPoBroj(e.Column, bPodred)
        ElseIf SiteDatum Then
            ListViewItemSorter = New NasLstSort.SortPoDatum(e.Column, bPodred)
        Else
            ListViewItemSorter = New NasLstSort.SortPoTekst(e.Column, bPodred)
        End If
        Sort()
        ListViewItemSorter = Nothing
        Dim Red As Integer = bTekRed
        bTekRed = -1
        OdiNa(Math.Max(Red, 0), bTekKol, True)
    End Sub
#End Region

End Class
