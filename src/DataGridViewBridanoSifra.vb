' A data-entry grid built on DataGridViewOsnova whose keyboard movement is steered by delegates
' the host form assigns through the write-only ...Stavi properties. Columns are added through the
' Dodaj methods, and each editable, visible column's index is appended to acListEditable.
' NajdiSlednoEditabilnoPole and NajdiPrethodnoEditabilnoPole walk that ascending list to step
' between editable cells, wrapping to the next or previous row. ProcessCmdKey intercepts Enter,
' arrows, Tab, function keys, decimal keys, Escape and digits, and asks the host whether and where
' to move. Digits typed on a read-only row wait in bStuff until the next Enter passes them to the
' host; F12 opens a code lookup, and the shared NajdiImeOdSifraTugoPole resolves a code to a name
' through a stored procedure. Delegates invoked without a Nothing check, such as the Enter filter,
' row-leave and last-row handlers, must be set before the grid takes keys or validates rows.
Option Strict On
Imports System.Data.SqlClient

Public Class DataGridViewBridanoSifra
    Inherits DataGridViewOsnova


    ''' <summary>
    ''' One entry per column with F12 lookup: VidiSoTugKod compares Index with the current column
    ''' index and takes ImeTabela as the lookup table; no other member is read by this class.
    ''' </summary>
    Public Structure KoloniBridanoSifra
        Dim Index As Integer
        Dim ImeTabela As String
        Dim PoleSifra As String
        Dim PoleIme As String
        Dim DaliAlfaSifra As String
        Dim DolzinaNum As Integer
    End Structure

    ''' <summary>
    ''' When True, a forced forward move from column index 1 on Enter becomes a jump to the first
    ''' editable column of the next row; see CistoOdiNaSlednoEditabilnoPole.
    ''' </summary>
    Dim bOpcOdiNaNaredenRedNaEnter As Boolean = False

    Dim bTugoPoleImeTabela As String
    Dim bTugoPoleImeSifra As String
    Dim bTugoPoleIme As String

    ''' <summary>
    ''' Set through KoloniSoBridanoSifra; while Nothing, only KolonaTugKod decides which column
    ''' reacts to F12.
    ''' </summary>
    Dim bKoloniSoBridanoSifra As DataGridViewBridanoSifra.KoloniBridanoSifra()

    ''' <summary>
    ''' F12 lookup is ignored until MozeTugKod sets this.
    ''' </summary>
    Dim bMozeTugKod As Boolean = False
    ''' <summary>
    ''' -1 matches no column; VidiSoTugKod overwrites it with the column it matched in the list, and
    ''' that value stays.
    ''' </summary>
    Dim bKolonaTugKod As Integer = -1
    ''' <summary>
    ''' Passed on to the lookup dialog call in VidiSoTugKod.
    ''' </summary>
    Dim bMozeAlfaSifra As Boolean = True
    ''' <summary>
    ''' Digits typed while the current row is read-only collect here; the next Enter hands them to
    ''' the last-row handler and empties the buffer.
    ''' </summary>
    Dim bStuff As String = ""

    ''' <summary>
    ''' ProcessCmdKey resets it to False on every key; no member of this class sets it True.
    ''' </summary>
    Public bIzlezeSoEnter As Boolean

    ''' <summary>
    ''' Turns on only the Enter branch of ProcessCmdKey; arrow and Tab handling run whether it is
    ''' set or not.
    ''' </summary>
    Dim bDviziDesnoNaEnter As Boolean
    ''' <summary>
    ''' Host callbacks stored by the ...Stavi properties. IzlezOdPole, IzlezOdTekPole,
    ''' BaraBrisenjeRed, SpecKey, StuffKod and StegnaTocka are checked for Nothing before use;
    ''' StegnaEnter, HandleOdenje, NapustiRed, ProvImaPodatokRed, Potvrda and SodrzinaZeskoPole are
    ''' invoked directly.
    ''' </summary>
    Dim bRutinaIzlezOdPole As RutinaIzlezOdPole
    Dim bRutinaIzlezOdTekPole As RutinaIzlezOdTekPole
    Dim bRutinaStegnaEnter As RutinaStegnaEnter
    Dim bRutinaHandleOdenjePosledenRedPrvoEditabilnoPole As RutinaHandleOdenjePosledenRedPrvoEditabilnoPole
    Dim bRutinaHandleNapustiRed As RutinaHandleNapustiRed
    Dim bRutinaProvImaPodatokRed As RutinaProvImaPodatokRed
    Dim bRutinaPotvrda As RutinaPotvrda
    Dim bRutinaSodrzinaZeskoPole As RutinaSodrzinaZeskoPole
    Dim bRutinaStuffKod As RutinaStuffKod
    Dim bRutinaBaraBrisenjeRed As RutinaBaraBrisenjeRed
    Dim bRutinaSpecKey As RutinaSpecKey
    Dim bRutinaStegnaTocka As RutinaStegnaTocka

    ''' <summary>
    ''' Filled in the constructor with the two copy items and assigned as the grid's ContextMenu.
    ''' </summary>
    Dim WithEvents PopUpMeni As New ContextMenu
    Private Const WM_LBUTTONDOWN As Long = &H201L, WM_LBUTTONUP As Long = &H202L

    Private Declare Sub mouse_event Lib "user32" (ByVal dwFlags As Integer, ByVal dx As Integer, ByVal dy As Integer, ByVal cButtons As Integer, ByVal dwExtraInfo As Integer)

    ''' <summary>
    ''' These texts are also what MeniClick matches on, so item captions and dispatch always agree.
    ''' </summary>
    Dim MNU_COPY_KELIJA As String = "Kopiraj kelija"
    Dim MNU_COPY_RED As String = "Kopiraj gi izbranite redici"

    ''' <summary>
    ''' Gates the custom right-click handling in DataGridViewMoj_MouseUp.
    ''' </summary>
    Dim bMozeStandardnoPopUpMeni As Boolean = False

    ''' <summary>
    ''' Tahoma is the row font; MAC C Swiss is used only for text columns added with
    ''' KakovPodatok.Ime.
    ''' </summary>
    Dim bFontName As String = "Tahoma"
    Dim bFontNameIme As String = "MAC C Swiss"
    ''' <summary>
    ''' Must be set before the row styles are built, because PostaviStilRedoven and
    ''' PostaviStilAlternativen read it.
    ''' </summary>
    Dim bGoleminaFont As Integer
    Dim bVisinaRows As Integer

    Public Event PobaraBarKod()
    ''' <summary>
    ''' Order matters here: the decimal separator and font size are stored before the styles that
    ''' read them are created, and the row height comes from the caller.
    ''' </summary>
    Public Sub New(ByVal xKoor As Integer, ByVal yKoor As Integer, ByVal Sirina As Integer, ByVal Visina As Integer _
    , ByVal wGoleminaFont As Integer, ByVal wVisinaRows As Integer)
        MyBase.New()
        ' bDecZnak is Shared, so building any grid refreshes the separator for every instance.
        OdrediDecimalnaTocka()
        bGoleminaFont = wGoleminaFont
        bVisinaRows = wVisinaRows
        Me.RowTemplate.Height = bVisinaRows
        PostaviStilRedoven()
        PostaviStilAlternativen()

        Dim HeaderCellStyle As New DataGridViewCellStyle

        With HeaderCellStyle
            .Alignment = DataGridViewContentAlignment.NotSet
            .BackColor = SystemColors.GradientActiveCaption
            .Font = New Font("Tahoma", wGoleminaFont, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .ForeColor = SystemColors.WindowText
            .SelectionBackColor = SystemColors.Highlight
            .SelectionForeColor = SystemColors.HighlightText
            .WrapMode = DataGridViewTriState.[True]
        End With

        ' Assign the cell style to RowHeadersDefaultCellStyle property.
        With Me
            ' Anchored on all four sides, the grid resizes with its parent.
            .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            .RowHeadersDefaultCellStyle = HeaderCellStyle
            .RowHeadersWidth = 30
            .Location = New System.Drawing.Point(xKoor, yKoor)
            .Name = "DataGridView1"
            .Size = New System.Drawing.Size(Sirina, Visina)
        End With
        Dim MenuItem1 As New MenuItem(MNU_COPY_KELIJA)
        Dim MenuItem2 As New MenuItem(MNU_COPY_RED)
        With PopUpMeni
            .MenuItems.Add(MenuItem1)
            .MenuItems.Add(MenuItem2)
        End With
        ' Both items share one handler, which tells them apart by their Text.
        AddHandler MenuItem1.Click, AddressOf MeniClick
        AddHandler MenuItem2.Click, AddressOf MeniClick
        Me.ContextMenu = PopUpMeni
    End Sub
    ''' <summary>
    ''' ProcessCmdKey compares typed period and comma keys against the separator stored here.
    ''' </summary>
    Private Sub OdrediDecimalnaTocka()
        bDecZnak = RegSet.NajdiSetirajDecTocka()
    End Sub
    Private Sub PostaviStilRedoven()
        Dim NewCellStyle As New DataGridViewCellStyle

        With NewCellStyle
            ' Keeps the grid's own default background; only the font is changed.
            .BackColor = DefaultCellStyle.BackColor
            .Font = New Font(bFontName, bGoleminaFont)
        End With

        RowsDefaultCellStyle = NewCellStyle
    End Sub
    Private Sub PostaviStilAlternativen()
        Dim NewCellStyle As New DataGridViewCellStyle

        With NewCellStyle
            ' Alternate rows get a pale yellow until BezAlternativniBoi removes the style.
            .BackColor = Color.FromArgb(255, 255, 220)
            .Font = New Font(bFontName, bGoleminaFont)
        End With

        AlternatingRowsDefaultCellStyle = NewCellStyle
    End Sub
    ''' <summary>
    ''' Only unbinds the data; the columns and the editable-column list stay.
    ''' </summary>
    Public Sub Iscisti()
        DataSource = Nothing
    End Sub
    ''' <summary>
    ''' Tests keys in a fixed order and returns True to swallow a key, or passes it to the base
    ''' grid. Enter (only with DviziDesnoNaEnter), then Right/Tab, Left, Up and Down each go through
    ''' PustiNormalnoDaSeDviziNaEnter and bRutinaStegnaEnter with their Navig value. Shortcuts,
    ''' function keys, decimal keys, Escape, paging keys and digits follow, and a key matching none
    ''' of them reaches MyBase.ProcessCmdKey.
    ''' </summary>
    Protected Overloads Overrides Function ProcessCmdKey( _
    ByRef msg As Message, ByVal keyData As Keys) As Boolean
        bIzlezeSoEnter = False
        Dim KadeDaOdi As KadeDaOdi
        If bDviziDesnoNaEnter Then
            ' WParam is the virtual-key code without modifiers, so this branch runs for Enter with
            ' Shift or Ctrl as well.
            If msg.WParam.ToInt32() = Keys.Enter Then
                ' The host's field-exit check runs first; False keeps the caret in the cell and
                ' swallows Enter.
                If Not PustiNormalnoDaSeDviziNaEnter() Then
                    Return True
                End If

                ' Buffered digits take priority over the Enter filter: the buffer is copied and
                ' emptied, then passed to the last-row handler together with the jump to the first
                ' editable column.
                If bStuff <> "" Then
                    Dim StuffString As String
                    StuffString = bStuff
                    bStuff = ""
                    ' OdiNaPosledenRedPrvoEditabilnoPole returns False only when no column is
                    ' editable; Enter then goes to the base grid.
                    If OdiNaPosledenRedPrvoEditabilnoPole(StuffString) Then
                        Return True
                    End If
                    Return MyBase.ProcessCmdKey(msg, keyData)
                End If


                Dim SfatiNatamu As String
                ' The host decides whether Enter may proceed and where to go; SfatiNatamu comes
                ' back as text for the last-row handler. A False answer swallows Enter and drops
                ' any buffered digits.
                If bRutinaStegnaEnter(DataGridViewBridanoSifra.Navig.nEnter, KadeDaOdi, SfatiNatamu) Then
                    bStuff = ""
                    ' NaPosledenRedPrvoEditabilnoPole jumps to the entry row; any other answer
                    ' moves forward with wForsNovRedElk True, so column index 1 can wrap to the
                    ' next row when OpcOdiNaNaredenRedNaEnter is set.
                    If KadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaPosledenRedPrvoEditabilnoPole Then
                        If OdiNaPosledenRedPrvoEditabilnoPole(SfatiNatamu) Then
                            Return True
                        End If
                    Else
                        If CistoOdiNaSlednoEditabilnoPole(True) Then
                            Return True
                        End If
                    End If
                    Return MyBase.ProcessCmdKey(msg, keyData)
                Else
                    bStuff = ""
                    Return True
                End If
            End If
        End If

        Dim e As KeyEventArgs
        ' Modifiers are not checked, so Shift+Tab lands here too.
        If msg.WParam.ToInt32() = Keys.Right OrElse msg.WParam.ToInt32 = Keys.Tab Then
            If Not PustiNormalnoDaSeDviziNaEnter() Then
                Return True
            End If


            ' The empty literal goes ByRef as a temporary, so any stuff text the host returns here
            ' is dropped. Only NaSlednoEditabilnoPole skips read-only columns; other answers let
            ' the grid move one cell.
            If bRutinaStegnaEnter(DataGridViewBridanoSifra.Navig.nRight, KadeDaOdi, "") Then
                If KadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaSlednoEditabilnoPole Then
                    If CistoOdiNaSlednoEditabilnoPole(False) Then
                        Return True
                    Else
                        Return MyBase.ProcessCmdKey(msg, keyData)
                    End If
                Else
                    Return MyBase.ProcessCmdKey(msg, keyData)
                End If
            Else
                Return True
            End If
        End If
        If msg.WParam.ToInt32() = Keys.Left Then
            If Not PustiNormalnoDaSeDviziNaEnter() Then
                Return True
            End If


            ' Only NaPrethodnoEditabilnoPole skips back over read-only columns, wrapping to the
            ' previous row's last editable column.
            If bRutinaStegnaEnter(DataGridViewBridanoSifra.Navig.nLeft, KadeDaOdi, "") Then
                If KadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaPrethodnoEditabilnoPole Then
                    e = New KeyEventArgs(Keys.Left)
                    Return OdiNaPrethodnoEditabilnoPole(e)
                Else
                    Return MyBase.ProcessCmdKey(msg, keyData)
                End If
            Else
                Return True
            End If
        End If
        If msg.WParam.ToInt32() = Keys.Up Then
            If Not PustiNormalnoDaSeDviziNaEnter() Then
                Return True
            End If


            ' Up and Down have no custom target: the host can only allow or block them.
            If bRutinaStegnaEnter(DataGridViewBridanoSifra.Navig.nUp, KadeDaOdi, "") Then
                Return MyBase.ProcessCmdKey(msg, keyData)
            Else
                Return True
            End If
        End If

        If msg.WParam.ToInt32() = Keys.Down Then
            If Not PustiNormalnoDaSeDviziNaEnter() Then
                Return True
            End If

            If bRutinaStegnaEnter(DataGridViewBridanoSifra.Navig.nDown, KadeDaOdi, "") Then
                Return MyBase.ProcessCmdKey(msg, keyData)
            Else
                Return True
            End If
        End If
        Dim kody As Integer = msg.WParam.ToInt32
        ' Ctrl+B jumps to the entry row without calling the last-row handler.
        If keyData = (Keys.Control Or Keys.B) Then
            OdiNaNovRed()
            Return True
        End If

        ' Ctrl+Delete asks the host to delete the current row with wFors False; the key is
        ' swallowed even when no callback is set.
        If keyData = (Keys.Control Or Keys.Delete) Then
            If Not bRutinaBaraBrisenjeRed Is Nothing Then
                bRutinaBaraBrisenjeRed.Invoke(Me.CurrentRow, False)
            End If
            Return True
        End If


        ' Keypad * acts as confirm: when the host allows Enter the caret jumps to the entry row,
        ' then a real Enter is sent and, through SendWait, processed before bRutinaPotvrda runs.
        If keyData = Keys.Multiply Then
            Dim SoStuff As String
            If bRutinaStegnaEnter(DataGridViewBridanoSifra.Navig.nEnter, KadeDaOdi, SoStuff) Then
                bStuff = ""
                OdiNaPosledenRedPrvoEditabilnoPole(SoStuff)
            End If
            SendKeys.SendWait(vbCr)
            bRutinaPotvrda()
            Return True
        End If


        ' These keys get the same jump-and-Enter sequence as *, then bRutinaSpecKey receives the
        ' whole key combination; Ctrl+F5, for example, arrives as Keys.Control Or Keys.F5.
        If keyData = Keys.F5 OrElse keyData = Keys.F4 OrElse keyData = Keys.F10 _
        OrElse keyData = (Keys.Control Or Keys.F2) _
        OrElse keyData = (Keys.Control Or Keys.F5) OrElse keyData = (Keys.Control Or Keys.F4) _
        OrElse keyData = (Keys.Control Or Keys.F10) Then
            Dim SoEscGaodiKontrola As String
            If bRutinaStegnaEnter(DataGridViewBridanoSifra.Navig.nEnter, KadeDaOdi, SoEscGaodiKontrola) Then
                bStuff = ""
                OdiNaPosledenRedPrvoEditabilnoPole(SoEscGaodiKontrola)
            End If
            SendKeys.SendWait(vbCr)
            If Not bRutinaSpecKey Is Nothing Then
                bRutinaSpecKey.Invoke(keyData)
            End If
            Return True
        End If

        ' F11 goes straight to the host with no jump and no simulated Enter.
        If keyData = Keys.F11 Then
            If Not bRutinaSpecKey Is Nothing Then
                bRutinaSpecKey.Invoke(keyData)
            End If
            Return True
        End If

        ' F12 is swallowed only when VidiSoTugKod handled it; otherwise it runs on through the
        ' checks below to the base grid.
        If keyData = Keys.F12 Then
            If VidiSoTugKod() Then
                Return True
            End If
        Else
            ' In numeric columns a decimal key is replaced by the stored separator: with ',' a
            ' typed period is sent again as ','; with '.' a typed comma is sent as '.'. The
            ' original key is then swallowed. Keys not replaced still need bRutinaStegnaTocka's
            ' approval before falling through.
            If keyData = Keys.OemPeriod OrElse msg.WParam.ToInt32 = Keys.Decimal Then
                If bDecZnak <> "."c AndAlso PratiDecZnakAkoTreba(bDecZnak) Then
                    Return True
                End If
                If Not ProvMozeTockaVoPoleto() Then
                    Return True
                End If
            Else
                If keyData = Keys.OemComma Then
                    If bDecZnak = "."c AndAlso PratiDecZnakAkoTreba(bDecZnak) Then
                        Return True
                    End If
                    If Not ProvMozeTockaVoPoleto() Then
                        Return True
                    End If
                End If
            End If
        End If
        ' Escape first tries to clear or delete a filled row; when ProvMozeBriseRed declines,
        ' Kopcinja.VkluciNum runs and the grid still receives Escape.
        If keyData = Keys.Escape Then
            If ProvMozeBriseRed() Then
                Return True
            End If
            Kopcinja.VkluciNum()
        End If
        ' Swallowed only without modifiers, because keyData is compared whole.
        If keyData = Keys.Home OrElse keyData = Keys.End OrElse keyData = Keys.PageDown OrElse keyData = Keys.PageUp Then
            Return True
        End If
        ' Digits on a read-only row are buffered instead of reaching the grid. Keypad codes sit 48
        ' above the digit characters: NumPad7 is 103, and 103 - 48 = 55, the code of '7'; D7 is
        ' already 55.
        If (kody >= Keys.NumPad0 AndAlso kody <= Keys.NumPad9) OrElse (kody >= Keys.D0 AndAlso kody <= Keys.D9) Then
            Dim noviRed As DataGridViewRow
            noviRed = Me.CurrentRow
            If noviRed.[ReadOnly] Then
                If (kody >= Keys.NumPad0 AndAlso kody <= Keys.NumPad9) Then
                    bStuff &= Chr(kody - 48)
                Else
                    bStuff &= Chr(kody)
                End If
                Return True
            End If
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
    ''' <summary>
    ''' A click on a column outside the editable list moves the caret to the next editable column.
    ''' </summary>
    Private Sub DataGridViewOpas_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Me.CellClick
        CistoOdiNaSlednoEditabilnoPoleAkoNeEEditabilnoTekovnoto()
    End Sub
    ''' <summary>
    ''' Tab and Right move to the next editable column and Left to the previous one; a key swallowed
    ''' in ProcessCmdKey never arrives here.
    ''' </summary>
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If Me.CurrentCell Is Nothing Then Exit Sub
        If e.KeyCode = Keys.Tab Then
            OdiNaSlednoEditabilnoPole(e)
        Else
            If e.KeyCode = Keys.Right OrElse e.KeyCode = Keys.Tab Then
                OdiNaSlednoEditabilnoPole(e)
            Else
                If e.KeyCode = Keys.Left Then
                    OdiNaPrethodnoEditabilnoPole(e)
                End If
            End If
        End If
    End Sub

    Public Property DviziDesnoNaEnter() As Boolean
        Get
            Return bDviziDesnoNaEnter
        End Get
        Set(ByVal Value As Boolean)
            bDviziDesnoNaEnter = Value
        End Set
    End Property

    ''' <summary>
    ''' Adds a drop-down column bound to the whole lookup table KojSifrovnik; the value and display
    ''' member names are read after the Sifrovnici.PodigniCelSifrovnik call, and the display field
    ''' is trimmed before binding. The header text comes from ResNasi.UslNajdiTekst.
    ''' </summary>
    Public Sub DodajComboKolona(ByVal KodKolona As String, ByVal KodIliNaslovKolona As String, ByVal Sirina As Integer _
    , ByVal SkokajGo As Boolean, ByVal KojSifrovnik As String, ByVal wSortable As Boolean)
        Dim NewComboColumn As New DataGridViewComboBoxColumnMoj()
        With NewComboColumn
            .Name = KodKolona
            .HeaderText = ResNasi.UslNajdiTekst(KodIliNaslovKolona)
            .ReadOnly = SkokajGo

            'DOPOLNITELNO O
            Dim ValueMember As String
            Dim DisplayMember As String

            Dim SifSource As DataTable
            SifSource = Sifrovnici.PodigniCelSifrovnik(KojSifrovnik, ValueMember, DisplayMember, "")
            Sifrovnici.TrimuvajPoleZaIme(SifSource, DisplayMember)
            'DOPOLNITELNO O KRAJ

            .DataSource = SifSource
            .ValueMember = ValueMember
            .DisplayMember = DisplayMember
            .Width = Sirina
            .SortMode = DataGridViewColumnSortMode.NotSortable
        End With
        Me.Columns.Add(NewComboColumn)
        ' Combo columns are always passed as visible, so only SkokajGo decides whether they join
        ' the editable list.
        DodajVoEditabilniAkoTreba(SkokajGo, True)
    End Sub

    ''' <summary>
    ''' Same as DodajComboKolona, but the rows come from FixOpt for table KojTab and field KoePole.
    ''' </summary>
    Public Sub DodajFixComboKolona(ByVal KodKolona As String, ByVal KodIliNaslovKolona As String _
    , ByVal Sirina As Integer, ByVal SkokajGo As Boolean, ByVal KojTab As String, ByVal KoePole As String, ByVal wSortable As Boolean)
        Dim NewComboColumn As New DataGridViewComboBoxColumnMoj()
        With NewComboColumn
            .Name = KodKolona
            .HeaderText = ResNasi.UslNajdiTekst(KodIliNaslovKolona)
            .ReadOnly = SkokajGo

            'DOPOLNITELNO O
            Dim ValueMember As String
            Dim DisplayMember As String

            Dim SifSource As DataTable
            SifSource = FixOpt.PodigniCelSifrovnik(KojTab, KoePole, ValueMember, DisplayMember)
            FixOpt.TrimuvajPoleZaIme(SifSource, DisplayMember)
            'DOPOLNITELNO O KRAJ

            .DataSource = SifSource
            .ValueMember = ValueMember
            .DisplayMember = DisplayMember
            .Width = Sirina
            .SortMode = DataGridViewColumnSortMode.NotSortable
        End With
        Me.Columns.Add(NewComboColumn)
        DodajVoEditabilniAkoTreba(SkokajGo, True)
    End Sub

    ''' <summary>
    ''' Like DodajFixComboKolona, with Param1 to Param3 passed on to
    ''' FixOpt.PodigniCelSifrovnikParam.
    ''' </summary>
    Public Sub DodajFixComboKolonaParam(ByVal KodKolona As String, ByVal KodIliNaslovKolona As String _
    , ByVal Sirina As Integer, ByVal SkokajGo As Boolean, ByVal KojTab As String, ByVal KoePole As String _
    , ByVal Param1 As String, ByVal Param2 As String, ByVal Param3 As String, ByVal wSortable As Boolean)
        Dim NewComboColumn As New DataGridViewComboBoxColumnMoj()
        With NewComboColumn
            .Name = KodKolona
            .HeaderText = ResNasi.UslNajdiTekst(KodIliNaslovKolona)
            .ReadOnly = SkokajGo

            'DOPOLNITELNO O
            Dim ValueMember As String
            Dim DisplayMember As String

            Dim SifSource As DataTable
            SifSource = FixOpt.PodigniCelSifrovnikParam(KojTab, KoePole, ValueMember, DisplayMember, Param1 _
            , Param2, Param3)
            FixOpt.TrimuvajPoleZaIme(SifSource, DisplayMember)
            'DOPOLNITELNO O KRAJ

            .DataSource = SifSource
            .ValueMember = ValueMember
            .DisplayMember = DisplayMember
            .Width = Sirina
            .SortMode = DataGridViewColumnSortMode.NotSortable
        End With
        Me.Columns.Add(NewComboColumn)
        DodajVoEditabilniAkoTreba(SkokajGo, True)
    End Sub

    ''' <summary>
    ''' Ime selects the MAC C Swiss font in DodajObicnaKolona; Broj keeps the row font.
    ''' </summary>
    Public Enum KakovPodatok
        Broj
        Ime
    End Enum

    ''' <summary>
    ''' Adds a left-aligned, wrapping text column; a read-only or hidden column stays out of the
    ''' editable list.
    ''' </summary>
    Public Sub DodajObicnaKolona(ByVal KodKolona As String, ByVal KodIliNaslovKolona As String, ByVal Sirina As Integer _
    , ByVal SkokajGo As Boolean, ByVal wDaliVisible As Boolean, ByVal wSortable As Boolean, ByVal wKakovPodatok As KakovPodatok)
        Dim NewTextBoxColumn As New DataGridViewTextBoxColumn()
        Dim NCS As New DataGridViewCellStyle

        With NCS
            .Alignment = DataGridViewContentAlignment.MiddleLeft
            .SelectionBackColor = Color.FromArgb(210, 210, 255)
            .SelectionForeColor = Color.Black
            If wKakovPodatok = KakovPodatok.Ime Then
                .Font = New Font(bFontNameIme, bGoleminaFont)
            End If
        End With
        With NewTextBoxColumn
            .Name = KodKolona
            .HeaderText = ResNasi.UslNajdiTekst(KodIliNaslovKolona)
            .ReadOnly = SkokajGo
            .Width = Sirina
            .SortMode = DataGridViewColumnSortMode.NotSortable
            ' Style is replaced by NCS first, so WrapMode is set on that new style afterwards.
            .CellTemplate.Style = NCS
            .Visible = wDaliVisible
            .CellTemplate.Style.WrapMode = DataGridViewTriState.True
        End With
        Me.Columns.Add(NewTextBoxColumn)
        DodajVoEditabilniAkoTreba(SkokajGo, wDaliVisible)
    End Sub
    ''' <summary>
    ''' The header is the literal "i" whatever KodIliNaslovKolona holds.
    ''' </summary>
    Public Sub DodajFlagKolona(ByVal KodKolona As String, ByVal KodIliNaslovKolona As String, ByVal Sirina As Integer _
    , ByVal SkokajGo As Boolean, ByVal wDaliVisible As Boolean, ByVal wSortable As Boolean)
        Dim NewTextBoxColumn As New DataGridViewFlagColumn()
        Dim NCS As New DataGridViewCellStyle

        With NCS
            .Alignment = DataGridViewContentAlignment.MiddleLeft
            .SelectionBackColor = Color.FromArgb(210, 210, 255)
            .SelectionForeColor = Color.Black
        End With
        With NewTextBoxColumn
            .Name = KodKolona
            .HeaderText = "i"
            .ReadOnly = SkokajGo
            .Width = Sirina
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .CellTemplate.Style = NCS
            .Visible = wDaliVisible
            .CellTemplate.Style.WrapMode = DataGridViewTriState.True
        End With
        Me.Columns.Add(NewTextBoxColumn)
        DodajVoEditabilniAkoTreba(SkokajGo, wDaliVisible)
    End Sub

    ''' <summary>
    ''' Right-aligned text column tagged "N"; PratiDecZnakAkoTreba reads that tag to decide whether
    ''' period and comma keys are replaced.
    ''' </summary>
    Public Sub DodajNumerickaKolona(ByVal KodKolona As String, ByVal KodIliNaslovKolona As String, ByVal Sirina As Integer _
    , ByVal SkokajGo As Boolean, ByVal wDaliVisible As Boolean, ByVal wSortable As Boolean)
        Dim NewTextBoxColumn As New DataGridViewTextBoxColumn()
        With NewTextBoxColumn
            .Name = KodKolona
            .HeaderText = ResNasi.UslNajdiTekst(KodIliNaslovKolona)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            .ReadOnly = SkokajGo
            If SkokajGo Then
                ' Read-only numeric cells get a light grey selection instead of the highlight
                ' colour.
                .CellTemplate.Style.SelectionBackColor = Color.FromArgb(240, 240, 240)
                .CellTemplate.Style.SelectionForeColor = Color.Black
            End If
            .Tag = "N"
            .Width = Sirina
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Visible = wDaliVisible
        End With
        Me.Columns.Add(NewTextBoxColumn)
        DodajVoEditabilniAkoTreba(SkokajGo, wDaliVisible)
    End Sub
    Public Sub DodajDatumKolona(ByVal KodKolona As String, ByVal KodIliNaslovKolona As String, ByVal Sirina As Integer _
    , ByVal SkokajGo As Boolean, ByVal wDaliVisible As Boolean, ByVal wSortable As Boolean)
        Dim NewTextBoxColumn As New DataGridViewDatumColumnMoj()
        With NewTextBoxColumn
            .Name = KodKolona
            .HeaderText = ResNasi.UslNajdiTekst(KodIliNaslovKolona)
            .ReadOnly = SkokajGo
            .Width = Sirina
            .Visible = wDaliVisible
            .SortMode = DataGridViewColumnSortMode.NotSortable
        End With
        Me.Columns.Add(NewTextBoxColumn)
        DodajVoEditabilniAkoTreba(SkokajGo, wDaliVisible)
    End Sub
    Public Sub DodajCheckBoxKolona(ByVal KodKolona As String, ByVal KodIliNaslovKolona As String, ByVal Sirina As Integer _
    , ByVal SkokajGo As Boolean, ByVal wDaliVisible As Boolean, ByVal wSortable As Boolean)
        Dim NewCheckBoxColumn As New DataGridViewCheckBoxColumn()
        With NewCheckBoxColumn
            .Name = KodKolona
            .HeaderText = ResNasi.UslNajdiTekst(KodIliNaslovKolona)
            .ReadOnly = SkokajGo
            .Width = Sirina
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .Visible = wDaliVisible
        End With
        Me.Columns.Add(NewCheckBoxColumn)
        DodajVoEditabilniAkoTreba(SkokajGo, wDaliVisible)
    End Sub
    ''' <summary>
    ''' Every button shows the translated title through UseColumnTextForButtonValue; the header
    ''' stays blank and the title is also the tooltip.
    ''' </summary>
    Public Sub DodajButtonKolona(ByVal KodKolona As String, ByVal KodIliNaslovKolona As String, ByVal Sirina As Integer _
    , ByVal SkokajGo As Boolean, ByVal wDaliVisible As Boolean, ByVal wSortable As Boolean)
        Dim NewButtonColumn As New DataGridViewButtonColumn()
        Dim NCS As New DataGridViewCellStyle

        With NCS
            .BackColor = Color.FromArgb(190, 190, 190)
            .ForeColor = Color.Black
            .Alignment = DataGridViewContentAlignment.MiddleCenter
            .SelectionBackColor = Color.FromArgb(210, 210, 210)
            .SelectionForeColor = .ForeColor
        End With

        With NewButtonColumn
            .UseColumnTextForButtonValue = True
            .Name = KodKolona
            .Text = ResNasi.UslNajdiTekst(KodIliNaslovKolona)
            .FlatStyle = FlatStyle.Standard
            .HeaderText = " "
            .ReadOnly = SkokajGo
            .Width = Sirina
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .Visible = wDaliVisible
            .CellTemplate.Style = NCS
            .CellTemplate.ToolTipText = ResNasi.UslNajdiTekst(KodIliNaslovKolona)
        End With
        Me.Columns.Add(NewButtonColumn)
        DodajVoEditabilniAkoTreba(SkokajGo, wDaliVisible)
    End Sub
    ''' <summary>
    ''' Same text-column setup as DodajObicnaKolona, without the name font.
    ''' </summary>
    Public Sub DodajSifKolona(ByVal KodKolona As String, ByVal KodIliNaslovKolona As String, ByVal Sirina As Integer _
    , ByVal SkokajGo As Boolean, ByVal wDaliVisible As Boolean, ByVal wSortable As Boolean)
        Dim NewTextBoxColumn As New DataGridViewTextBoxColumn()
        Dim NCS As New DataGridViewCellStyle

        With NCS
            .Alignment = DataGridViewContentAlignment.MiddleLeft
            .SelectionBackColor = Color.FromArgb(210, 210, 255)
            .SelectionForeColor = Color.Black
        End With
        With NewTextBoxColumn
            .Name = KodKolona
            .HeaderText = ResNasi.UslNajdiTekst(KodIliNaslovKolona)
            .ReadOnly = SkokajGo
            .Width = Sirina
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .CellTemplate.Style = NCS
            .Visible = wDaliVisible
            .CellTemplate.Style.WrapMode = DataGridViewTriState.True
        End With
        Me.Columns.Add(NewTextBoxColumn)
        DodajVoEditabilniAkoTreba(SkokajGo, wDaliVisible)
    End Sub
    ''' <summary>
    ''' Alternate rows fall back to the row style set in the constructor.
    ''' </summary>
    Public Sub BezAlternativniBoi()
        AlternatingRowsDefaultCellStyle = Nothing
    End Sub
    ''' <summary>
    ''' Custom right-click handling runs only when MozeStandardnoPopUpMeni is set: the copy-cell
    ''' item is enabled only for a non-empty current cell. Any exception, such as having no current
    ''' cell, is swallowed and no menu appears.
    ''' </summary>
    Private Sub DataGridViewMoj_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        If bMozeStandardnoPopUpMeni Then
            Try
                If e.Button() = Windows.Forms.MouseButtons.Right Then

                    If Konv.ObjVoStr(CurrentCell.Value) <> "" Then
                        Me.ContextMenu.MenuItems(0).Enabled = True
                    Else
                        Me.ContextMenu.MenuItems(0).Enabled = False
                    End If
                    Me.ContextMenu.Show(Me, New Point(e.X, e.Y))
                End If
            Catch ex As System.Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Dispatches by the clicked item's text, matching the two caption fields.
    ''' </summary>
    Private Sub MeniClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim MnuItem As MenuItem
        MnuItem = CType(sender, MenuItem)
        Dim sItem As String
        sItem = MnuItem.Text
        Select Case sItem

            Case MNU_COPY_KELIJA
                KopirajKelija()

            Case MNU_COPY_RED
                KopirajRed()

        End Select
    End Sub

    ''' <summary>
    ''' Copies the selected cells in the formats GetClipboardContent builds.
    ''' </summary>
    Private Sub KopirajRed()
        Clipboard.Clear()
        Clipboard.SetDataObject(GetClipboardContent())
    End Sub
    ''' <summary>
    ''' Handles CellValidated: after a cell passes validation, the optional field-exit callback gets
    ''' the current row and column.
    ''' </summary>
    Private Sub DataGridViewOpas_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Me.CellValidated
        If Not bRutinaIzlezOdTekPole Is Nothing Then
            Dim iKol As Integer = CurrentCell.ColumnIndex
            Dim iRow As Integer = CurrentCell.RowIndex
            bRutinaIzlezOdTekPole.Invoke(iRow, iKol)
        End If
    End Sub

    ''' <summary>
    ''' Copies the current cell as text; a clipboard failure is ignored.
    ''' </summary>
    Private Sub KopirajKelija()
        Dim sVred As String
        sVred = Konv.ObjVoStr(CurrentCell.Value)

        Try
            Clipboard.SetText(sVred)
        Catch ex As Exception
        End Try
    End Sub
    Public Property MozeStandardnoPopUpMeni() As Boolean
        Get
            Return bMozeStandardnoPopUpMeni
        End Get
        Set(ByVal Value As Boolean)
            bMozeStandardnoPopUpMeni = Value
        End Set
    End Property
    ''' <summary>
    ''' True when no field-exit callback is set; otherwise the host decides, from the current cell's
    ''' row and column, whether the caret may leave.
    ''' </summary>
    Private Function PustiNormalnoDaSeDviziNaEnter() As Boolean
        If bRutinaIzlezOdPole Is Nothing Then
            Return True
        End If

        Dim iKol As Integer = CurrentCell.ColumnIndex
        Dim iRow As Integer = CurrentCell.RowIndex
        Return bRutinaIzlezOdPole.Invoke(iRow, iKol)
    End Function


    Private Function OdiNaSlednoEditabilnoPole(ByVal e As KeyEventArgs) As Boolean
        If CistoOdiNaSlednoEditabilnoPole(True) Then
            e.Handled = True
        End If
    End Function

    ''' <summary>
    ''' Returns the handled flag, which ProcessCmdKey passes back for Left.
    ''' </summary>
    Public Function OdiNaPrethodnoEditabilnoPole(ByVal e As KeyEventArgs) As Boolean
        If CistoOdiNaPrethodnoEditabilnoPole() Then
            e.Handled = True
        End If
        Return e.Handled
    End Function

    ''' <summary>
    ''' While True, forward moves from Enter, Right, Tab and cell clicks stay put; Left still works.
    ''' </summary>
    Dim bZabraniDesnoPrivremeno As Boolean = False

    ''' <summary>
    ''' Moves to the next editable column, or to the first one in the next row after the last
    ''' editable column. Example with editable columns 1, 3, 5: from 3 the caret goes to 5 in the
    ''' same row; from 5 it goes to 1 in the next row. Returns False only when no column is editable
    ''' or forward moves are blocked.
    ''' </summary>
    Private Function CistoOdiNaSlednoEditabilnoPole(ByVal wForsNovRedElk As Boolean) As Boolean
        If bUBEditable < 0 Then
            Return False
        End If
        If bZabraniDesnoPrivremeno Then
            Return False
        End If

        Dim iKol As Integer = CurrentCell.ColumnIndex
        ' Column index 1 becomes 1000, past every editable column, so the search wraps to the next
        ' row.
        If iKol = 1 Then
            If wForsNovRedElk Then
                If bOpcOdiNaNaredenRedNaEnter Then
                    iKol = 1000
                End If
            End If
        End If
        Dim iNewCol As Integer

        Dim NoviRed As DataGridViewRow
        NoviRed = Me.CurrentRow
        Dim DaliVoNaredenRed As Boolean = False
        iNewCol = NajdiSlednoEditabilnoPole(iKol, DaliVoNaredenRed)
        ' On the new row the wrap stays inside that row instead of going down.
        If Not DaliVoNaredenRed OrElse NoviRed.IsNewRow Then
            CurrentCell = Me(iNewCol, CurrentCell.RowIndex)
            ' A read-only landing cell triggers one more search, moving one editable column
            ' further in the same row.
            If CurrentCell.ReadOnly Then
                iNewCol = NajdiSlednoEditabilnoPole(iNewCol, False)
                CurrentCell = Me(iNewCol, CurrentCell.RowIndex)
            End If
        Else
            CurrentCell = Me(iNewCol, CurrentCell.RowIndex + 1)
            If CurrentCell.ReadOnly Then
                iNewCol = NajdiSlednoEditabilnoPole(iNewCol, True)
                CurrentCell = Me(iNewCol, CurrentCell.RowIndex)
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' Used by CellClick: keeps the clicked cell when its column is in acListEditable, otherwise
    ''' moves forward like CistoOdiNaSlednoEditabilnoPole, without forced wrap or the read-only
    ''' recheck.
    ''' </summary>
    Private Function CistoOdiNaSlednoEditabilnoPoleAkoNeEEditabilnoTekovnoto() As Boolean
        If bUBEditable < 0 Then
            Return False
        End If
        If bZabraniDesnoPrivremeno Then
            Return False
        End If
        Dim iKol As Integer = CurrentCell.ColumnIndex
        If Array.IndexOf(acListEditable, iKol) >= 0 Then
            Return True
        End If
        Dim iNewCol As Integer

        Dim NoviRed As DataGridViewRow
        NoviRed = Me.CurrentRow
        Dim DaliVoNaredenRed As Boolean = False
        iNewCol = NajdiSlednoEditabilnoPole(iKol, DaliVoNaredenRed)
        If Not DaliVoNaredenRed OrElse NoviRed.IsNewRow Then
            CurrentCell = Me(iNewCol, CurrentCell.RowIndex)
        Else
            CurrentCell = Me(iNewCol, CurrentCell.RowIndex + 1)
        End If
        Return True
    End Function
    ''' <summary>
    ''' Mirror of the forward move. With editable columns 1, 3, 5: from 3 to 1; from 1 to 5 in the
    ''' previous row; on row 0 it wraps to 5 in the same row. bZabraniDesnoPrivremeno is not checked
    ''' here.
    ''' </summary>
    Private Function CistoOdiNaPrethodnoEditabilnoPole() As Boolean
        If bUBEditable < 0 Then
            Return False
        End If
        Dim iKol As Integer = CurrentCell.ColumnIndex

        Dim iNewCol As Integer
        Dim NoviRed As DataGridViewRow
        NoviRed = Me.CurrentRow
        Dim DaliVoNaredenRed As Boolean = False
        iNewCol = NajdiPrethodnoEditabilnoPole(iKol, DaliVoNaredenRed)
        If Not DaliVoNaredenRed OrElse NoviRed.Index = 0 Then
            CurrentCell = Me(iNewCol, CurrentCell.RowIndex)
        Else
            CurrentCell = Me(iNewCol, CurrentCell.RowIndex - 1)
            ' When the row just left has an empty column 1, the row moved back into is made
            ' writable.
            If Konv.ObjVoStr(NoviRed.Cells(1).Value).Trim = "" Then
                Me.Rows(CurrentCell.RowIndex).ReadOnly = False
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' Must run right after Columns.Add, because the new column's index is taken as ColumnCount -
    ''' 1. Entries are appended in column order, so acListEditable stays ascending, which both
    ''' search functions rely on.
    ''' </summary>
    Private Sub DodajVoEditabilniAkoTreba(ByVal SkokajGo As Boolean, ByVal wDaliVisible As Boolean)
        If SkokajGo Then
            Exit Sub
        End If
        If Not wDaliVisible Then
            Exit Sub
        End If

        bUBEditable += 1
        ReDim Preserve acListEditable(bUBEditable)
        acListEditable(bUBEditable) = ColumnCount - 1
    End Sub
    ''' <summary>
    ''' Indexes of visible, writable columns in ascending order; bUBEditable is its upper bound and
    ''' stays -1 while the array is Nothing.
    ''' </summary>
    Dim acListEditable() As Integer
    Dim bUBEditable As Integer = -1
    ''' <summary>
    ''' Scans from the highest entry down for the first one not above wColIndex and returns the
    ''' entry after it. With 1, 3, 5: 3 returns 5; 5 or more returns 1 with VoNaredenRed True; 0
    ''' returns 1 with False. Needs at least one entry.
    ''' </summary>
    Private Function NajdiSlednoEditabilnoPole(ByVal wColIndex As Integer, ByRef VoNaredenRed As Boolean) As Integer
        Dim i As Integer

        For i = bUBEditable To 0 Step -1
            If wColIndex >= acListEditable(i) Then
                If i = bUBEditable Then
                    VoNaredenRed = True
                    Return acListEditable(0)
                End If
                VoNaredenRed = False
                Return acListEditable(i + 1)
            End If
        Next i
        VoNaredenRed = False
        Return acListEditable(0)
    End Function
    ''' <summary>
    ''' Scans up for the first entry not below wColIndex and returns the one before it. With 1, 3,
    ''' 5: 3 returns 1; 4 returns 3; 1 or less returns 5 with VoPrethodenRed True; 6 returns 5 with
    ''' False.
    ''' </summary>
    Private Function NajdiPrethodnoEditabilnoPole(ByVal wColIndex As Integer, ByRef VoPrethodenRed As Boolean) As Integer
        Dim i As Integer

        For i = 0 To bUBEditable
            If wColIndex <= acListEditable(i) Then
                If i = 0 Then
                    VoPrethodenRed = True
                    Return acListEditable(bUBEditable)
                End If
                VoPrethodenRed = False
                Return acListEditable(i - 1)
            End If
        Next i
        VoPrethodenRed = False
        Return acListEditable(bUBEditable)
    End Function
    ''' <summary>
    ''' Shows each editable column index in its own message box, in list order.
    ''' </summary>
    Public Sub PrikEditabilni()
        Dim i As Integer
        For i = 0 To bUBEditable
            MsgBox(acListEditable(i))
        Next
    End Sub
    Public WriteOnly Property ZabraniDesnoPrivremeno() As Boolean
        Set(ByVal Value As Boolean)
            bZabraniDesnoPrivremeno = Value
        End Set
    End Property
    ''' <summary>
    ''' The ...Stavi properties only store the delegate; nothing is checked at assignment.
    ''' </summary>
    Public WriteOnly Property RutunaIzlezOdPoleStavi() As RutinaIzlezOdPole
        Set(ByVal Value As RutinaIzlezOdPole)
            bRutinaIzlezOdPole = Value
        End Set
    End Property
    Public WriteOnly Property RutunaStegnaEnterStavi() As RutinaStegnaEnter
        Set(ByVal Value As RutinaStegnaEnter)
            bRutinaStegnaEnter = Value
        End Set
    End Property
    Public WriteOnly Property RutinaBaraBrisenjeRedStavi() As RutinaBaraBrisenjeRed
        Set(ByVal Value As RutinaBaraBrisenjeRed)
            bRutinaBaraBrisenjeRed = Value
        End Set
    End Property
    Public WriteOnly Property RutunaOdenjePosledenRedPrvoEditabilnoPoleStavi() As RutinaHandleOdenjePosledenRedPrvoEditabilnoPole
        Set(ByVal Value As RutinaHandleOdenjePosledenRedPrvoEditabilnoPole)
            bRutinaHandleOdenjePosledenRedPrvoEditabilnoPole = Value
        End Set
    End Property
    Public WriteOnly Property RutinaHandleNapustiRedStavi() As RutinaHandleNapustiRed
        Set(ByVal Value As RutinaHandleNapustiRed)
            bRutinaHandleNapustiRed = Value
        End Set
    End Property
    Public WriteOnly Property RutinaProvImaPodatokRedStavi() As RutinaProvImaPodatokRed
        Set(ByVal Value As RutinaProvImaPodatokRed)
            bRutinaProvImaPodatokRed = Value
        End Set
    End Property
    Public WriteOnly Property RutinaStuffKodStavi() As RutinaStuffKod
        Set(ByVal Value As RutinaStuffKod)
            bRutinaStuffKod = Value
        End Set
    End Property
    Public WriteOnly Property RutinaPotvrdaStavi() As RutinaPotvrda
        Set(ByVal Value As RutinaPotvrda)
            bRutinaPotvrda = Value
        End Set
    End Property

    Public WriteOnly Property RutinaSpecKeyStavi() As RutinaSpecKey
        Set(ByVal Value As RutinaSpecKey)
            bRutinaSpecKey = Value
        End Set
    End Property
    Public WriteOnly Property RutinaSodrzinaZeskoPoleStavi() As RutinaSodrzinaZeskoPole
        Set(ByVal Value As RutinaSodrzinaZeskoPole)
            bRutinaSodrzinaZeskoPole = Value
        End Set
    End Property

    Public WriteOnly Property RutinaStegnaTockaStavi() As RutinaStegnaTocka
        Set(ByVal Value As RutinaStegnaTocka)
            bRutinaStegnaTocka = Value
        End Set
    End Property
    Public WriteOnly Property RutunaIzlezOdTekPoleStavi() As RutinaIzlezOdTekPole
        Set(ByVal Value As RutinaIzlezOdTekPole)
            bRutinaIzlezOdTekPole = Value
        End Set
    End Property
    Public ReadOnly Property IzlezeSoEnter() As Boolean
        Get
            Return bIzlezeSoEnter
        End Get
    End Property
    ''' <summary>
    ''' Jumps to the first editable column of the entry row, then always calls the last-row handler
    ''' with wStuffString. Searching from 1000 reports a row change whenever every editable index is
    ''' below 1000, so the first branch is taken only on the new row. Otherwise, with Rows.Count 5
    ''' the caret goes to row 3, then to row 4 when bRutinaProvImaPodatokRed says row 3 holds data;
    ''' with a single row it stays where it is.
    ''' </summary>
    Private Function OdiNaPosledenRedPrvoEditabilnoPole(ByVal wStuffString As String) As Boolean
        If bUBEditable < 0 Then
            Return False
        End If

        Dim iKol As Integer = CurrentCell.ColumnIndex
        Dim iNewCol As Integer

        Dim NoviRed As DataGridViewRow
        NoviRed = Me.CurrentRow
        Dim DaliVoNaredenRed As Boolean = False
        iNewCol = NajdiSlednoEditabilnoPole(1000, DaliVoNaredenRed)
        If Not DaliVoNaredenRed OrElse NoviRed.IsNewRow Then
            CurrentCell = Me(iNewCol, CurrentCell.RowIndex)
        Else
            Dim iUkupenBrojRedici As Integer
            iUkupenBrojRedici = Rows.Count - 1
            If iUkupenBrojRedici > 0 Then
                CurrentCell = Me(iNewCol, iUkupenBrojRedici - 1)
                ' Invoked without a Nothing check, as is the handler below.
                If bRutinaProvImaPodatokRed.Invoke(Rows(CurrentCell.RowIndex)) Then
                    CurrentCell = Me(iNewCol, iUkupenBrojRedici)
                End If
            End If
        End If
        bRutinaHandleOdenjePosledenRedPrvoEditabilnoPole.Invoke(wStuffString)
        Return True
    End Function
    ''' <summary>
    ''' The row left is handed to bRutinaHandleNapustiRed. If it returns False, the focus stays in the
    ''' grid (DataGridViewOsnova validates a row after the move to the other row). The handler must be
    ''' assigned before any row is validated.
    ''' </summary>
    Private Sub DataGridViewOpas_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles Me.RowValidating
        Dim NoviRed As DataGridViewRow
        NoviRed = Rows(e.RowIndex)
        e.Cancel = Not bRutinaHandleNapustiRed.Invoke(NoviRed)
    End Sub
    ''' <summary>
    ''' Same jump as OdiNaPosledenRedPrvoEditabilnoPole, with no handler call and no empty-list
    ''' guard, so at least one editable column must exist.
    ''' </summary>
    Public Sub OdiNaNovRed()
        Dim iKol As Integer = CurrentCell.ColumnIndex
        Dim iNewCol As Integer

        Dim NoviRed As DataGridViewRow
        NoviRed = Me.CurrentRow
        Dim DaliVoNaredenRed As Boolean = False
        iNewCol = NajdiSlednoEditabilnoPole(1000, DaliVoNaredenRed)
        If Not DaliVoNaredenRed OrElse NoviRed.IsNewRow Then
            CurrentCell = Me(iNewCol, CurrentCell.RowIndex)
        Else
            Dim iUkupenBrojRedici As Integer
            iUkupenBrojRedici = Rows.Count - 1
            If iUkupenBrojRedici > 0 Then
                CurrentCell = Me(iNewCol, iUkupenBrojRedici - 1)
                If bRutinaProvImaPodatokRed.Invoke(Rows(CurrentCell.RowIndex)) Then
                    CurrentCell = Me(iNewCol, iUkupenBrojRedici)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shared by every grid instance; '.' until a constructor reads the setting.
    ''' </summary>
    Private Shared bDecZnak As Char = "."c

    ''' <summary>
    ''' Only columns tagged "N" are affected: the stored separator is sent as a keystroke, and True
    ''' tells ProcessCmdKey to swallow the key actually typed.
    ''' </summary>
    Private Function PratiDecZnakAkoTreba(ByVal wDecZnak As String) As Boolean
        If CurrentCell Is Nothing Then Return False
        Dim iKol As Integer = CurrentCell.ColumnIndex
        Dim Numeric As String = Konv.ObjVoStr(Columns(iKol).Tag)
        If Numeric <> "N" Then
            Return False
        End If
        SendKeys.Send(bDecZnak)
        Return True
    End Function


#Region "Tugaliot so tugata Sifra"
    ''' <summary>
    ''' F12 lookup, active only with MozeTugKod set. The current column must either be listed in
    ''' KoloniSoBridanoSifra or equal KolonaTugKod. A match in the list also sets KolonaTugKod, and
    ''' that value stays afterwards. When the list gives no table, TugoPoleImeTabela is used.
    ''' </summary>
    Private Function VidiSoTugKod() As Boolean
        If Not bMozeTugKod Then
            Return False
        End If
        If CurrentCell Is Nothing Then Return False
        Dim iKol As Integer = CurrentCell.ColumnIndex
        Dim KojaTabela As String
        Dim iPosIndex As Integer = 0
        KojaTabela = ""
        If Not (bKoloniSoBridanoSifra Is Nothing) Then
            ' Index goes through Konv.ObjVoInt; the first matching entry wins.
            For iPosIndex = 0 To UBound(bKoloniSoBridanoSifra)
                If iKol = Konv.ObjVoInt(bKoloniSoBridanoSifra(iPosIndex).Index) Then
                    bKolonaTugKod = iKol
                    KojaTabela = bKoloniSoBridanoSifra(iPosIndex).ImeTabela
                    Exit For
                End If
            Next
        End If
        ' With no list match, F12 works only in the column KolonaTugKod holds.
        If iKol <> bKolonaTugKod Then
            Return False
        End If
        Dim sFilterZadazi As String
        ' The host supplies the starting text for the lookup from the current row; this callback
        ' must be set whenever MozeTugKod is on.
        sFilterZadazi = bRutinaSodrzinaZeskoPole(CurrentRow)
        If KojaTabela = "" Then
            KojaTabela = TugoPoleImeTabela
        End If


        Dim ks As Sifrovnici.KarakteristikiSifrovnici
        ks = Sifrovnici.OdrKarakteristiki(KojaTabela)
        Dim sVrednAs As String
        ' When the lookup succeeds and the host accepts sFilterZadazi, it is written into the
        ' cell, editing starts and a simulated Enter commits it. F12 counts as handled whatever
        ' the lookup returned.
        If BridanoSifra.PrikMaticTab(KojaTabela, True, ks, sFilterZadazi, sVrednAs, False, Nothing, bMozeAlfaSifra, False, 0, Nothing) Then
            If Not (bRutinaStuffKod Is Nothing) Then
                If bRutinaStuffKod.Invoke(sFilterZadazi) Then
                    CurrentCell.Value = sFilterZadazi
                    BeginEdit(False)
                    SendKeys.Send(vbCr)
                End If
            End If
        End If
        Return True
    End Function
    Public WriteOnly Property MozeTugKod() As Boolean
        Set(ByVal Value As Boolean)
            bMozeTugKod = Value
        End Set
    End Property
    Public Property KolonaTugKod() As Integer
        Set(ByVal Value As Integer)
            bKolonaTugKod = Value
        End Set
        Get
            Return bKolonaTugKod
        End Get
    End Property
    Public WriteOnly Property MozeAlfaSifra() As Boolean
        Set(ByVal Value As Boolean)
            bMozeAlfaSifra = Value
        End Set
    End Property

    ''' <summary>
    ''' Looks up the name for a code through a stored procedure on modPrv.cn, which must be open.
    ''' wSifra is trimmed in place, and an empty code returns False without a database call. With
    ''' AlfaSifra "N", the code first goes through LorriBex.SrediSifra with 6; any other value sends
    ''' it as typed. Only "D" adds the AlfaSifra parameter.
    ''' </summary>
    Public Shared Function NajdiImeOdSifraTugoPole(ByRef wSifra As String, ByRef Ime As String, ByVal OdKojaTabela As String _
    , ByRef OdKoeSifraPole As String, ByRef OdKoeImePole As String, ByVal AlfaSifra As String) As Boolean
        Dim cmd As New SqlCommand
        Dim Uspesno As Boolean = False

        wSifra = wSifra.Trim()
        If wSifra = "" Then
            Return False 'ne upotrebi
        End If
        Dim SifraLabel As String
        If AlfaSifra = "N" Then
            SifraLabel = LorriBex.SrediSifra(wSifra, 6)
        Else
            SifraLabel = wSifra
        End If

        Try
            With cmd
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_najdi_ime_od_sifra_tugo_pole"
                .Connection = modPrv.cn
                .Parameters.Clear()
                .Parameters.Add(New SqlParameter("@Sifra", SifraLabel))
                .Parameters.Add(New SqlParameter("@Tabela", OdKojaTabela))
                .Parameters.Add(New SqlParameter("@SifraPole", OdKoeSifraPole))
                .Parameters.Add(New SqlParameter("@ImePole", OdKoeImePole))
                If AlfaSifra = "D" Then
                    .Parameters.Add(New SqlParameter("AlfaSifra", "D"))
                End If
                ' The name comes back in an output parameter of up to 60 characters and the
                ' procedure's return value lands in @Greska; only 0 counts as found.
                .Parameters.Add(New SqlParameter("@Ime", SqlDbType.NVarChar, 60))
                .Parameters("@Ime").Direction = ParameterDirection.Output
                .Parameters.Add(New SqlParameter("@Greska", SqlDbType.Int))
                .Parameters("@Greska").Direction = ParameterDirection.ReturnValue
                .ExecuteNonQuery()
                Uspesno = False
                ' Ime is cleared once the call returns, so a non-zero return leaves it empty; an
                ' exception before this point keeps the caller's value.
                Ime = ""
                If Convert.ToInt32(.Parameters("@Greska").Value) = 0 Then
                    ' The caller's code is replaced by the formatted one only on a zero return.
                    wSifra = SifraLabel
                    Ime = Konv.ObjVoStr(.Parameters("@Ime").Value).Trim()
                    If Ime <> "" Then
                        Uspesno = True
                    End If
                End If
            End With
        Catch ex As System.Exception
            Uspesno = False
            ' Errors are shown in a message box and reported as False.
            MessageBox.Show(ex.Message)
        End Try
        Return Uspesno
    End Function

    Public Property OpcOdiNaNaredenRedNaEnter() As Boolean
        Get
            Return bOpcOdiNaNaredenRedNaEnter
        End Get
        Set(ByVal Value As Boolean)
            bOpcOdiNaNaredenRedNaEnter = Value
        End Set
    End Property

    ''' <summary>
    ''' Fallback table for VidiSoTugKod when the matched list entry gives no table or the column
    ''' matched only through KolonaTugKod.
    ''' </summary>
    Public Property TugoPoleImeTabela() As String
        Get
            Return bTugoPoleImeTabela
        End Get
        Set(ByVal vValue As String)
            bTugoPoleImeTabela = vValue
        End Set
    End Property
    Public Property TugoPoleImeSifra() As String
        Get
            Return bTugoPoleImeSifra
        End Get
        Set(ByVal vValue As String)
            bTugoPoleImeSifra = vValue
        End Set
    End Property
    Public Property TugoPoleIme() As String
        Get
            Return bTugoPoleIme
        End Get
        Set(ByVal vValue As String)
            bTugoPoleIme = vValue
        End Set
    End Property
    Public Property KoloniSoBridanoSifra() As KoloniBridanoSifra()
        Get
            Return bKoloniSoBridanoSifra
        End Get
        Set(ByVal vValue As KoloniBridanoSifra())
            bKoloniSoBridanoSifra = vValue
        End Set
    End Property
#End Region
    Public Enum SpecijalniZnaci
        Plus
        Minus
    End Enum

    ''' <summary>
    ''' Answer the Enter filter writes into wKadeDaOdi; ProcessCmdKey acts on
    ''' NaPosledenRedPrvoEditabilnoPole, NaSlednoEditabilnoPole and NaPrethodnoEditabilnoPole.
    ''' </summary>
    Public Enum KadeDaOdi
        NaSlednPole
        NaPosledenRedPrvoEditabilnoPole
        NaPrethodnoEditabilnoPole
        NaSlednoEditabilnoPole
    End Enum
    ''' <summary>
    ''' Tells the Enter filter which key triggered it; the function keys and * also report nEnter.
    ''' </summary>
    Public Enum Navig
        nEnter
        nLeft
        nRight
        nUp
        nDown
    End Enum
    ''' <summary>
    ''' True lets the key proceed; wKadeDaOdi and, for Enter, wStuffString are read back by
    ''' ProcessCmdKey.
    ''' </summary>
    Public Delegate Function RutinaStegnaEnter(ByVal wNavig As Navig, ByRef wKadeDaOdi As KadeDaOdi, ByRef wStuffString As String) As Boolean
    ''' <summary>
    ''' False keeps the caret in the cell at wRow, wCol.
    ''' </summary>
    Public Delegate Function RutinaIzlezOdPole(ByVal wRow As Integer, ByVal wCol As Integer) As Boolean
    Public Delegate Function RutinaHandleOdenjePosledenRedPrvoEditabilnoPole(ByVal wStuffString As String) As Boolean
    ''' <summary>
    ''' False cancels leaving the row.
    ''' </summary>
    Public Delegate Function RutinaHandleNapustiRed(ByVal wRow As DataGridViewRow) As Boolean
    ''' <summary>
    ''' True when wRow counts as filled, which moves the last-row jump one row further.
    ''' </summary>
    Public Delegate Function RutinaProvImaPodatokRed(ByVal wRow As DataGridViewRow) As Boolean
    ''' <summary>
    ''' True accepts the looked-up code for the current cell.
    ''' </summary>
    Public Delegate Function RutinaStuffKod(ByVal wText As String) As Boolean
    Public Delegate Function RutinaPotvrda() As Boolean
    Public Delegate Function RutinaSpecKey(ByVal wKeyData As Keys) As Boolean
    ''' <summary>
    ''' Receives the current separator; False swallows the period or comma key.
    ''' </summary>
    Public Delegate Function RutinaStegnaTocka(ByVal DecZnak As Char) As Boolean
    ''' <summary>
    ''' Returns the text the F12 lookup starts from.
    ''' </summary>
    Public Delegate Function RutinaSodrzinaZeskoPole(ByVal wRow As DataGridViewRow) As String
    ''' <summary>
    ''' wFors is True from Escape and False from Ctrl+Delete.
    ''' </summary>
    Public Delegate Function RutinaBaraBrisenjeRed(ByVal wRow As DataGridViewRow, ByVal wFors As Boolean) As Boolean
    Public Delegate Function RutinaIzlezOdTekPole(ByVal wRow As Integer, ByVal wCol As Integer) As Boolean

#Region "Scroll Bar"
    ''' <summary>
    ''' Without a callback every separator key is allowed.
    ''' </summary>
    Private Function ProvMozeTockaVoPoleto() As Boolean

        If bRutinaStegnaTocka Is Nothing Then
            Return True
        End If

        If Not bRutinaStegnaTocka.Invoke(bDecZnak) Then
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Width of the grid's vertical scroll bar child, or 0 when none is found; if several match,
    ''' the last one counts, and errors are ignored.
    ''' </summary>
    Public Function SirinaVScrollBar() As Integer
        Dim Odgovor As Integer = 0

        Try
            Dim ctrl As Control
            For Each ctrl In Me.Controls
                If TypeOf ctrl Is VScrollBar Then
                    Odgovor = CType(ctrl, VScrollBar).Width
                End If
            Next
        Catch ex As Exception
        End Try
        Return Odgovor
    End Function
    ''' <summary>
    ''' Removes both scroll bars; an error while setting the property is ignored.
    ''' </summary>
    Public Sub SkrijScrollBar()
        Try
            Me.ScrollBars = ScrollBars.None
        Catch ex As Exception
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' For Escape: the new row or an empty column 1 means nothing to clear, and Escape reaches the
    ''' grid. With a delete callback the host is asked with wFors True and the caret jumps to the
    ''' entry row; without one, column 1 is blanked and the caret moves there. Any exception returns
    ''' False, so Escape passes through.
    ''' </summary>
    Private Function ProvMozeBriseRed() As Boolean
        Try
            If CurrentRow.IsNewRow OrElse Konv.ObjVoStr(CurrentRow.Cells(1).Value).Trim = "" Then Return False
            If Not bRutinaBaraBrisenjeRed Is Nothing Then
                bRutinaBaraBrisenjeRed.Invoke(CurrentRow, True)
                OdiNaPosledenRedPrvoEditabilnoPole("")
            Else
                CurrentRow.Cells(1).Value = ""
                CurrentCell = Me(1, CurrentCell.RowIndex)
            End If
            Return True
        Catch ex As System.Exception
        End Try
        Return False
    End Function
End Class
