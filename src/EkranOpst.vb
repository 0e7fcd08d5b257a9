' Base Windows Forms screen that lays out labelled fields, buttons, and radio and check groups by
' moving a layout cursor (TekX, TekY) down and across the form, rather than by fixed designer
' positions. Callers first set spacing and fonts (SetirajParamForma, SetFontSizeTxtLbl, then an
' OpstiPodatociForma overload). They then open a section with NovGroup, NovGroupRadio,
' NovGroupCheckBox or NovBezGroup, add controls with the DodPole, DodLabela and DodButton
' families, and close the section with the matching Zavrsi method so the next section starts below
' it. Methods with Me in the name add controls straight to TekContainer in container coordinates;
' the others add them to the current group, TekGroup, in group coordinates. Field methods record
' each input against its label, DodeliHandleri then hooks enter and validate events that colour
' the focused field and frame its label, and form-level key handlers turn Enter into Tab and run a
' Ctrl+B barcode mode.
Option Strict On
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Public Class EkranOpst

    'Ja ocistuvam prefixot bidejki retkost pobaruvam ime od resurc a nemam ekran
    Public Shared PrefixNeKod As String = "#nekod#"
    Public Shared PrefixDaKod As String = "#dakod#"
    Public Shared KonfSirinaLabelaTockiSiroka As Integer = 296
    Public Shared KonfOffXSirokaLbl As Integer = 304
    Public Shared KonfOffXDesnoChkVoNiza As Integer = 81
    ''' <summary>
    ''' Cascade position counter used by NajdiLocation and ForsirajMinLocation. Because it is
    ''' Shared, every instance of every derived screen advances the same counter. Several layout
    ''' methods take a parameter with the same name, and that parameter hides this field inside
    ''' those methods.
    ''' </summary>
    Private Shared KojPoRed As Integer = 0
    ''' <summary>
    ''' Y at which NovTabCel and NovTabCelAnchorGore place a tab control inside the current
    ''' container.
    ''' </summary>
    Private Shared KonfOffTabControlY As Integer = 23
    ''' <summary>
    ''' Per-window step used by the cascade. Window n in the cycle is shifted right by (n - 1) times
    ''' this value.
    ''' </summary>
    Private Shared KonfOffSlednaFormaX As Integer = 20
    ''' <summary>
    ''' Vertical step of the cascade. It is applied only on alternating windows, because the Y
    ''' offset is taken modulo KonfMaxSledniFormiNadolu.
    ''' </summary>
    Private Shared KonfOffSlednaFormaY As Integer = 10
    ''' <summary>
    ''' Smaller X step used by ForsirajMinLocation in place of KonfOffSlednaFormaX.
    ''' </summary>
    Private Shared KonfOffSlednaFormaXMin As Integer = 5
    Private Shared KonfOffSlednaFormaYMin As Integer = 5
    ''' <summary>
    ''' Number of distinct vertical cascade positions. With 2, the windows alternate between Y 0 and
    ''' Y KonfOffSlednaFormaY.
    ''' </summary>
    Private Shared KonfMaxSledniFormiNadolu As Integer = 2
    ''' <summary>
    ''' Length of the cascade cycle. When the counter reaches this value, the next call starts again
    ''' at position 1.
    ''' </summary>
    Private Shared KonfMaxSledniFormi As Integer = 10


#Region "Shared vars"
    ''' <summary>
    ''' Shared across all instances, so it holds the title of whichever screen most recently called
    ''' an OpstiPodatociForma overload that sets the title.
    ''' </summary>
    Public Shared NaslovGrid As String = ""
#End Region


#Region "Konfig konstanti"
    Public StabilenE As Boolean = True
    Public EscapeZatvoriForma As Boolean = True
    ''' <summary>
    ''' Base height to which ZgolemenaVisina adds extra rows.
    ''' </summary>
    Protected KonfDefVisinaForma As Integer = 550
    Protected KonfDefFontForma As String = LorriBex.fontTekNum
    ''' <summary>
    ''' Point sizes read by PostaviFont. Changing them has no effect on controls until PostaviFont
    ''' runs again.
    ''' </summary>
    Protected KonfDefTockiFont As Integer = 10
    Protected KonfDefTockiLabela As Integer = 9
    ''' <summary>
    ''' Maps each input control to the label placed next to it, so that the enter and validate
    ''' handlers can highlight or restore that label. Assigning a key again replaces its label, so
    ''' each control has at most one label. A control that was never registered yields Nothing.
    ''' </summary>
    Private MapTxtVoLbl As New Hashtable()

    'Pomali stvari pri dodavanje na radioButton
    Private KonfPrvGoreXRadio As Integer = 16
    'Ova mora da bide kako default
    Protected KonfPrvGoreYRadio As Integer = 20
    ''' <summary>
    ''' Space added below the last radio or check item when ZavrsiGroupRadio or ZavrsiGroupCheckBox
    ''' closes the group.
    ''' </summary>
    Private KonfOffPosleYRadio As Integer = 25
    ''' <summary>
    ''' Group-local position of the first radio or check item. Later items move down by
    ''' KonfOffSlednoPoleYRadio, or across by KonfOffSlednoPoleXRadio in the Desno variant.
    ''' </summary>
    Private KonfOffPrvoPoleXRadio As Integer = 10
    Private KonfOffPrvoPoleYRadio As Integer = 22
    Private KonfOffSlednoPoleXRadio As Integer = 165
    Private KonfOffSlednoPoleYRadio As Integer = 20
    Private KonfVisinaTockiRadio As Integer = 16
    Private KonfSirinaTockiRadio As Integer = 160

    Private KonfPrvGoreX As Integer = 16
    'Ova mora da bide kako default
    Protected KonfPrvGoreY As Integer = 22
    ''' <summary>
    ''' X of the first field inside a group. The Me methods use KonfOffPrvoMePoleX instead, because
    ''' their coordinates are container coordinates.
    ''' </summary>
    Protected KonfOffPrvoPoleX As Integer = 10
    ''' <summary>
    ''' Group-local Y of the first field in a group. The non-Me methods assign it directly to TekY,
    ''' while the Me methods add KonfOffPrvoMePoleY to the current TekY.
    ''' </summary>
    Private KonfOffPrvoPoleY As Integer = 22
    Protected KonfOffPrvoMePoleX As Integer = 26
    Private KonfOffPrvoMePoleY As Integer = 6
    ''' <summary>
    ''' Space left below the last field when a section is closed. It becomes part of the group
    ''' height in ZavrsiGroup.
    ''' </summary>
    Private KonfOffPosleY As Integer = 25
    ''' <summary>
    ''' Gap between the bottom of one group and the top of the next. CistNovGroup, NovGroupRadio and
    ''' NovGroupCheckBox add it to PocY.
    ''' </summary>
    Private KonfOffSlednaGrupaY As Integer = 5
    ''' <summary>
    ''' Row pitch: each new field row moves TekY down by this value plus TekYOff. It is also the
    ''' scale for NadoluTek, NadoluTekMe, ZgolemenaVisina and the labels above and below a field in
    ''' the 2Lbl methods.
    ''' </summary>
    Private KonfOffSlednoPoleY As Integer = 30
    ''' <summary>
    ''' Extra Y for the first field of a titled group. The NovGroup overloads that take a code add
    ''' 10 to it when the title is not empty, and CistNovGroup and ZavrsiGroup reset it to 0.
    ''' </summary>
    Private bTurniPrvoPoleY As Integer = 0
    Private KonfOffSlednoPoleYPriGroupSoNaslov As Integer = 10
    ''' <summary>
    ''' Height of a standard field and its label.
    ''' </summary>
    Private KonfVisinaTocki As Integer = 22
    ''' <summary>
    ''' Label width used by DodPole and by DodPoleMe's default overload. The text box starts
    ''' KonfOffX to the right of the label's left edge.
    ''' </summary>
    Private KonfSirinaLabelaTocki As Integer = 156
    Private KonfSirinaDesnaLabelaTocki As Integer = 122
    Private KonfSirinaDesnaLabelaTockiSkr As Integer = 126
    ''' <summary>
    ''' Horizontal distance from the left edge of a row's label to its text box. It is also the base
    ''' of the column positions in the Desno and Txt methods.
    ''' </summary>
    Private KonfOffX As Integer = 164
    ''' <summary>
    ''' Offset from a right-hand label (at TekX + KonfPlusXDesno or KonfPlusXDesnoSkr) to its text
    ''' box.
    ''' </summary>
    Private KonfOffXDesno As Integer = 130
    'Napravi damkata prosek od pogolemiot objekt
    Private KonfProsecnaSirinaChar As Single = 11.5
    Private KonfProsecnaVisinaChar As Single = 14.5
    Private KonfOffXOpis As Integer = 10
    ''' <summary>
    ''' X offset of the second label and field pair on the same row in the Desno methods.
    ''' </summary>
    Private KonfPlusXDesno As Integer = 320
    Private KonfPlusXDesnoSkr As Integer = 220
    ''' <summary>
    ''' Column stride in DodPoleMeDesnoSkr. Column n (1-based) starts (n - 1) times this value to
    ''' the right.
    ''' </summary>
    Private KonfSirinaDesnoSkr As Integer = 200
    ''' <summary>
    ''' Gap between columns in the KojPoRed-based methods. Column k sits at k times (field width +
    ''' this gap) past the main text box.
    ''' </summary>
    Private KonfRastojIstRed As Integer = 20
    Private KonfPredDodpole As Integer = 7
    Private KonfOffSlednoPoleXOdPreth As Integer = 20
    ''' <summary>
    ''' A label text longer than this many characters makes the label KonfDodatnaVisina taller. In
    ''' DodPole, the following row also moves down by the same amount.
    ''' </summary>
    Private KonfCharsLabela As Integer = 23
    Private KonfDodatnaVisina As Integer = 9
#End Region


#Region "Promenlivi"
    'ova e memorijata za tabCel
    Private TekContainer As Control
    ''' <summary>
    ''' Group that the non-Me methods add controls into. Set by CistNovGroup, NovGroupRadio and
    ''' NovGroupCheckBox; calling a non-Me method before any of these leaves it Nothing.
    ''' </summary>
    Private TekGroup As Control
    ''' <summary>
    ''' Current row Y. In group mode it is group-local; in Me mode it is in TekContainer
    ''' coordinates.
    ''' </summary>
    Private TekY As Integer
    ''' <summary>
    ''' Extra height left by the previous row, which the next row adds to its step. Group openers
    ''' and the Zavrsi methods reset it to 0.
    ''' </summary>
    Private TekYOff As Integer
    ''' <summary>
    ''' Current left X of the row. It is set only when a section's first field is placed, or by the
    ''' Desno shift methods, so a DesnoTek shift persists for the rest of the section.
    ''' </summary>
    Private TekX As Integer
    ''' <summary>
    ''' Running tab index given to fields and buttons in the order they are added.
    ''' </summary>
    Private TekIndex As Integer
    'Ova servira za ediren default na grupki
    Private MojTabIndex As Integer = 0
    ''' <summary>
    ''' Top of the current section in container coordinates. Each Zavrsi method moves it past the
    ''' section just closed.
    ''' </summary>
    Private PocY As Integer
    ''' <summary>
    ''' True until the first control of the current section has been placed. The first control sets
    ''' the starting X and Y and clears this flag.
    ''' </summary>
    Private PrvoPole As Boolean
    ''' <summary>
    ''' True when the next group is the first in its container, so it starts at the fixed top
    ''' constants instead of below PocY. NovContainer and DefContainer set it again.
    ''' </summary>
    Private DaliPrv As Boolean = True
    Private TipEkran As TipoviEkrani = TipoviEkrani.Maska
    Private MaxY As Integer = 0
#End Region

    Private bAktMoznost As String = ""
    ''' <summary>
    ''' True while Ctrl+B barcode capture is active. While it is set, Preview_KeyPress swallows
    ''' typed characters.
    ''' </summary>
    Private PocnaBarKod As Boolean = False
    ''' <summary>
    ''' Created by PostaviFont. They stay Nothing until an OpstiPodatociForma overload has run, so
    ''' fields added earlier receive no font from these methods.
    ''' </summary>
    Private FontNum As Font, FontOpst As Font, FontLabela As Font
    Public Sub New(ByVal wAktMoznost As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Must follow InitializeComponent, so that layout starts in the form itself, with DaliPrv
        ' set and the option code stored for the title lookup.
        DrugoInicEkr(wAktMoznost)
    End Sub

#Region "Promenlivi i inic"
    Private Sub DrugoInicEkr(ByVal wAktMoznost As String)
        DefContainer()
        StaviAktMoznost(wAktMoznost)
    End Sub
    Protected Property KojTipEkran() As TipoviEkrani
        Get
            KojTipEkran = TipEkran
        End Get
        Set(ByVal Value As TipoviEkrani)
            TipEkran = Value
        End Set
    End Property

    Public Sub StaviAktMoznost(ByVal wAktMoznost As String)
        bAktMoznost = wAktMoznost
    End Sub
    Public ReadOnly Property AktMoznost() As String
        Get
            Return bAktMoznost
        End Get
    End Property

    ''' <summary>
    ''' Returned array is passed to MeniLevo.MeniLevoPrik each time the form is entered or
    ''' activated. The base returns Nothing.
    ''' </summary>
    Protected Overridable Function DefMeniLevo() As String()
        Return Nothing
    End Function

    ''' <summary>
    ''' Returning False turns off the Enter-to-Tab navigation and the status clearing in
    ''' Preview_KeyPress. Barcode swallowing still applies.
    ''' </summary>
    Protected Overridable Function MozePreviewNavig() As Boolean
        Return True
    End Function

    Protected Overridable Function DelegirajKeyUp() As Boolean
        Return False
    End Function
    Protected Overridable Sub ObrabKeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    End Sub

    Protected Overridable Function BojaPozadina() As Color
        Return Color.FromArgb(214, 214, 231)
    End Function

    Private Function BojaAktivnaLabela() As Color
        Return Color.FromArgb(189, 189, 214)
    End Function

    Private Function BojaAktivnoPole() As Color
        Return Color.FromArgb(255, 255, 192)
    End Function

    ''' <summary>
    ''' A read-only field gets the system control colour and an editable one gets WhiteSmoke. The
    ''' date, list and combo handlers pass Not Enabled here, so for them a disabled control counts
    ''' as read-only.
    ''' </summary>
    Private Function BojaValidiranoPole(ByVal DaliReadOnly As Boolean) As Color
        If DaliReadOnly Then
            Return SystemColors.Control
        Else
            Return Color.WhiteSmoke
        End If
    End Function

    ''' <summary>
    ''' NumTextBox and DatumTextBox always get the numeric font. BridanoSifra and Kluc get it only when
    ''' SamoNum is set. Everything else gets the general font.
    ''' </summary>
    Private Function OdrediFont(ByVal Kontrola As Control) As Font
        Dim FontBridano As BridanoSifra
        If TypeOf Kontrola Is NumTextBox Then
            Return FontNum
        ElseIf TypeOf Kontrola Is DatumTextBox Then
            Return FontNum
        ElseIf TypeOf Kontrola Is BridanoSifra Then
            FontBridano = CType(Kontrola, BridanoSifra)
            If FontBridano.SamoNum Then
                Return FontNum
            Else
                Return FontOpst
            End If
        ElseIf TypeOf Kontrola Is Kluc Then
            Dim FontKluc As Kluc = CType(Kontrola, Kluc)
            If FontKluc.SamoNum Then
                Return FontNum
            Else
                Return FontOpst
            End If
        Else
            Return FontOpst
        End If
    End Function

    Protected Overridable Sub NeposrednoPredPocetok()
    End Sub

    Public Overridable Function SakaPrekin() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Changes row spacing for the whole form, so call it before adding any fields. Gusta also
    ''' moves the first group and the closing gap, Sredna changes only the row pitch and first-field
    ''' offset, and Mala changes only the row pitch. Any other value leaves the defaults as they
    ''' are.
    ''' </summary>
    Protected Sub SetirajParamForma(Optional ByVal MojaTipMaska As LorriBex.TipoviMaski = LorriBex.TipoviMaski.Gusta)
        If MojaTipMaska = LorriBex.TipoviMaski.Gusta Then
            KonfPrvGoreY = 22
            KonfOffSlednoPoleY = 26
            KonfOffPrvoPoleY = 10
            KonfOffPosleY = 30
        ElseIf MojaTipMaska = LorriBex.TipoviMaski.Sredna Then
            KonfOffSlednoPoleY = 33
            KonfOffPrvoPoleY = 10
        ElseIf MojaTipMaska = LorriBex.TipoviMaski.Mala Then
            KonfOffSlednoPoleY = 40
        End If
    End Sub

    ''' <summary>
    ''' The window title comes from bAktMoznost through MeniAktSite.MeniMapIme, not from Kod.
    ''' NaslovGrid is updated to match.
    ''' </summary>
    Protected Sub OpstiPodatociForma(ByVal Kod As String)
        Me.Text = MeniAktSite.MeniMapIme(bAktMoznost)
        NaslovGrid = Me.Text
        PostaviFont()
    End Sub

    Protected Sub OpstiPodatociForma(ByVal Visina As Integer)
        Me.Height = Visina
        PostaviFont()
    End Sub

    Protected Sub OpstiPodatociForma(ByVal Sirina As Integer, ByVal Visina As Integer)
        Me.Height = Visina
        Me.Width = Sirina
        PostaviFont()
    End Sub

    ''' <summary>
    ''' Sets the form's own font. The field fonts still come from the LorriBex font names and the
    ''' configured point sizes in PostaviFont.
    ''' </summary>
    Protected Sub OpstiPodatociForma(ByVal ImeFont As String, ByVal TockiFont As Integer)
        Me.Font = New Font(ImeFont, TockiFont)
        PostaviFont()
    End Sub

    Protected Sub OpstiPodatociForma(ByVal Kod As String, ByVal Visina As Integer, ByVal ImeFont As String, ByVal TockiFont As Integer)
        Me.Text = MeniAktSite.MeniMapIme(bAktMoznost)
        NaslovGrid = Me.Text
        Me.Font = New Font(ImeFont, TockiFont)
        Me.Height = Visina
        PostaviFont()
    End Sub

    Protected Sub OpstiPodatociForma(ByVal Kod As String, ByVal Visina As Integer, ByVal ImeFont As String, ByVal TockiFont As Integer, _
                                     ByVal Sirina As Integer)
        Me.Text = MeniAktSite.MeniMapIme(bAktMoznost)
        NaslovGrid = Me.Text
        Me.Font = New Font(ImeFont, TockiFont)
        Me.Height = Visina
        Me.Width = Sirina
        PostaviFont()
    End Sub

    ''' <summary>
    ''' Takes effect only on the next PostaviFont, so call it before an OpstiPodatociForma overload.
    ''' </summary>
    Protected Sub SetFontSizeTxtLbl(ByVal TockiTxt As Integer, ByVal TockiLbl As Integer)
        KonfDefTockiFont = TockiTxt
        KonfDefTockiLabela = TockiLbl
    End Sub

    ''' <summary>
    ''' New font objects are created on each call. Controls laid out earlier keep the fonts they
    ''' were given before.
    ''' </summary>
    Private Sub PostaviFont()
        FontOpst = New Font(LorriBex.fontTek, KonfDefTockiFont)
        FontNum = New Font(LorriBex.fontTekNum, KonfDefTockiFont)
        FontLabela = New Font(LorriBex.fontTekNum, KonfDefTockiLabela)
    End Sub

    ''' <summary>
    ''' Adds a number of rows, scaled by the current row pitch, to the base height. With the
    ''' defaults, 2.5 rows gives 550 + 75 = 625. Convert.ToInt32 rounds halves to even.
    ''' </summary>
    Protected Function ZgolemenaVisina(ByVal Redovi As Single) As Integer
        Return KonfDefVisinaForma + Convert.ToInt32(Redovi * KonfOffSlednoPoleY)
    End Function

    Protected Overridable Sub SrediNaEnter()
    End Sub
#End Region

    ''' <summary>
    ''' Lets a derived screen read the layout cursor, for example to place its own controls relative
    ''' to the last field.
    ''' </summary>
    Protected Sub KadeSumTek(ByRef X As Integer, ByRef Y As Integer)
        X = TekX
        Y = TekY
    End Sub
    ''' <summary>
    ''' Later Me methods and group openers that use TekContainer target this control. DaliPrv is set
    ''' again, so the next group starts at the top of the new container.
    ''' </summary>
    Public Sub NovContainer(ByVal NovContainer As Control)
        TekContainer = NovContainer
        'Isto kako defaultnoto dejstvo
        DaliPrv = True
    End Sub
    Protected Sub DefContainer()
        TekContainer = Me
        DaliPrv = True
    End Sub

    ''' <summary>
    ''' Places the tab control at the top of the current container with the form's width. Its anchor
    ''' keeps the width in step with the form, and this overload omits the Top anchor.
    ''' </summary>
    Public Sub NovTabCel(ByVal TabCel As TabControl, ByVal Visina As Integer)
        TekContainer.Controls.Add(TabCel)
        TabCel.Location = New Point(0, KonfOffTabControlY)
        TabCel.Size = New Size(Me.Width, Visina)
        TabCel.Anchor = AnchorStyles.Left Or AnchorStyles.Right
    End Sub
    Public Sub NovTabCelAnchorGore(ByVal TabCel As TabControl, ByVal Visina As Integer)
        TekContainer.Controls.Add(TabCel)
        TabCel.Location = New Point(0, KonfOffTabControlY)
        TabCel.Size = New Size(Me.Width, Visina)
        TabCel.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
    End Sub
    ''' <summary>
    ''' A text starting with PrefixNeKod is used literally after the prefix is stripped. Any other
    ''' text is passed to resTek.GetStrRob. The same rule applies in every method that takes
    ''' KodIliTekst.
    ''' </summary>
    Public Sub NovTabEden(ByVal KodIliTekst As String, ByVal TabNov As OpstTabPage, ByVal TabCel As TabControl)
        Dim Ime As String
        If KodIliTekst.StartsWith(PrefixNeKod) Then
            Ime = OcistiOdPrefix(KodIliTekst, PrefixNeKod)
        Else
            Ime = resTek.GetStrRob(KodIliTekst)
        End If

        TabNov.Text = Ime
        TabCel.TabPages.Add(TabNov)
    End Sub

    ''' <summary>
    ''' Adds a scrollable, bordered panel 10 pixels narrower than the current container. It does not
    ''' become TekContainer; call NovContainer with it to lay fields inside.
    ''' </summary>
    Public Sub NovPanel(ByVal pnlDodaj As Panel, ByVal Visina As Integer, ByVal OffSet As Integer)
        TekContainer.Controls.Add(pnlDodaj)
        pnlDodaj.Location = New Point(0, OffSet)
        pnlDodaj.Size = New Size(TekContainer.Width - 10, Visina)
        pnlDodaj.AutoScroll = True
        pnlDodaj.BorderStyle = BorderStyle.Fixed3D
    End Sub

#Region "Dodavanje labeli i kopcinja"
    ''' <summary>
    ''' Places free text on the current row without advancing it. Column KojPoRed sits at TekX +
    ''' KonfOffX + OffX + KojPoRed * (width + 20), where the width is SirChar * 11.5. Tekst is used
    ''' as given, with no prefix or lookup handling.
    ''' </summary>
    Public Sub DodLabelaMeDesno(ByVal KojPoRed As Integer, ByVal SirChar As Integer, ByVal lbl As Label, ByVal Tekst As String, ByVal OffX As Integer)
        Dim SirinaPole As Integer = Convert.ToInt32(SirChar * KonfProsecnaSirinaChar)
        If PrvoPole Then
            TekX = KonfOffPrvoMePoleX
            TekY = TekY + KonfOffPrvoMePoleY
            PrvoPole = False
        End If
        TekIndex = TekIndex + 1
        lbl.Location = New Point(TekX + KonfOffX + OffX + KojPoRed * (SirinaPole + KonfRastojIstRed), TekY)
        lbl.AutoSize = True
        lbl.Text = Tekst
        lbl.Font = FontLabela
        TekContainer.Controls.Add(lbl)
    End Sub

    ''' <summary>
    ''' Starts a new Me-mode row holding only a label. The row steps down by the pitch plus any
    ''' carried TekYOff, or by KonfOffPrvoMePoleY for the first control of a section.
    ''' </summary>
    Public Sub DodLabelaMe(ByVal KodIliTekst As String, ByVal lbl As Label)
        Dim Ime As String
        If KodIliTekst.StartsWith(PrefixNeKod) Then
            Ime = OcistiOdPrefix(KodIliTekst, PrefixNeKod)
        Else
            Ime = resTek.GetStrRob(KodIliTekst)
        End If
        If PrvoPole Then
            TekX = KonfOffPrvoMePoleX
            TekY = TekY + KonfOffPrvoMePoleY
            PrvoPole = False
        Else
            TekY = TekY + (KonfOffSlednoPoleY + TekYOff)
        End If
        TekYOff = 0
        lbl.Location = New Point(TekX, TekY)
        lbl.AutoSize = True
        lbl.Text = " " & Ime
        lbl.Font = FontLabela
        TekContainer.Controls.Add(lbl)
    End Sub

    ''' <summary>
    ''' Moves the Me-mode cursor down by a fraction or multiple of the row pitch. For example, 0.5
    ''' with the default pitch of 30 moves down 15.
    ''' </summary>
    Public Sub NadoluTekMe(Optional ByVal Faktor As Single = 1)
        Dim Pomest As Integer = Convert.ToInt32(Faktor * KonfOffSlednoPoleY)
        If PrvoPole Then
            TekX = KonfOffPrvoMePoleX
            TekY = TekY + KonfOffPrvoMePoleY
            PrvoPole = False
        End If
        TekY = TekY + Pomest
    End Sub

    ''' <summary>
    ''' Shifts the row start right for all later Me fields in this section. SirChar 10 moves it by
    ''' 115 pixels.
    ''' </summary>
    Protected Sub DesnoTekMe(ByVal SirChar As Integer)
        If PrvoPole Then
            TekX = KonfOffPrvoMePoleX
            TekY = TekY + KonfOffPrvoMePoleY
            PrvoPole = False
        End If
        TekX = TekX + Convert.ToInt32(SirChar * KonfProsecnaSirinaChar)
    End Sub

    ''' <summary>
    ''' Group-mode counterpart of NadoluTekMe. If nothing has been placed yet, it first jumps to the
    ''' fixed first-field position inside the group.
    ''' </summary>
    Protected Sub NadoluTek(ByVal Faktor As Single)
        If PrvoPole Then
            TekX = KonfOffPrvoPoleX
            TekY = KonfOffPrvoPoleY
            PrvoPole = False
        End If
        TekY = TekY + Convert.ToInt32(Faktor * KonfOffSlednoPoleY)
    End Sub

    Protected Sub DesnoTek(ByVal SirChar As Integer)
        If PrvoPole Then
            TekX = KonfOffPrvoPoleX
            TekY = KonfOffPrvoPoleY
            PrvoPole = False
        End If
        TekX = TekX + Convert.ToInt32(SirChar * KonfProsecnaSirinaChar)
    End Sub

    ''' <summary>
    ''' Group-mode label-only row, added to TekGroup.
    ''' </summary>
    Protected Sub DodLabela(ByVal KodIliTekst As String, ByVal lbl As Label)
        Dim Ime As String
        If KodIliTekst.StartsWith(PrefixNeKod) Then
            Ime = OcistiOdPrefix(KodIliTekst, PrefixNeKod)
        Else
            Ime = resTek.GetStrRob(KodIliTekst)
        End If
        If PrvoPole Then
            TekX = KonfOffPrvoPoleX
            TekY = KonfOffPrvoPoleY
            PrvoPole = False
        Else
            TekY = TekY + (KonfOffSlednoPoleY + TekYOff)
        End If
        TekYOff = 0
        lbl.Location = New Point(TekX, TekY)
        lbl.AutoSize = True
        lbl.Text = " " & Ime
        lbl.Font = FontLabela
        TekGroup.Controls.Add(lbl)
    End Sub

    ''' <summary>
    ''' Group-mode counterpart of DodLabelaMeDesno, without the extra OffX term. It stays on the
    ''' current row and adds to TekGroup.
    ''' </summary>
    Public Sub DodLabelaDesno(ByVal KojPoRed As Integer, ByVal SirChar As Integer, ByVal lbl As Label, ByVal Tekst As String, ByVal OffX As Integer)
        Dim SirinaPole As Integer = Convert.ToInt32(SirChar * KonfProsecnaSirinaChar)
        If PrvoPole Then
            TekX = KonfOffPrvoPoleX
            TekY = TekY + KonfOffPrvoPoleY
            PrvoPole = False
        End If
        TekIndex = TekIndex + 1
        lbl.Location = New Point(TekX + KonfOffX + KojPoRed * (SirinaPole + KonfRastojIstRed), TekY)
        lbl.AutoSize = True
        lbl.Text = Tekst
        lbl.Font = FontLabela
        TekGroup.Controls.Add(lbl)
    End Sub

    ''' <summary>
    ''' Starts a new group-mode row with a button whose width comes from SirChar at 11.5 pixels per
    ''' character. The text always goes through resTek.GetStrRob, with no prefix handling.
    ''' </summary>
    Protected Sub DodButton(ByVal Kod As String, ByVal SirChar As Integer, ByVal btn As Button)
        Dim SirinaPole As Integer = Convert.ToInt32(SirChar * KonfProsecnaSirinaChar)
        If PrvoPole Then
            TekX = KonfOffPrvoPoleX
            TekY = KonfOffPrvoPoleY
            PrvoPole = False
        Else
            TekY = TekY + (KonfOffSlednoPoleY + TekYOff)
        End If
        TekYOff = 0
        btn.Location = New Point(TekX, TekY)
        btn.Text = " " & resTek.GetStrRob(Kod)
        btn.Width = SirinaPole
        TekIndex = TekIndex + 1
        btn.TabIndex = TekIndex
        TekGroup.Controls.Add(btn)
    End Sub

    ''' <summary>
    ''' Puts an auto-sized button on the current row at TekX + KonfPlusXDesno, the same X as the
    ''' right-hand labels of DodPoleDesno.
    ''' </summary>
    Protected Sub DodButtonDesno(ByVal Kod As String, ByVal SirChar As Integer, ByVal btn As Button)
        Dim SirinaPole As Integer = Convert.ToInt32(SirChar * KonfProsecnaSirinaChar)
        If PrvoPole Then
            TekX = KonfOffPrvoPoleX
            TekY = TekY + KonfOffPrvoPoleY
            PrvoPole = False
        End If
        TekIndex = TekIndex + 1
        btn.Location = New Point(TekX + KonfPlusXDesno, TekY)
        btn.AutoSize = True
        btn.Text = " " & resTek.GetStrRob(Kod)
        btn.TabIndex = TekIndex
        TekGroup.Controls.Add(btn)
    End Sub

    ''' <summary>
    ''' Me-mode counterpart of DodButton, added to TekContainer.
    ''' </summary>
    Protected Sub DodButtonMe(ByVal Kod As String, ByVal SirChar As Integer, ByVal btn As Button)
        Dim SirinaPole As Integer = Convert.ToInt32(SirChar * KonfProsecnaSirinaChar)
        If PrvoPole Then
            TekX = KonfOffPrvoMePoleX
            TekY = TekY + KonfOffPrvoMePoleY
            PrvoPole = False
        Else
            TekY = TekY + (KonfOffSlednoPoleY + TekYOff)
        End If
        TekYOff = 0
        btn.Location = New Point(TekX, TekY)
        btn.Text = " " & resTek.GetStrRob(Kod)
        btn.Width = SirinaPole
        TekIndex = TekIndex + 1
        btn.TabIndex = TekIndex
        TekContainer.Controls.Add(btn)
    End Sub
#End Region

#Region "Dodavanje polinja"
    ''' <summary>
    ''' After placing the field, adds a trailing label just past the text box. With TekX 26 and
    ''' SirChar 10, it lands at 26 + 164 + 115 + 7 = 312.
    ''' </summary>
    Public Sub DodPoleMe(ByVal Kod As String, ByVal SirChar As Integer, ByVal lbl As Label, ByVal txt As Control, ByVal lblDodpole As Label, ByVal KodDodpole As String)
        Dim SirinaPole As Integer = Convert.ToInt32(SirChar * KonfProsecnaSirinaChar)
        DodPoleMe(Kod, SirChar, lbl, txt)
        lblDodpole.Location = New Point(TekX + KonfOffX + SirinaPole + KonfPredDodpole, TekY)
        lblDodpole.AutoSize = True
        lblDodpole.Text = " " & resTek.GetStrRob(KodDodpole)
        TekContainer.Controls.Add(lblDodpole)
    End Sub

    Public Sub DodPoleMe(ByVal Kod As String, ByVal SirChar As Integer, ByVal lbl As Label, ByVal txt As Control)
        DodPoleMe(Kod, SirChar, lbl, txt, KonfSirinaLabelaTocki, KonfOffX)
    End Sub

    ''' <summary>
    ''' Main Me-mode field placement. It steps to a new row, sizes the label to SirinaLabelaTocki
    ''' wide (and 9 taller for names over 23 characters), and puts the input at TekX + OffX with a
    ''' width of SirChar * 11.5. It registers the pair for highlighting and adds the label and then
    ''' the input to TekContainer.
    ''' </summary>
    Public Sub DodPoleMe(ByVal KodIliTekst As String, ByVal SirChar As Integer, ByVal lbl As Label, ByVal txt As Control, ByVal SirinaLabelaTocki As Integer, ByVal OffX As Integer)
        Dim SirinaPole As Integer = Convert.ToInt32(SirChar * KonfProsecnaSirinaChar)
        Dim DodatnaVis As Integer = 0
        Dim Ime As String
        If KodIliTekst.StartsWith(PrefixNeKod) Then
            Ime = OcistiOdPrefix(KodIliTekst, PrefixNeKod)
        Else
            Ime = resTek.GetStrRob(KodIliTekst)
        End If
        If Ime.Length > KonfCharsLabela Then
            DodatnaVis = KonfDodatnaVisina
        End If
        If PrvoPole Then
            TekX = KonfOffPrvoMePoleX
            TekY = TekY + KonfOffPrvoMePoleY
            PrvoPole = False
        Else
            TekY = TekY + (KonfOffSlednoPoleY + TekYOff)
        End If
        TekIndex = TekIndex + 1
        TekYOff = 0
        lbl.Location = New Point(TekX, TekY)
        lbl.Size = New Size(SirinaLabelaTocki, KonfVisinaTocki + DodatnaVis)
        lbl.Text = " " & Ime
        lbl.Font = FontLabela
        txt.Location = New Point(TekX + OffX, TekY)
        txt.Size = New Size(SirinaPole, KonfVisinaTocki)
        txt.Font = OdrediFont(txt)
        txt.TabIndex = TekIndex
        ' TekYOff is set here and then cleared two lines below, so in this method a tall label
        ' does not push the next row further down.
        If DodatnaVis > TekYOff Then
            TekYOff = DodatnaVis
        End If
        DodajParTxtLbl(txt, lbl)
        TekYOff = 0
        TekContainer.Controls.AddRange(New Control() {lbl, txt})
    End Sub

    ''' <summary>
    ''' Adds only an input on the current row, OffCharOdPrvoPole characters to the right of TekX.
    ''' The label is registered for highlighting but is not added to any container.
    ''' </summary>
    Public Sub DodPoleDesnoBezLbl(ByVal SirChar As Integer, ByVal txt As Control, ByVal lbl As Label, ByVal OffCharOdPrvoPole As Integer)
        Dim SirinaPole As Integer = Convert.ToInt32(SirChar * KonfProsecnaSirinaChar)
        Dim OffPole As Integer = Convert.ToInt32(OffCharOdPrvoPole * KonfProsecnaSirinaChar)
        Dim DodatnaVis As Integer = 0
        If PrvoPole Then
            TekX = KonfOffPrvoMePoleX
            PrvoPole = False
        End If
        TekIndex = TekIndex + 1
        TekYOff = 0
        txt.Location = New Point(TekX + OffPole, TekY)
        txt.Size = New Size(SirinaPole, KonfVisinaTocki)
        txt.Font = OdrediFont(txt)
        txt.TabIndex = TekIndex
        If DodatnaVis > TekYOff Then
            TekYOff = DodatnaVis
        End If
        DodajParTxtLbl(txt, lbl)
        TekYOff = 0
        TekGroup.Controls.Add(txt)
    End Sub

    Public Sub DodPoleMeDesnoTxt(ByVal KojPoRed As Integer, ByVal SirChar As Integer, ByVal lbl As Label, ByVal txt As Control)
        DodPoleMeDesnoTxt(KojPoRed, SirChar, lbl, txt, 0)
    End Sub

    ''' <summary>
    ''' Adds an extra input on the current Me row in column KojPoRed. Column 0 starts where
    ''' DodPoleMe's input starts; column 1 with SirChar 10 and TekX 26 starts at 26 + 164 + 135 =
    ''' 325. Pass the row's existing label so it lights up for this input too.
    ''' </summary>
    Public Sub DodPoleMeDesnoTxt(ByVal KojPoRed As Integer, ByVal SirChar As Integer, ByVal lbl As Label, ByVal txt As Control, ByVal OffX As Integer)
        Dim SirinaPole As Integer = Convert.ToInt32(SirChar * KonfProsecnaSirinaChar)
        If PrvoPole Then
            TekX = KonfOffPrvoMePoleX
            TekY = TekY + KonfOffPrvoMePoleY
            PrvoPole = False
        End If
        TekIndex = TekIndex + 1
        txt.Location = New Point(TekX + KonfOffX + OffX + KojPoRed * (SirinaPole + KonfRastojIstRed), TekY)
        txt.Size = New Size(SirinaPole, KonfVisinaTocki)
        txt.Font = OdrediFont(txt)
        txt.TabIndex = TekIndex
        DodajParTxtLbl(txt, lbl)
        TekContainer.Controls.Add(txt)
    End Sub

    ''' <summary>
    ''' Adds a second label and input pair on the current Me row. With TekX 26, the label goes to
    ''' 346 and the input to 476. For the first control of a section, TekY is set to
    ''' KonfOffPrvoMePoleY rather than increased by it.
    ''' </summary>
    Public Sub DodPoleMeDesno(ByVal Kod As String, ByVal SirChar As Integer, ByVal lbl As Label, ByVal txt As Control)
        Dim SirinaPole As Integer = Convert.ToInt32(SirChar * KonfProsecnaSirinaChar)
        If PrvoPole Then
            TekX = KonfOffPrvoMePoleX
            TekY = KonfOffPrvoMePoleY
            PrvoPole = False
        End If
        TekIndex = TekIndex + 1
        lbl.Location = New Point(TekX + KonfPlusXDesno, TekY)
        lbl.Size = New Size(KonfSirinaDesnaLabelaTocki, KonfVisinaTocki)
        lbl.Text = " " & resTek.GetStrRob(Kod)
        lbl.Font = FontLabela
        txt.Location = New Point(TekX + KonfPlusXDesno + KonfOffXDesno, TekY)
        txt.Size = New Size(SirinaPole, KonfVisinaTocki)
        txt.Font = OdrediFont(txt)
        txt.TabIndex = TekIndex
        DodajParTxtLbl(txt, lbl)
        TekContainer.Controls.AddRange(New Control() {lbl, txt})
    End Sub

    ''' <summary>
    ''' Compact right-hand pair in 1-based column KojPoRed. Column 1 puts the label at TekX + 220
    ''' and the input at TekX + 350, and each further column adds 200.
    ''' </summary>
    Public Sub DodPoleMeDesnoSkr(ByVal Kod As String, ByVal SirChar As Integer, ByVal lbl As Label, ByVal txt As Control, ByVal KojPoRed As Integer)
        Dim SirinaPole As Integer = Convert.ToInt32(SirChar * KonfProsecnaSirinaChar)
        Dim OffRed As Integer = (KojPoRed - 1) * KonfSirinaDesnoSkr
        If PrvoPole Then
            TekX = KonfOffPrvoMePoleX
            TekY = KonfOffPrvoMePoleY
            PrvoPole = False
        End If
        TekIndex = TekIndex + 1
        lbl.Location = New Point(TekX + KonfPlusXDesnoSkr + OffRed, TekY)
        lbl.Size = New Size(KonfSirinaDesnaLabelaTockiSkr, KonfVisinaTocki)
        lbl.Text = " " & resTek.GetStrRob(Kod)
        lbl.Font = FontLabela
        txt.Location = New Point(TekX + KonfPlusXDesnoSkr + KonfOffXDesno + OffRed, TekY)
        txt.Size = New Size(SirinaPole, KonfVisinaTocki)
        txt.Font = OdrediFont(txt)
        txt.TabIndex = TekIndex
        DodajParTxtLbl(txt, lbl)
        TekContainer.Controls.AddRange(New Control() {lbl, txt})
    End Sub

    ''' <summary>
    ''' Group-mode counterpart of DodPoleMeDesnoTxt without the OffX term, added to TekGroup.
    ''' </summary>
    Public Sub DodPoleDesnoTxt(ByVal KojPoRed As Integer, ByVal SirChar As Integer, ByVal lbl As Label, ByVal txt As Control)
        Dim SirinaPole As Integer = Convert.ToInt32(SirChar * KonfProsecnaSirinaChar)
        If PrvoPole Then
            TekX = KonfOffPrvoPoleX
            TekY = TekY + KonfOffPrvoPoleY
            PrvoPole = False
        End If
        TekIndex = TekIndex + 1
        txt.Location = New Point(TekX + KonfOffX + KojPoRed * (SirinaPole + KonfRastojIstRed), TekY)
        txt.Size = New Size(SirinaPole, KonfVisinaTocki)
        txt.Font = OdrediFont(txt)
        txt.TabIndex = TekIndex
        DodajParTxtLbl(txt, lbl)
        TekGroup.Controls.Add(txt)
    End Sub

    ''' <summary>
    ''' Places the input 20 pixels to the right of another control on the current row. It does not
    ''' touch PrvoPole or TekX, so it is meant to follow a field already placed on this row.
    ''' </summary>
    Public Sub DodPoleDesnoTxtOdPreth(ByVal SirChar As Integer, ByVal lbl As Label, ByVal txt As Control, ByVal txtVoOdnosNa As Control)
        Dim SirinaPole As Integer = Convert.ToInt32(SirChar * KonfProsecnaSirinaChar)
        TekIndex = TekIndex + 1
        txt.Location = New Point(txtVoOdnosNa.Location.X + txtVoOdnosNa.Size.Width + KonfOffSlednoPoleXOdPreth, TekY)
        txt.Size = New Size(SirinaPole, KonfVisinaTocki)
        txt.Font = OdrediFont(txt)
        txt.TabIndex = TekIndex
        DodajParTxtLbl(txt, lbl)
        TekGroup.Controls.Add(txt)
    End Sub

    ''' <summary>
    ''' Places an input in column KojPoRed with a caption one row pitch above it and a second label
    ''' one pitch below it, both matching the input's size. Only the upper label's text is set here.
    ''' </summary>
    Public Sub DodPoleMeDesnoTxt2Lbl(ByVal KojPoRed As Integer, ByVal SirChar As Integer, ByVal lbl As Label, ByVal txt As Control, ByVal lblGore As Label, ByVal GoreKod As String, ByVal lblDolu As Label)
        Dim SirinaPole As Integer = Convert.ToInt32(SirChar * KonfProsecnaSirinaChar)
        If PrvoPole Then
            TekX = KonfOffPrvoMePoleX
            TekY = TekY + KonfOffPrvoMePoleY
            PrvoPole = False
        End If
        TekIndex = TekIndex + 1
        Dim PozX As Integer = TekX + KonfOffX + KojPoRed * (SirinaPole + KonfRastojIstRed)
        txt.Location = New Point(PozX, TekY)
        txt.Size = New Size(SirinaPole, KonfVisinaTocki)
        txt.Font = OdrediFont(txt)
        txt.TabIndex = TekIndex
        lblGore.Location = New Point(PozX, TekY - KonfOffSlednoPoleY)
        lblGore.Text = " " & resTek.GetStrRob(GoreKod)
        lblGore.Size = txt.Size
        lblDolu.Location = New Point(PozX, TekY + KonfOffSlednoPoleY)
        lblDolu.Size = txt.Size
        DodajParTxtLbl(txt, lbl)
        TekContainer.Controls.AddRange(New Control() {txt, lblGore, lblDolu})
    End Sub

    Public Sub DodPoleDesnoTxt2Lbl(ByVal KojPoRed As Integer, ByVal SirChar As Integer, ByVal lbl As Label, ByVal txt As Control, ByVal lblGore As Label, ByVal GoreKod As String, ByVal lblDolu As Label)
        Dim SirinaPole As Integer = Convert.ToInt32(SirChar * KonfProsecnaSirinaChar)
        If PrvoPole Then
            TekX = KonfOffPrvoPoleX
            TekY = KonfOffPrvoPoleY
            PrvoPole = False
        End If
        TekIndex = TekIndex + 1
        Dim PozX As Integer = TekX + KonfOffX + KojPoRed * (SirinaPole + KonfRastojIstRed)
        txt.Location = New Point(PozX, TekY)
        txt.Size = New Size(SirinaPole, KonfVisinaTocki)
        txt.Font = OdrediFont(txt)
        txt.TabIndex = TekIndex
        lblGore.Location = New Point(PozX, TekY - KonfOffSlednoPoleY)
        lblGore.Text = " " & resTek.GetStrRob(GoreKod)
        lblGore.Size = txt.Size
        lblDolu.Location = New Point(PozX, TekY + KonfOffSlednoPoleY)
        lblDolu.Size = txt.Size
        DodajParTxtLbl(txt, lbl)
        TekGroup.Controls.AddRange(New Control() {txt, lblGore, lblDolu})
    End Sub

    ''' <summary>
    ''' Group-mode trailing label at TekX + KonfOffX + field width + 7, added with AutoSize off. An
    ''' empty KodDodpole is still passed to resTek.GetStrRob.
    ''' </summary>
    Public Sub DodPole(ByVal Kod As String, ByVal SirChar As Integer, ByVal lbl As Label, ByVal txt As Control, ByVal lblDodpole As Label, Optional ByVal KodDodpole As String = "")
        Dim SirinaPole As Integer = Convert.ToInt32(SirChar * KonfProsecnaSirinaChar)
        DodPole(Kod, SirChar, lbl, txt)
        lblDodpole.Location = New Point(TekX + KonfOffX + SirinaPole + KonfPredDodpole, TekY)
        lblDodpole.AutoSize = False
        lblDodpole.Text = " " & resTek.GetStrRob(KodDodpole)
        TekGroup.Controls.Add(lblDodpole)
    End Sub

    ''' <summary>
    ''' Main group-mode field placement. The first field of a group lands at KonfOffPrvoPoleY plus
    ''' bTurniPrvoPoleY; with defaults and a titled group that is 22 + 10 = 32. The next field lands
    ''' at 32 + 30 = 62. Only later fields advance TekIndex.
    ''' </summary>
    Public Sub DodPole(ByVal KodIliTekst As String, ByVal SirChar As Integer, ByVal lbl As Label, ByVal txt As Control)
        Dim SirinaPole As Integer = Convert.ToInt32(SirChar * KonfProsecnaSirinaChar)
        Dim DodatnaVis As Integer = 0
        Dim Ime As String
        If KodIliTekst.StartsWith(PrefixNeKod) Then
            Ime = OcistiOdPrefix(KodIliTekst, PrefixNeKod)
        Else
            Ime = resTek.GetStrRob(KodIliTekst)
        End If
        If Ime.Length > KonfCharsLabela Then
            DodatnaVis = KonfDodatnaVisina
        End If
        If PrvoPole Then
            TekX = KonfOffPrvoPoleX
            TekY = KonfOffPrvoPoleY + bTurniPrvoPoleY
            PrvoPole = False
        Else
            TekIndex = TekIndex + 1
            TekY = TekY + (KonfOffSlednoPoleY + TekYOff)
        End If
        TekYOff = 0
        lbl.Location = New Point(TekX, TekY)
        lbl.Size = New Size(KonfSirinaLabelaTocki, KonfVisinaTocki + DodatnaVis)
        lbl.Text = " " & Ime
        lbl.Font = FontLabela
        txt.Location = New Point(TekX + KonfOffX, TekY)
        txt.Size = New Size(SirinaPole, KonfVisinaTocki)
        txt.Font = OdrediFont(txt)
        txt.TabIndex = TekIndex
        ' Unlike DodPoleMe, the extra height of a long label is kept in TekYOff, so the next row
        ' lands 9 pixels lower.
        If DodatnaVis > TekYOff Then
            TekYOff = DodatnaVis
        End If
        DodajParTxtLbl(txt, lbl)
        TekGroup.Controls.AddRange(New Control() {lbl, txt})
    End Sub

    Public Sub DodPoleDesno(ByVal Kod As String, ByVal SirChar As Integer, ByVal lbl As Label, ByVal txt As Control, ByVal lblDodpole As Label, ByVal KodDodpole As String)
        Dim SirinaPole As Integer = Convert.ToInt32(SirChar * KonfProsecnaSirinaChar)
        DodPoleDesno(Kod, SirChar, lbl, txt)
        lblDodpole.Location = New Point(TekX + KonfPlusXDesno + KonfOffXDesno + SirinaPole + KonfPredDodpole, TekY)
        lblDodpole.AutoSize = True
        lblDodpole.Text = " " & resTek.GetStrRob(KodDodpole)
        TekGroup.Controls.Add(lblDodpole)
    End Sub

    ''' <summary>
    ''' Second label and input pair on the current group row, at TekX + 320 and TekX + 450. It does
    ''' not advance TekY.
    ''' </summary>
    Public Sub DodPoleDesno(ByVal KodIliTekst As String, ByVal SirChar As Integer, ByVal lbl As Label, ByVal txt As Control)
        Dim SirinaPole As Integer = Convert.ToInt32(SirChar * KonfProsecnaSirinaChar)
        Dim Ime As String
        If KodIliTekst.StartsWith(PrefixNeKod) Then
            Ime = OcistiOdPrefix(KodIliTekst, PrefixNeKod)
        Else
            Ime = resTek.GetStrRob(KodIliTekst)
        End If
        If PrvoPole Then
            TekX = KonfOffPrvoPoleX
            TekY = KonfOffPrvoPoleY
            PrvoPole = False
        Else
            TekIndex = TekIndex + 1
        End If
        lbl.Location = New Point(TekX + KonfPlusXDesno, TekY)
        lbl.Size = New Size(KonfSirinaDesnaLabelaTocki, KonfVisinaTocki)
        lbl.Text = " " & Ime
        lbl.Font = FontLabela
        txt.Location = New Point(TekX + KonfPlusXDesno + KonfOffXDesno, TekY)
        txt.Size = New Size(SirinaPole, KonfVisinaTocki)
        txt.Font = OdrediFont(txt)
        txt.TabIndex = TekIndex
        DodajParTxtLbl(txt, lbl)
        TekGroup.Controls.AddRange(New Control() {lbl, txt})
    End Sub

    ''' <summary>
    ''' Places the pair with DodPoleDesno and then puts an auto-sized description label after the
    ''' right-hand input. Its text is left to the caller, and OdrediFont gives a Label the general
    ''' font.
    ''' </summary>
    Public Sub DodPoleDesnoOpis(ByVal KodIliTekst As String, ByVal SirChar As Integer, ByVal lbl As Label, ByVal txt As Control, ByVal lblOpis As Label, ByVal lblOpisSirChar As Integer)
        Dim SirinaOpis As Integer
        Dim SirinaPole As Integer = Convert.ToInt32(SirChar * KonfProsecnaSirinaChar)
        SirinaOpis = Convert.ToInt32(lblOpisSirChar * KonfProsecnaSirinaChar)
        DodPoleDesno(KodIliTekst, SirChar, lbl, txt)
        TekIndex = TekIndex + 1
        lblOpis.Location = New Point(TekX + KonfPlusXDesno + KonfOffXDesno + SirinaPole + KonfOffXOpis, TekY)
        lblOpis.AutoSize = True
        lblOpis.Font = OdrediFont(lblOpis)
        TekGroup.Controls.Add(lblOpis)
    End Sub

    Public Sub DodPoleDesnoOpisMe(ByVal KodIliTekst As String, ByVal SirChar As Integer, ByVal lbl As Label, ByVal txt As Control, ByVal lblOpis As Label, ByVal lblOpisSirChar As Integer)
        Dim SirinaOpis As Integer
        Dim SirinaPole As Integer = Convert.ToInt32(SirChar * KonfProsecnaSirinaChar)
        SirinaOpis = Convert.ToInt32(lblOpisSirChar * KonfProsecnaSirinaChar)
        DodPoleMeDesno(KodIliTekst, SirChar, lbl, txt)
        TekIndex = TekIndex + 1
        lblOpis.Location = New Point(TekX + KonfPlusXDesno + KonfOffXDesno + SirinaPole + KonfOffXOpis, TekY)
        lblOpis.AutoSize = True
        lblOpis.Font = OdrediFont(lblOpis)
        TekContainer.Controls.Add(lblOpis)
    End Sub

    ''' <summary>
    ''' Description label after a Me field at TekX + KonfOffX + field width + 10. The explicit size
    ''' is set first, but AutoSize on the next lines decides the final size.
    ''' </summary>
    Public Sub DodPoleOpisMe(ByVal Kod As String, ByVal SirChar As Integer, ByVal lbl As Label, ByVal txt As Control, ByVal lblOpis As Label, Optional ByVal lblOpisSirChar As Integer = 10)
        Dim SirinaOpis As Integer
        Dim SirinaPole As Integer = Convert.ToInt32(SirChar * KonfProsecnaSirinaChar)
        SirinaOpis = Convert.ToInt32(lblOpisSirChar * KonfProsecnaSirinaChar)
        DodPoleMe(Kod, SirChar, lbl, txt)
        TekIndex = TekIndex + 1
        lblOpis.Location = New Point(TekX + KonfOffX + SirinaPole + KonfOffXOpis, TekY)
        lblOpis.Size = New Size(SirinaOpis, KonfVisinaTocki)
        lblOpis.Font = OdrediFont(lblOpis)
        lblOpis.AutoSize = True
        DodajParTxtLbl(txt, lbl)
        TekContainer.Controls.Add(lblOpis)
    End Sub

    Public Sub DodPoleOpis(ByVal Kod As String, ByVal SirChar As Integer, ByVal lbl As Label, ByVal txt As Control, ByVal lblOpis As Label, ByVal lblOpisSirChar As Integer)
        Dim SirinaOpis As Integer
        Dim SirinaPole As Integer = Convert.ToInt32(SirChar * KonfProsecnaSirinaChar)
        SirinaOpis = Convert.ToInt32(lblOpisSirChar * KonfProsecnaSirinaChar)
        DodPole(Kod, SirChar, lbl, txt)
        TekIndex = TekIndex + 1
        lblOpis.Location = New Point(TekX + KonfOffX + SirinaPole + KonfOffXOpis, TekY)
        lblOpis.Size = New Size(SirinaOpis, KonfVisinaTocki)
        lblOpis.Font = OdrediFont(lblOpis)
        lblOpis.AutoSize = True
        TekGroup.Controls.Add(lblOpis)
    End Sub
#End Region

#Region "Grupi"
    ''' <summary>
    ''' Opens a section without a group box. Fields then use the Me methods in container
    ''' coordinates, starting at PocY, which is 0 for the first section of a container.
    ''' </summary>
    Public Sub NovBezGroup()
        If DaliPrv Then
            PocY = 0
            DaliPrv = False
        End If
        TekY = PocY
        PrvoPole = True
    End Sub

    ''' <summary>
    ''' Opens a radio group. The first group in a container goes to the fixed radio top position and
    ''' later ones go 5 pixels below PocY. The group becomes TekGroup and is added to MojContainer.
    ''' </summary>
    Public Sub NovGroupRadio(ByVal VoGroup As Control, ByVal MojContainer As Control, ByVal Kod As String)
        If DaliPrv Then
            TekX = KonfPrvGoreXRadio
            TekY = KonfPrvGoreYRadio
            DaliPrv = False
        Else
            TekX = KonfPrvGoreXRadio
            TekY = PocY + KonfOffSlednaGrupaY
        End If
        TekGroup = VoGroup
        VoGroup.Location = New Point(TekX, TekY)
        MojTabIndex = MojTabIndex + 1
        TekIndex = TekIndex + 1
        VoGroup.TabIndex = TekIndex
        VoGroup.Anchor = AnchorStyles.Top Or AnchorStyles.Left
        VoGroup.Text = resTek.GetStrRob(Kod)
        PrvoPole = True
        PocY = TekY
        TekYOff = 0
        MojContainer.Controls.Add(TekGroup)
    End Sub

    ''' <summary>
    ''' Sets the group height to the last item's Y plus 25 plus any carried extra, then advances
    ''' PocY by that height so the next group starts below this one.
    ''' </summary>
    Public Sub ZavrsiGroupRadio(ByVal Sirina As Integer)
        TekY = TekY + (KonfOffPosleYRadio + TekYOff)
        TekGroup.Size = New Size(Sirina, TekY)
        PocY = PocY + TekY
        TekYOff = 0
    End Sub

    ''' <summary>
    ''' Stacks radio buttons down the group: the first at (10, 22) and each next one 20 lower. The
    ''' text follows the PrefixNeKod rule.
    ''' </summary>
    Protected Sub DodPoleRadio(ByVal Kod As String, ByVal btn As OpstRadioButton)
        Dim Ime As String
        If Kod.StartsWith(PrefixNeKod) Then
            Ime = OcistiOdPrefix(Kod, PrefixNeKod)
        Else
            Ime = resTek.GetStrRob(Kod)
        End If
        If PrvoPole Then
            TekX = KonfOffPrvoPoleXRadio
            TekY = KonfOffPrvoPoleYRadio
            PrvoPole = False
        Else
            TekY = TekY + KonfOffSlednoPoleYRadio
        End If
        TekIndex = TekIndex + 1
        btn.Location = New Point(TekX, TekY)
        btn.Size = New Size(KonfSirinaTockiRadio, KonfVisinaTockiRadio)
        btn.Text = Ime
        btn.TabIndex = TekIndex
        TekGroup.Controls.Add(btn)
    End Sub

    ''' <summary>
    ''' Lays radio buttons across instead: each one after the first is 165 to the right on the same
    ''' Y.
    ''' </summary>
    Protected Sub DodPoleRadioDesno(ByVal Kod As String, ByVal btn As OpstRadioButton)
        Dim Ime As String
        If Kod.StartsWith(PrefixNeKod) Then
            Ime = OcistiOdPrefix(Kod, PrefixNeKod)
        Else
            Ime = resTek.GetStrRob(Kod)
        End If
        If PrvoPole Then
            TekX = KonfOffPrvoPoleXRadio
            TekY = KonfOffPrvoPoleYRadio
            PrvoPole = False
        Else
            TekX = TekX + KonfOffSlednoPoleXRadio
        End If
        TekIndex = TekIndex + 1
        btn.Location = New Point(TekX, TekY)
        btn.Size = New Size(KonfSirinaTockiRadio, KonfVisinaTockiRadio)
        btn.Text = Ime
        btn.TabIndex = TekIndex
        TekGroup.Controls.Add(btn)
    End Sub

    ''' <summary>
    ''' Check-box counterpart of NovGroupRadio, with the same positions and spacing.
    ''' </summary>
    Public Sub NovGroupCheckBox(ByVal VoGroup As Control, ByVal MojContainer As Control, ByVal Kod As String)
        If DaliPrv Then
            TekX = KonfPrvGoreXRadio
            TekY = KonfPrvGoreYRadio
            DaliPrv = False
        Else
            TekX = KonfPrvGoreXRadio
            TekY = PocY + KonfOffSlednaGrupaY
        End If
        TekGroup = VoGroup
        VoGroup.Location = New Point(TekX, TekY)
        MojTabIndex = MojTabIndex + 1
        TekIndex = TekIndex + 1
        VoGroup.TabIndex = TekIndex
        VoGroup.Anchor = AnchorStyles.Top Or AnchorStyles.Left
        VoGroup.Text = resTek.GetStrRob(Kod)
        PrvoPole = True
        PocY = TekY
        TekYOff = 0
        MojContainer.Controls.Add(TekGroup)
    End Sub

    Public Sub ZavrsiGroupCheckBox(ByVal Sirina As Integer)
        TekY = TekY + (KonfOffPosleYRadio + TekYOff)
        TekGroup.Size = New Size(Sirina, TekY)
        PocY = PocY + TekY
        TekYOff = 0
    End Sub

    ''' <summary>
    ''' Stacks check boxes down the group like DodPoleRadio.
    ''' </summary>
    Protected Sub DodPoleCheckBox(ByVal Kod As String, ByVal btn As OpstCheckBox)
        Dim Ime As String
        If Kod.StartsWith(PrefixNeKod) Then
            Ime = OcistiOdPrefix(Kod, PrefixNeKod)
        Else
            Ime = resTek.GetStrRob(Kod)
        End If
        If PrvoPole Then
            TekX = KonfOffPrvoPoleXRadio
            TekY = KonfOffPrvoPoleYRadio
            PrvoPole = False
        Else
            TekY = TekY + KonfOffSlednoPoleYRadio
        End If
        TekIndex = TekIndex + 1
        btn.Location = New Point(TekX, TekY)
        btn.Size = New Size(KonfSirinaTockiRadio, KonfVisinaTockiRadio)
        btn.Text = Ime
        btn.TabIndex = TekIndex
        TekGroup.Controls.Add(btn)
    End Sub

    Public Sub NovGroup(ByVal VoGroup As Control)
        CistNovGroup(VoGroup, TekContainer)
    End Sub

    Public Sub NovGroup(ByVal VoGroup As Control, ByVal MojContainer As Control)
        CistNovGroup(VoGroup, MojContainer)
    End Sub

    ''' <summary>
    ''' A non-empty title takes vertical room in the group box, so the first field is pushed 10
    ''' lower through bTurniPrvoPoleY. The title is set after CistNovGroup has reset that offset to
    ''' 0.
    ''' </summary>
    Public Sub NovGroup(ByVal VoGroup As Control, ByVal MojContainer As Control, ByVal Kod As String)
        CistNovGroup(VoGroup, MojContainer)
        VoGroup.Text = resTek.GetStrRob(Kod)
        If VoGroup.Text <> "" Then
            bTurniPrvoPoleY = bTurniPrvoPoleY + KonfOffSlednoPoleYPriGroupSoNaslov
        End If
    End Sub

    Public Sub NovGroup(ByVal VoGroup As Control, ByVal Kod As String)
        CistNovGroup(VoGroup, TekContainer)
        VoGroup.Text = resTek.GetStrRob(Kod)
        If VoGroup.Text <> "" Then
            bTurniPrvoPoleY = bTurniPrvoPoleY + KonfOffSlednoPoleYPriGroupSoNaslov
        End If
    End Sub

    ''' <summary>
    ''' Shared body of the NovGroup overloads. It positions the group box in the container, makes it
    ''' TekGroup and resets the per-section state. Unlike the radio and check openers, it gives the
    ''' group the current TekIndex without incrementing it.
    ''' </summary>
    Private Sub CistNovGroup(ByVal VoGroup As Control, ByVal MojContainer As Control)
        If DaliPrv Then
            TekX = KonfPrvGoreX
            TekY = KonfPrvGoreY
            DaliPrv = False
        Else
            TekX = KonfPrvGoreX
            TekY = PocY + KonfOffSlednaGrupaY
        End If
        TekGroup = VoGroup
        VoGroup.Location = New Point(TekX, TekY)
        MojTabIndex = MojTabIndex + 1
        VoGroup.TabIndex = TekIndex
        VoGroup.Anchor = AnchorStyles.Top Or AnchorStyles.Left
        PrvoPole = True
        PocY = TekY
        TekYOff = 0
        bTurniPrvoPoleY = 0
        MojContainer.Controls.Add(TekGroup)
    End Sub

    ''' <summary>
    ''' Closes a group. With the defaults, a titled group with two fields ends at 62 + 25 = 87, so
    ''' its height is 87 and PocY moves from 22 to 109. The next group then starts at 114.
    ''' </summary>
    Public Sub ZavrsiGroup(ByVal Sirina As Integer)
        TekY = TekY + (KonfOffPosleY + TekYOff)
        TekGroup.Size = New Size(Sirina, TekY)
        PocY = PocY + TekY
        TekYOff = 0
        bTurniPrvoPoleY = 0
    End Sub

    ''' <summary>
    ''' Closes a section opened by NovBezGroup. TekY is already in container coordinates, so PocY is
    ''' set to it rather than increased by it.
    ''' </summary>
    Public Sub ZavrsiNovBezGroup()
        TekY = TekY + (KonfOffPosleY + TekYOff)
        PocY = TekY
        TekYOff = 0
    End Sub
#End Region

    Private Sub DodajParTxtLbl(ByVal txt As Control, ByVal lbl As Label)
        MapTxtVoLbl(txt) = lbl
    End Sub

    Private Function KojLblOdTxt(ByVal txt As Control) As Label
        Return CType(MapTxtVoLbl(txt), Label)
    End Function

    ''' <summary>
    ''' Ctrl+B turns on barcode mode unless the focused control is a BridanoSifra, Kluc or
    ''' OpstChkListBox, which keep Ctrl+B for themselves. While the mode is on, only Return is
    ''' consumed here, and it ends the mode. The scanned characters are swallowed in
    ''' Preview_KeyPress. Alt+N is tested only while barcode mode is off.
    ''' </summary>
    Private Sub Preview_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.B AndAlso e.Control Then
            If Not (TypeOf Me.ActiveControl Is BridanoSifra OrElse TypeOf Me.ActiveControl Is Kluc OrElse _
                    TypeOf Me.ActiveControl Is OpstChkListBox) Then
                PocnaBarKod = True
                e.Handled = True
                Beep()
            End If
        ElseIf PocnaBarKod Then
            If e.KeyCode = Keys.Return Then
                PocnaBarKod = False
                e.Handled = True
            End If
        ElseIf e.KeyCode = Keys.N AndAlso e.Alt Then
            e.Handled = True
            Izbor.Opcii("prazen", "ime-na-vb-klasa", Me.GetType().Name, 15)
        End If
    End Sub

    ''' <summary>
    ''' While barcode mode is on, every character is swallowed and a carriage return ends the mode.
    ''' Otherwise Enter on a recognised input control is replaced by a Tab, which moves focus to the
    ''' next control, and any other key clears the text of the first panel of modPrv.oForm.staPrv.
    ''' </summary>
    Private Sub Preview_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If PocnaBarKod Then
            If e.KeyChar = ControlChars.Cr Then
                PocnaBarKod = False
            End If
            e.Handled = True
            Exit Sub
        End If
        If Not MozePreviewNavig() Then
            Exit Sub
        End If
        If e.KeyChar = ControlChars.Cr Then
            Dim DaliPole As Boolean = False
            Dim ImeTip As String = Me.ActiveControl.GetType().Name
            ' Controls are matched by exact runtime type name, so a subclass with another name
            ' gets no Enter-to-Tab handling.
            Select Case ImeTip
                Case "TextBox", "NumTextBox", "BridanoSifra", "StrTextBox", "Kluc", "OpstTextBox", "OpstTextBoxMulti", _
                     "DatumTextBox", "OpstRadioButton", "OpstCheckBox", "OpstChkListBox", "OpstComboBox", _
                     "OpstSifComboBox", "OpstSifListBox", "BarTextBox", "txtGodinaMesec"
                    DaliPole = True
            End Select
            If DaliPole Then
                Dim VoBarKod As Boolean = False
                ' A BridanoSifra or Kluc that is in its own barcode mode keeps the Enter, and focus
                ' does not move.
                If ImeTip = "BridanoSifra" Then
                    If CType(Me.ActiveControl, BridanoSifra).PocnaBarKod Then
                        VoBarKod = True
                    End If
                ElseIf ImeTip = "Kluc" AndAlso CType(Me.ActiveControl, Kluc).PocnaBarKod Then
                    VoBarKod = True
                End If
                If Not VoBarKod Then
                    ' For a DatumTextBox a period keystroke is sent before the Tab.
                    If ImeTip = "DatumTextBox" Then
                        SendKeys.Send(".")
                    End If
                    SendKeys.Send(vbTab)
                    e.Handled = True
                End If
            End If
        Else
            modPrv.oForm.staPrv.Panels(0).Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Walks the control tree once layout is finished and attaches enter and validate handlers by
    ''' exact type name, recursing into groups, panels and tab controls. Each call attaches another
    ''' set, so calling it twice on the same controls runs each handler twice.
    ''' </summary>
    Public Sub DodeliHandleri(ByVal MojContainer As Control)
        For Each Kont As Control In MojContainer.Controls
            Select Case Kont.GetType().Name
                Case "GroupBox", "Panel", "OpstMaskTabPage", "OpstEdenTabPage", "TabControl"
                    DodeliHandleri(Kont)
                Case "DatumTextBox"
                    AddHandler Kont.Enter, AddressOf NasePoleDatum_Enter
                    AddHandler Kont.Validated, AddressOf NasePoleDatum_Validated
                Case "OpstListBox"
                    AddHandler Kont.Enter, AddressOf OpstListBox_Enter
                    AddHandler Kont.Validated, AddressOf OpstListBox_Validated
                Case "OpstComboBox", "OpstSifComboBox", "OpstSifListBox"
                    AddHandler Kont.Enter, AddressOf OpstComboBox_Enter
                    AddHandler Kont.Validated, AddressOf OpstComboBox_Validated
                Case "OpstCheckBox"
                    AddHandler Kont.Enter, AddressOf OpstCheckBox_Enter
                    AddHandler Kont.Validated, AddressOf OpstCheckBox_Validated
                Case "OpstRadioButton"
                    AddHandler Kont.Enter, AddressOf OpstRadioButton_Enter
                    AddHandler Kont.Validated, AddressOf OpstRadioButton_Validated
                Case "OpstChkListBox"
                    AddHandler Kont.Enter, AddressOf OpstChkListBox_Enter
                    AddHandler Kont.Validated, AddressOf OpstCheckListBox_Validated
                Case "TextBox", "NumTextBox", "BridanoSifra", "StrTextBox", "Kluc", "OpstTextBox", "OpstTextBoxMulti", _
                     "BarTextBox", "OpstTextMultBox", "txtGodinaMesec"
                    AddHandler Kont.Enter, AddressOf NasePole_Enter
                    AddHandler Kont.Validated, AddressOf NasePole_Validated
            End Select
        Next
    End Sub

#Region "Opsta postavka"

    ''' <summary>
    ''' Gives an editable, enabled text field the active colour and frames its registered label.
    ''' </summary>
    Private Sub NasePole_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim txt As TextBox
        Dim lbl As Label
        txt = CType(sender, TextBox)
        If Not txt.ReadOnly And txt.Enabled Then
            txt.BackColor = BojaAktivnoPole()
        End If
        lbl = KojLblOdTxt(txt)
        VidiLabela(lbl)
    End Sub

    Private Sub OpstCheckBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim chk As OpstCheckBox = CType(sender, OpstCheckBox)
        If chk.Enabled Then
            chk.BackColor = BojaAktivnoPole()
        End If
        Dim lbl As Label = KojLblOdTxt(chk)
        VidiLabela(lbl)
    End Sub

    Private Sub OpstRadioButton_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim rdb As OpstRadioButton = CType(sender, OpstRadioButton)
        If rdb.Enabled Then
            rdb.BackColor = BojaAktivnoPole()
        End If
        Dim lbl As Label = KojLblOdTxt(rdb)
        VidiLabela(lbl)
    End Sub

    Private Sub NasePoleDatum_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dat As DatumTextBox = CType(sender, DatumTextBox)
        If dat.Enabled Then
            dat.BackColor = BojaAktivnoPole()
        End If
        Dim lbl As Label = KojLblOdTxt(dat)
        VidiLabela(lbl)
    End Sub

    Private Sub OpstListBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lst As OpstListBox = CType(sender, OpstListBox)
        If lst.Enabled Then
            lst.BackColor = BojaAktivnoPole()
        End If
        Dim lbl As Label = KojLblOdTxt(lst)
        VidiLabela(lbl)
    End Sub

    Private Sub OpstComboBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim cmb As OpstComboBox = CType(sender, OpstComboBox)
        If cmb.Enabled Then
            cmb.BackColor = BojaAktivnoPole()
        End If
        Dim lbl As Label = KojLblOdTxt(cmb)
        VidiLabela(lbl)
    End Sub

    Private Sub OpstChkListBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim chkLst As OpstChkListBox = CType(sender, OpstChkListBox)
        If chkLst.Enabled Then
            chkLst.BackColor = BojaAktivnoPole()
        End If
        Dim lbl As Label = KojLblOdTxt(chkLst)
        VidiLabela(lbl)
    End Sub

    ''' <summary>
    ''' Restores the field colour according to ReadOnly and returns its label to a plain, borderless
    ''' background.
    ''' </summary>
    Private Sub NasePole_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim txt As TextBox
        Dim lbl As Label
        txt = CType(sender, TextBox)
        txt.BackColor = BojaValidiranoPole(txt.ReadOnly)
        lbl = KojLblOdTxt(txt)
        If Not lbl Is Nothing Then
            lbl.BorderStyle = BorderStyle.None
            lbl.BackColor = BojaPozadina()
        End If
    End Sub

    ''' <summary>
    ''' Resets only the label of the given text field, leaving the field's own colour unchanged.
    ''' </summary>
    Protected Sub VratiBojaPolePozadina(ByVal sender As Object)
        Dim txt As TextBox
        Dim lbl As Label
        txt = CType(sender, TextBox)
        lbl = KojLblOdTxt(txt)
        If Not lbl Is Nothing Then
            lbl.BorderStyle = BorderStyle.None
            lbl.BackColor = BojaPozadina()
        End If
    End Sub

    Private Sub OpstCheckBox_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim chk As OpstCheckBox = CType(sender, OpstCheckBox)
        chk.BackColor = BojaPozadina()
        Dim lbl As Label = KojLblOdTxt(chk)
        If Not lbl Is Nothing Then
            lbl.BorderStyle = BorderStyle.None
            lbl.BackColor = BojaPozadina()
        End If
    End Sub

    Private Sub OpstRadioButton_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim rdb As OpstRadioButton = CType(sender, OpstRadioButton)
        rdb.BackColor = BojaPozadina()
        Dim lbl As Label = KojLblOdTxt(rdb)
        If Not lbl Is Nothing Then
            lbl.BorderStyle = BorderStyle.None
            lbl.BackColor = BojaPozadina()
        End If
    End Sub

    Private Sub NasePoleDatum_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dat As DatumTextBox = CType(sender, DatumTextBox)
        dat.BackColor = BojaValidiranoPole(Not dat.Enabled)
        Dim lbl As Label = KojLblOdTxt(dat)
        If Not lbl Is Nothing Then
            lbl.BorderStyle = BorderStyle.None
            lbl.BackColor = BojaPozadina()
        End If
    End Sub

    Private Sub OpstListBox_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lst As OpstListBox = CType(sender, OpstListBox)
        lst.BackColor = BojaValidiranoPole(Not lst.Enabled)
        Dim lbl As Label = KojLblOdTxt(lst)
        If Not lbl Is Nothing Then
            lbl.BorderStyle = BorderStyle.None
            lbl.BackColor = BojaPozadina()
        End If
    End Sub

    Private Sub OpstComboBox_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim cmb As OpstComboBox = CType(sender, OpstComboBox)
        cmb.BackColor = BojaValidiranoPole(Not cmb.Enabled)
        Dim lbl As Label = KojLblOdTxt(cmb)
        If Not lbl Is Nothing Then
            lbl.BorderStyle = BorderStyle.None
            lbl.BackColor = BojaPozadina()
        End If
    End Sub

    Private Sub OpstCheckListBox_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim chkLst As OpstChkListBox = CType(sender, OpstChkListBox)
        chkLst.BackColor = BojaValidiranoPole(Not chkLst.Enabled)
        Dim lbl As Label = KojLblOdTxt(chkLst)
        If Not lbl Is Nothing Then
            lbl.BorderStyle = BorderStyle.None
            lbl.BackColor = BojaPozadina()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Labels whose text is blank after trimming are left plain, so a control without a visible
    ''' caption gets no frame.
    ''' </summary>
    Private Sub VidiLabela(ByVal MojLbl As Label)
        If Not MojLbl Is Nothing Then
            If MojLbl.Text.Trim <> "" Then
                MojLbl.BorderStyle = BorderStyle.FixedSingle
                MojLbl.BackColor = BojaAktivnaLabela()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs the matching field-enter handler for the control that already has focus when the form
    ''' is entered or activated, after refreshing the left menu with DefMeniLevo. SrediNaEnter then
    ''' lets a derived screen add its own step.
    ''' </summary>
    Private Sub EkranOpst_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter, Me.Activated
        MeniLevo.MeniLevoPrik(DefMeniLevo())
        If TypeOf Me.ActiveControl Is TextBox Then
            NasePole_Enter(Me.ActiveControl, Nothing)
        ElseIf TypeOf Me.ActiveControl Is DatumTextBox Then
            NasePoleDatum_Enter(Me.ActiveControl, Nothing)
        ElseIf TypeOf Me.ActiveControl Is OpstCheckBox Then
            OpstCheckBox_Enter(Me.ActiveControl, Nothing)
        ElseIf TypeOf Me.ActiveControl Is OpstListBox Then
            OpstListBox_Enter(Me.ActiveControl, Nothing)
        ElseIf TypeOf Me.ActiveControl Is OpstChkListBox Then
            OpstChkListBox_Enter(Me.ActiveControl, Nothing)
        ElseIf TypeOf Me.ActiveControl Is OpstComboBox Then
            OpstComboBox_Enter(Me.ActiveControl, Nothing)
        ElseIf TypeOf Me.ActiveControl Is OpstSifComboBox Then
            OpstComboBox_Enter(Me.ActiveControl, Nothing)
        ElseIf TypeOf Me.ActiveControl Is OpstSifListBox Then
            OpstComboBox_Enter(Me.ActiveControl, Nothing)
        End If
        SrediNaEnter()
    End Sub

    ''' <summary>
    ''' Cascades windows through a 10-step cycle. Step 1 is at (0, 0), step 2 at (20, 10), step 3 at
    ''' (40, 0), and step 10 at (180, 10); after step 10 the cycle returns to (0, 0).
    ''' </summary>
    Protected Sub NajdiLocation()
        If KojPoRed = 0 OrElse KojPoRed = KonfMaxSledniFormi Then
            KojPoRed = 1
        Else
            KojPoRed = KojPoRed + 1
        End If
        Dim KojPoX As Integer = (KojPoRed - 1) * KonfOffSlednaFormaX
        Dim KojPoY As Integer = ((KojPoRed - 1) Mod KonfMaxSledniFormiNadolu) * KonfOffSlednaFormaY
        Me.Location = New Point(KojPoX, KojPoY)
    End Sub


    ''' <summary>
    ''' Same cycle with 5-pixel steps, for example step 4 at (15, 5). It shares the counter with
    ''' NajdiLocation.
    ''' </summary>
    Protected Sub ForsirajMinLocation()
        If KojPoRed = 0 OrElse KojPoRed = KonfMaxSledniFormi Then
            KojPoRed = 1
        Else
            KojPoRed = KojPoRed + 1
        End If
        Dim KojPoX As Integer = (KojPoRed - 1) * KonfOffSlednaFormaXMin
        Dim KojPoY As Integer = ((KojPoRed - 1) Mod KonfMaxSledniFormiNadolu) * KonfOffSlednaFormaYMin
        Me.Location = New Point(KojPoX, KojPoY)
    End Sub

    Protected Sub ForsirajNajlevo()
        Me.Location = New Point(0, Me.Location.Y)
    End Sub

    Protected Sub ForsirajNajgore()
        Me.Location = New Point(Me.Location.X, 0)
    End Sub
    Protected Sub ForsirajNajlevoNajgore()
        Me.Location = New Point(0, 0)
    End Sub
    Private Sub EkranOpst_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Removes the prefix only when the text starts with it. For example, "#nekod#Total" becomes
    ''' "Total", and text without the prefix is returned unchanged. A Nothing Kod raises
    ''' NullReferenceException at StartsWith.
    ''' </summary>
    Public Shared Function OcistiOdPrefix(ByVal Kod As String, ByVal Prefix As String) As String
        If Kod.StartsWith(Prefix) Then
            Return Kod.Remove(0, Prefix.Length)
        End If
        Return Kod
    End Function
    Public Shared Sub DodeliText(ByVal Kontrola As Control, ByVal wKod As String)
        Kontrola.Text = " " & resTek.GetStrRob(wKod)
    End Sub

    ''' <summary>
    ''' Depth-first search, in the order of each Controls collection, for the first text-like or
    ''' combo control, matched by exact type name. It returns Nothing when a container holds none.
    ''' </summary>
    Protected Shared Function NajdiPrvaTextKontrola(ByVal MojContainer As Control) As Control
        Dim Kont As Control
        Dim Pon As Control
        For Each Kont In MojContainer.Controls
            If Kont.GetType().Name = "GroupBox" OrElse Kont.GetType().Name = "OpstMaskTabPage" OrElse _
               Kont.GetType().Name = "OpstEdenTabPage" OrElse Kont.GetType().Name = "TabControl" OrElse _
               Kont.GetType().Name = "Panel" Then
                Pon = NajdiPrvaTextKontrola(Kont)
                If Not Pon Is Nothing Then
                    Return Pon
                End If
            ElseIf Kont.GetType().Name = "TextBox" OrElse Kont.GetType().Name = "NumTextBox" OrElse _
                Kont.GetType().Name = "BridanoSifra" OrElse Kont.GetType().Name = "StrTextBox" OrElse _
                Kont.GetType().Name = "Kluc" OrElse Kont.GetType().Name = "OpstTextBox" OrElse _
                Kont.GetType().Name = "BarTextBox" OrElse Kont.GetType().Name = "OpstTextMultBox" Then
                Return Kont
            ElseIf Kont.GetType().Name = "OpstSifComboBox" OrElse _
                Kont.GetType().Name = "OpstBridanoComboBox" OrElse _
                Kont.GetType().Name = "OpstComboBox" Then
                Return Kont
            End If
        Next Kont
        Return Nothing
    End Function


End Class
