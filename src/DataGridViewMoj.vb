''' <summary>
''' A DataGridView built on DataGridViewOsnova that the constructor places, sizes, anchors to all
''' four edges and styles with pale yellow alternating rows and a blue row-header style. Callers
''' then build the columns one at a time with the Dodaj methods, which all look up the header text
''' through ResNasi.UslNajdiTekst and treat SkokajGo as the read-only flag. Keyboard input is
''' filtered in ProcessCmdKey, where Enter can become Tab and the Divide key raises PobaraBarKod.
''' The CellEnter handler sends Tab away from read-only cells, so those columns are passed over
''' while an editable visible column exists.
''' </summary>
Public Class DataGridViewMoj
    Inherits DataGridViewOsnova

#Region "Svojstva"
    ''' <summary>
    ''' Backs DviziDesnoNaEnter and starts as False, so Enter keeps the grid's own behaviour until a
    ''' caller turns the option on.
    ''' </summary>
    Private bDviziDesnoNaEnter As Boolean
    Private bFontName As String = "Tahoma"
    ''' <summary>
    ''' Font family for text columns added with KakovPodatok.Ime, used at size 10.
    ''' </summary>
    Private bFontNameIme As String = "MAC C Swiss"
#End Region
    Public Sub New(ByVal xKoor As Integer, ByVal yKoor As Integer, ByVal Sirina As Integer, ByVal Visina As Integer)
        MyBase.new()
        ' The alternating-row style is held only by AlternatingRowsDefaultCellStyle, so
        ' BezAlternativniBoi can drop it by setting that property to Nothing.
        Dim RedParniStil As New DataGridViewCellStyle
        Dim BojaParni As Color = Color.FromArgb(255, 255, 220)
        RedParniStil.BackColor = BojaParni
        Dim HederStil As New DataGridViewCellStyle
        With HederStil
            .Alignment = DataGridViewContentAlignment.NotSet
            .BackColor = SystemColors.GradientActiveCaption
            .Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            .ForeColor = SystemColors.WindowText
            .SelectionBackColor = SystemColors.Highlight
            .SelectionForeColor = SystemColors.HighlightText
            .WrapMode() = DataGridViewTriState.True
        End With
        Me.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Me.AlternatingRowsDefaultCellStyle = RedParniStil
        Me.RowHeadersDefaultCellStyle = HederStil
        Me.RowHeadersWidth = 30
        Me.Location = New Point(xKoor, yKoor)
        ' Every instance gets this same Name, so code that looks the grid up by name cannot tell
        ' two of them apart.
        Me.Name = "DataGridView1"
        Me.Size = New Size(Sirina, Visina)
    End Sub
    ''' <summary>
    ''' Detaches the bound data and its rows; the columns added through the Dodaj methods are not
    ''' removed here.
    ''' </summary>
    Public Sub Iscisti()
        Me.DataSource = Nothing
    End Sub
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If bDviziDesnoNaEnter = True Then
            ' Tests the raw key code in msg.WParam rather than keyData, so Enter held with Shift
            ' or Ctrl also matches.
            If msg.WParam.ToInt32 = CInt(Keys.Enter) Then
                ' The queued Tab moves to the next cell, and returning True keeps the grid from
                ' running its usual Enter step of moving down a row.
                SendKeys.Send("{Tab}")
                Return True
            End If
        End If
        ' The keypad / key (Divide) raises PobaraBarKod and is swallowed, whatever the modifiers.
        ' This check runs even when DviziDesnoNaEnter is off.
        If msg.WParam.ToInt32 = Keys.Divide Then
            RaiseEvent PobaraBarKod()
            Return True
        End If
        ' Every key not handled above, including Enter while the option is off, goes through the
        ' base class unchanged.
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    ''' <summary>
    ''' When True, Enter moves across the row the way Tab does instead of moving down.
    ''' </summary>
    Public Property DviziDesnoNaEnter() As Boolean
        Get
            Return bDviziDesnoNaEnter
        End Get
        Set(ByVal Value As Boolean)
            bDviziDesnoNaEnter = Value
        End Set
    End Property
    ''' <summary>
    ''' Adds a combo column whose list comes from the Sifrovnici table named by KojSifrovnik,
    ''' trimmed in its name field before binding.
    ''' </summary>
    Public Sub DodajComboKolona(ByVal KodKolona As String, ByVal KodIliNaslovKolona As String, ByVal Sirina As Integer, ByVal SkokajGo As Boolean, ByVal KojSifrovnik As String)
        Dim wKolona As New DataGridViewComboBoxColumnMoj
        Dim KodPolje As String
        Dim ImePolje As String
        Dim TabFiksSif As System.Data.DataTable
        With wKolona
            .Name = KodKolona
            .HeaderText = ResNasi.UslNajdiTekst(KodIliNaslovKolona)
            .ReadOnly = SkokajGo
            ' KodPolje and ImePolje are not assigned before this call, so ValueMember and
            ' DisplayMember get whatever the call leaves in them.
            TabFiksSif = Sifrovnici.PodigniCelSifrovnik(KojSifrovnik, KodPolje, ImePolje, "")
            Sifrovnici.TrimuvajPoleZaIme(TabFiksSif, ImePolje)
            .DataSource = TabFiksSif
            .ValueMember = KodPolje
            .DisplayMember = ImePolje
            .Width = Sirina
            ' Columns are appended, so the order of the Dodaj calls sets the left-to-right order
            ' of the columns.
            Me.Columns.Add(wKolona)
        End With
    End Sub
    ''' <summary>
    ''' Same as DodajComboKolona, but the list comes from FixOpt using table KojTab and field
    ''' KoePole.
    ''' </summary>
    Public Sub DodajFixComboKolona(ByVal KodKolona As String, ByVal KodIliNaslovKolona As String, ByVal Sirina As Integer, ByVal SkokajGo As Boolean, ByVal KojTab As String, ByVal KoePole As String)
        Dim wKolona As New DataGridViewComboBoxColumnMoj
        Dim KodPolje As String
        Dim ImePolje As String
        Dim TabFiksSif As System.Data.DataTable
        With wKolona
            .Name = KodKolona
            .HeaderText = ResNasi.UslNajdiTekst(KodIliNaslovKolona)
            .ReadOnly = SkokajGo
            TabFiksSif = FixOpt.PodigniCelSifrovnik(KojTab, KoePole, KodPolje, ImePolje)
            FixOpt.TrimuvajPoleZaIme(TabFiksSif, ImePolje)
            .DataSource = TabFiksSif
            .ValueMember = KodPolje
            .DisplayMember = ImePolje
            .Width = Sirina
            Me.Columns.Add(wKolona)
        End With
    End Sub
    ''' <summary>
    ''' Same as DodajFixComboKolona, with Param1 to Param3 passed on to PodigniCelSifrovnikParam to
    ''' shape the loaded list.
    ''' </summary>
    Public Sub DodajFixComboKolonaParam(ByVal KodKolona As String, ByVal KodIliNaslovKolona As String, ByVal Sirina As Integer, ByVal SkokajGo As Boolean, ByVal KojTab As String, ByVal KoePole As String, ByVal Param1 As String, ByVal Param2 As String, ByVal Param3 As String)
        Dim wKolona As New DataGridViewComboBoxColumnMoj
        Dim KodPolje As String
        Dim ImePolje As String
        Dim TabFiksSif As System.Data.DataTable
        With wKolona
            .Name = KodKolona
            .HeaderText = ResNasi.UslNajdiTekst(KodIliNaslovKolona)
            .ReadOnly = SkokajGo
            TabFiksSif = FixOpt.PodigniCelSifrovnikParam(KojTab, KoePole, KodPolje, ImePolje, Param1, Param2, Param3)
            FixOpt.TrimuvajPoleZaIme(TabFiksSif, ImePolje)
            .DataSource = TabFiksSif
            .ValueMember = KodPolje
            .DisplayMember = ImePolje
            .Width = Sirina
            Me.Columns.Add(wKolona)
        End With
    End Sub
    ''' <summary>
    ''' Adds a plain text column with top-left alignment, a light blue selection colour and word
    ''' wrap.
    ''' </summary>
    Public Sub DodajObicnaKolona(ByVal KodKolona As String, ByVal KodIliNaslovKolona As String, ByVal Sirina As Integer, ByVal SkokajGo As Boolean, ByVal wDaliVisible As Boolean, ByVal wKakovPodatok As KakovPodatok)
        Dim wKolona As New DataGridViewTextBoxColumn
        Dim StilPodatok As New DataGridViewCellStyle
        With StilPodatok
            .Alignment = DataGridViewContentAlignment.TopLeft
            .SelectionBackColor = Color.FromArgb(210, 210, 255)
            .SelectionForeColor = Color.Black

            ' Only KakovPodatok.Ime changes the font; with Broj the column keeps the grid's
            ' default font.
            If wKakovPodatok = KakovPodatok.Ime Then
                .Font = New Font(bFontNameIme, 10)
            End If

        End With
        With wKolona
            .Name = KodKolona
            .HeaderText = ResNasi.UslNajdiTekst(KodIliNaslovKolona)
            .ReadOnly = SkokajGo
            .Width = Sirina
            ' The whole template style is replaced, so the wrap setting on the next lines is
            ' applied to StilPodatok after it has been assigned.
            .CellTemplate.Style = StilPodatok
            .Visible = wDaliVisible
            .CellTemplate.Style.WrapMode = DataGridViewTriState.True
            Me.Columns.Add(wKolona)
        End With
    End Sub
    ''' <summary>
    ''' Adds a right-aligned text column for numbers. When it is read-only, its selected cells show
    ''' light grey instead of the light blue used in text columns, so they look inactive.
    ''' </summary>
    Public Sub DodajNumerickaKolona(ByVal KodKolona As String, ByVal KodIliNaslovKolona As String, ByVal Sirina As Integer, ByVal SkokajGo As Boolean, ByVal wDaliVisible As Boolean)
        Dim wKolona As New DataGridViewTextBoxColumn
        With wKolona
            .Name = KodKolona
            .HeaderText = ResNasi.UslNajdiTekst(KodIliNaslovKolona)
            .ReadOnly = SkokajGo
            If SkokajGo = True Then
                .CellTemplate.Style.SelectionBackColor = Color.FromArgb(240, 240, 240)
                .CellTemplate.Style.SelectionForeColor = Color.Black
            End If
            .Width = Sirina
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Visible = wDaliVisible
            Me.Columns.Add(wKolona)

        End With
    End Sub
    ''' <summary>
    ''' Same as the overload above, plus MaxInputLength: with MaxDolz = 5, typing stops after five
    ''' characters while a cell is being edited.
    ''' </summary>
    Public Sub DodajNumerickaKolona(ByVal KodKolona As String, ByVal KodIliNaslovKolona As String, ByVal Sirina As Integer, ByVal SkokajGo As Boolean, ByVal wDaliVisible As Boolean, ByVal MaxDolz As Integer)
        Dim wKolona As New DataGridViewTextBoxColumn
        With wKolona
            .Name = KodKolona
            .HeaderText = ResNasi.UslNajdiTekst(KodIliNaslovKolona)
            .ReadOnly = SkokajGo
            If SkokajGo = True Then
                .CellTemplate.Style.SelectionBackColor = Color.FromArgb(240, 240, 240)
                .CellTemplate.Style.SelectionForeColor = Color.Black
            End If
            .Width = Sirina
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Visible = wDaliVisible
            .MaxInputLength = MaxDolz
            Me.Columns.Add(wKolona)

        End With
    End Sub

    ''' <summary>
    ''' Adds a column of type DataGridViewDatumColumnMoj with the usual name, header, width,
    ''' read-only and visibility settings.
    ''' </summary>
    Public Sub DodajDatumKolona(ByVal KodKolona As String, ByVal KodIliNaslovKolona As String, ByVal Sirina As Integer, ByVal SkokajGo As Boolean, ByVal wDaliVisible As Boolean)

        Dim wKolona As New DataGridViewDatumColumnMoj
        With wKolona
            .Name = KodKolona
            .HeaderText = ResNasi.UslNajdiTekst(KodIliNaslovKolona)
            .ReadOnly = SkokajGo
            .Width = Sirina
            .Visible = wDaliVisible
            Me.Columns.Add(wKolona)
        End With

    End Sub
    ''' <summary>
    ''' Identical to DodajDatumKolona except that the column type is DataGridViewDatumColumnMoj1.
    ''' </summary>
    Public Sub DodajDatumKolona1(ByVal KodKolona As String, ByVal KodIliNaslovKolona As String, ByVal Sirina As Integer, ByVal SkokajGo As Boolean, ByVal wDaliVisible As Boolean)

        Dim wKolona As New DataGridViewDatumColumnMoj1
        With wKolona
            .Name = KodKolona
            .HeaderText = ResNasi.UslNajdiTekst(KodIliNaslovKolona)
            .ReadOnly = SkokajGo
            .Width = Sirina
            .Visible = wDaliVisible
            Me.Columns.Add(wKolona)
        End With

    End Sub
    Public Sub DodajCheckBoxKolona(ByVal KodKolona As String, ByVal KodIliNaslovKolona As String, ByVal Sirina As Integer, ByVal SkokajGo As Boolean, ByVal wDaliVisible As Boolean)
        Dim wKolona As New DataGridViewCheckBoxColumn
        With wKolona
            .Name = KodKolona
            .HeaderText = ResNasi.UslNajdiTekst(KodIliNaslovKolona)
            .ReadOnly = SkokajGo
            .Width = Sirina
            .Visible = wDaliVisible
            Me.Columns.Add(wKolona)
        End With

    End Sub
    ''' <summary>
    ''' Adds a grey button column with a blank header. The looked-up text is shown as the caption on
    ''' every button and as its tooltip.
    ''' </summary>
    Public Sub DodajButtonKolona(ByVal KodKolona As String, ByVal KodIliNaslovKolona As String, ByVal Sirina As Integer, ByVal SkokajGo As Boolean, ByVal wDaliVisible As Boolean)
        Dim wKolona As New DataGridViewButtonColumn
        Dim StilButton As New DataGridViewCellStyle
        With StilButton
            .BackColor = Color.FromArgb(190, 190, 190)
            .ForeColor = Color.Black
            .Alignment = DataGridViewContentAlignment.MiddleCenter
            .SelectionBackColor = Color.FromArgb(210, 210, 210)
            ' Selection text stays the same black as the normal text, so only the background
            ' changes when a button cell is selected.
            .SelectionForeColor = .ForeColor
        End With
        With wKolona
            .UseColumnTextForButtonValue = True
            .Name = KodKolona
            .Text = ResNasi.UslNajdiTekst(KodIliNaslovKolona)
            .FlatStyle = FlatStyle.Standard
            .HeaderText = " "
            .ReadOnly = SkokajGo
            .Width = Sirina
            .Visible = wDaliVisible
            .CellTemplate.Style = StilButton
            .CellTemplate.ToolTipText = ResNasi.UslNajdiTekst(KodIliNaslovKolona)
            Me.Columns.Add(wKolona)
        End With

    End Sub

    ''' <summary>
    ''' Removes the alternating row colour set in the constructor, so all rows use the default
    ''' background.
    ''' </summary>
    Public Sub BezAlternativniBoi()
        Me.AlternatingRowsDefaultCellStyle = Nothing
    End Sub

    Private Sub DataGridViewMoj_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Me.CellEnter
        ' Each read-only cell that is entered sends another Tab, so a run of read-only cells is
        ' passed over one after another. Columns added with SkokajGo = True are therefore not
        ' stopped on while the grid has an editable visible column.
        If Me.Item(e.ColumnIndex, e.RowIndex).ReadOnly = True AndAlso ImaKolonaZaVnes() Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Returns False when the grid itself is read-only or no visible column is writable. Example:
    ''' with two columns that are both read-only it returns False, so CellEnter sends no Tab and the
    ''' current cell stays put instead of tabbing without end.
    ''' </summary>
    Private Function ImaKolonaZaVnes() As Boolean
        If Me.ReadOnly Then Return False
        For Each wKol As DataGridViewColumn In Me.Columns
            If wKol.Visible AndAlso Not wKol.ReadOnly Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Chooses the cell font in DodajObicnaKolona: Ime selects the bFontNameIme font and Broj
    ''' leaves the default.
    ''' </summary>
    Public Enum KakovPodatok
        Broj
        Ime
    End Enum

    ''' <summary>
    ''' Raised with no arguments from ProcessCmdKey when the Divide key is pressed, so handlers must
    ''' read any state they need from the grid itself.
    ''' </summary>
    Public Event PobaraBarKod()
End Class
