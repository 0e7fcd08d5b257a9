' A text box for entering a code from the lookup table named by KojSifr: it checks the code
' against the database, shows the matching name in a companion control and steps to the next or
' previous code on PageDown/PageUp. One of the constructors must run CistNov first, because it
' sets the table name, length and numeric/alpha flags that NarPodigni, OnTextChanged and
' JasSumVoRed all read. Keys choose the path: F12 opens the lookup form through PrikMaticTab, End
' opens a quick-search panel, and Ctrl+B or a leading '#' collects a barcode until Enter. Leaving
' the box runs JasSumVoRed, which ends with an exact lookup through NarPodigni.
Option Strict On
Imports System.Data.SqlClient
''' <summary>
''' Vnesuva lookup sifra
''' </summary>
Public Class BridanoSifra
    Inherits OpstTextBox
    'Event sto treba da aktivira dodavanje vo combo za izbor na grupa
    Public Event DajIme(ByVal ImeSif As String)
    ''' <summary>
    ''' Raised from NarPodigni only after a successful lookup in a mode other than "Tocen", so an
    ''' exact check during validation never raises it.
    ''' </summary>
    Public Event ImamPrivrVrednost()
    'Prealozi vo brx prebaruvanje
    Const KeybPrefixBarKod As String = "+"
    Private PopUpRabotnik As NasPanelPopUpRabotnik
    ''' <summary>
    ''' Set by each typed letter or digit, and cleared on focus entry, after a PgUp/PgDn step and by
    ''' PamtiImaloEnter; PgUp/PgDn re-decides the name-search mode only while it is True.
    ''' </summary>
    Private ImaPromenaPoPgUpDn As Boolean = False
    ''' <summary>
    ''' Shared by all three quick-search routines, so whichever of them runs first is the only one
    ''' that enters its one-time setup block.
    ''' </summary>
    Private bKreiranPanel As Boolean = False
    'Privatni polinja
    Private bVoForma As Form
    Private bMozePageUpDown As Boolean = True
    ''' <summary>
    ''' Tekovna sifra
    ''' </summary>
    Private sSifra As String
    ''' <summary>
    ''' Kontrola vo koja treba da se prikaze soodvetnoto ime
    ''' </summary>
    Private opstoImeSif As Control
    ''' <summary>
    ''' Max dolzina 
    ''' </summary>
    Private iDolz As Integer
    Private sKojSifr As String
    ''' <summary>
    ''' Dali baraj po ime
    ''' </summary>
    Private BarajPoIme As Boolean
    ''' <summary>
    ''' Objekct sto pokazuva labela so greska
    ''' </summary>
    Private tekGreska As ErrorProvider
    ''' <summary>
    ''' Dali moze da bide prazna sifrata
    ''' </summary>
    Private bMozePrazna As Boolean = False
    ''' <summary>
    ''' When True, PgUp/PgDn and validation skip the DaliPoIme name-search test, and OnTextChanged
    ''' always keeps MaxLength at iDolz.
    ''' </summary>
    Private AlfaSifra As Boolean
    ''' <summary>
    ''' When True and the search text holds digits only, NarPodigni sends it through SrediSifra like
    ''' a purely numeric code instead of uppercasing it.
    ''' </summary>
    Private bAkoCistNumDodajNuli As Boolean = False
    Private bSamoNum As Boolean
    ''' <summary>
    ''' Barcode capture mode, started by Ctrl+B or by '#' on empty text; it ends on Enter in
    ''' KeyPress or whenever OnValidating runs.
    ''' </summary>
    Private bPocnaBarKod As Boolean = False
    ''' <summary>
    ''' Taken from BarKod.ProvDaliMozeBar for this table; it gates both the captured-barcode lookup
    ''' and the '+' prefix conversion in JasSumVoRed.
    ''' </summary>
    Private pDozvBar As Boolean = False
    Private pAkumBar As String
    Private bKarakteristikiSifrovnici As Sifrovnici.KarakteristikiSifrovnici
    ''' <summary>
    ''' True only through the first constructor; it makes lookups follow bKarakteristikiSifrovnici
    ''' instead of the per-table name checks.
    ''' </summary>
    Private bPoKompaktnaVerzija As Boolean


    ''' <summary>
    ''' Reads the table characteristics before CistNov, because the compact branch of CistNov reads
    ''' them; the length also comes from them.
    ''' </summary>
    Public Sub New(ByVal KojSifr As String, ByVal opstoIme As Control, Optional ByVal errProv As ErrorProvider = Nothing, Optional ByVal MozePrazna As Boolean = False)
        bKarakteristikiSifrovnici = Sifrovnici.OdrKarakteristiki(KojSifr)
        CistNov(KojSifr, bKarakteristikiSifrovnici.Dolzina, opstoIme, errProv, True)
        bMozePrazna = MozePrazna

    End Sub

    ''' <summary>
    ''' Constructors other than the first leave bKarakteristikiSifrovnici unset, and every read of
    ''' it elsewhere is guarded by bPoKompaktnaVerzija.
    ''' </summary>
    Public Sub New(ByVal KojSifr As String, ByVal Dolz As Integer, ByVal opstoIme As Control, Optional ByVal errProv As ErrorProvider = Nothing)
        CistNov(KojSifr, Dolz, opstoIme, errProv, False)
    End Sub

    Public Sub New(ByVal KojSifr As String, ByVal Dolz As Integer, ByVal opstoIme As Control, ByVal errProv As ErrorProvider, ByVal MozePrazna As Boolean)
        CistNov(KojSifr, Dolz, opstoIme, errProv, False)
        bMozePrazna = MozePrazna
    End Sub
    ''' <summary>
    ''' AlfaSifra is assigned after CistNov, so the caller's value replaces the one CistNov sets for
    ''' Katart.
    ''' </summary>
    Public Sub New(ByVal KojSifr As String, ByVal Dolz As Integer, ByVal opstoIme As Control, ByVal DaliAlfaSifra As Boolean, ByVal errProv As ErrorProvider)
        CistNov(KojSifr, Dolz, opstoIme, errProv, False)
        AlfaSifra = DaliAlfaSifra
    End Sub

    Public Sub New(ByVal KojSifr As String, ByVal Dolz As Integer, ByVal opstoIme As Control, ByVal DaliAlfaSifra As Boolean, ByVal errProv As ErrorProvider, ByVal MozePrazna As Boolean)
        CistNov(KojSifr, Dolz, opstoIme, errProv, False)
        bMozePrazna = MozePrazna
        AlfaSifra = DaliAlfaSifra
    End Sub

    ''' <summary>
    ''' In compact mode the flags come from the characteristics and the method returns early, which
    ''' skips the table-name rules and the Katart length override. Otherwise bSamoNum is True for
    ''' any table outside the listed names; Katart and Podgrupi become non-numeric only when their
    ''' parameter is "D".
    ''' </summary>
    Public Sub CistNov(ByVal KojSifr As String, ByVal Dolz As Integer, ByVal OpstoIme As Control, ByVal errProv As ErrorProvider, ByVal KompaktnaVerzijaKonstruktor As Boolean)

        sKojSifr = KojSifr
        iDolz = Dolz
        opstoImeSif = OpstoIme
        tekGreska = errProv
        PostToolTip()
        pDozvBar = BarKod.ProvDaliMozeBar(KojSifr)
        bPoKompaktnaVerzija = KompaktnaVerzijaKonstruktor
        If KompaktnaVerzijaKonstruktor Then 'Ako e kompaktna verzija
            AlfaSifra = Not bKarakteristikiSifrovnici.ZapocnuvaSoNum
            bSamoNum = bKarakteristikiSifrovnici.CistoNumericki
            If bKarakteristikiSifrovnici.VodeckiNuli = Sifrovnici.KakviVodeckiNuli.VodeckiNuliAkoPocnuvaSoNum Then
                bAkoCistNumDodajNuli = True
            End If
            Exit Sub
        End If


        ' Example: Katart with AlfaKatart "D" and AlfaKatartPoc "C" ends with bSamoNum False,
        ' AlfaSifra True and bAkoCistNumDodajNuli True, so a search for "123" goes through
        ' SrediSifra while "ab1" is uppercased.
        If (sKojSifr = "Katart" AndAlso TekParam.AlfaKatart = "D") Then
            bSamoNum = False


            If TekParam.AlfaKatartPoc = "D" Then
                AlfaSifra = True
            ElseIf TekParam.AlfaKatartPoc = "C" Then
                AlfaSifra = True
                bAkoCistNumDodajNuli = True
            End If
        ElseIf (sKojSifr = "Podgrupi" AndAlso TekParam.AlfaPodgrupa = "D") Then
            bSamoNum = False

        ElseIf sKojSifr <> "Anal" AndAlso sKojSifr <> "GTipKup" AndAlso sKojSifr <> "GrpIzbor" AndAlso _
                sKojSifr <> "Programi" AndAlso sKojSifr <> "glsProekti" AndAlso sKojSifr <> "GrOrg" AndAlso _
                sKojSifr.ToUpper <> "SYSUSERS" AndAlso sKojSifr <> "Nivo" AndAlso sKojSifr <> "BankSmetki" AndAlso _
                sKojSifr <> "Oprema" Then
            bSamoNum = True
        Else
            bSamoNum = False
        End If

        ' Runs after the branch above, so for Katart the Dolz argument is always replaced by
        ' TekParam.ArtSir.
        If sKojSifr = "Katart" Then
            iDolz = TekParam.ArtSir
        End If
    End Sub

    Public ReadOnly Property SamoNum() As Boolean
        Get
            Return bSamoNum
        End Get
    End Property
    Private Sub PostToolTip()
        Dim oToolTip As New ToolTip()

        ' Set up the delays for the ToolTip.
        oToolTip.AutoPopDelay = 5000
        oToolTip.InitialDelay = 1000
        oToolTip.ReshowDelay = 500
        ' Force the ToolTip text to be displayed whether or not the form is active.
        oToolTip.ShowAlways = True

        oToolTip.SetToolTip(Me, "tooltiptugasif")
    End Sub

    Public ReadOnly Property PocnaBarKod() As Boolean
        Get
            Return bPocnaBarKod
        End Get
    End Property

    ''' <summary>
    ''' Makes one stored-procedure call that returns a code and its names, moving in the direction
    ''' given by KojaNasoka ("Sleden", "Prethoden", "Tocen" or "SledenEdnakov"). PoIme picks the
    ''' by-name procedure. On success it writes Text and the companion name and returns True. On
    ''' failure it sets the error, selects the text, clears the name and returns False.
    ''' </summary>
    Private Function NarPodigni(ByVal sBaraj As String, ByVal KojaNasoka As String, ByVal PoIme As Boolean, _
                                 ByRef NasaGreska As Greski) As Boolean
        Using cmdSl As New SqlCommand
        Dim sCmd As String
        sCmd = "N"  'komanda
        ' With no connection the function returns its default False before touching the error or
        ' the display.
        If Not ImaKon() Then Exit Function
        If Not tekGreska Is Nothing Then tekGreska.SetError(Me, "")


        If Not PoIme Then

            ' The search text is normalised the same way a stored code would be: numeric-style
            ' codes go through SrediSifra with the field length, and anything else is uppercased.
            If bSamoNum OrElse (bAkoCistNumDodajNuli AndAlso LorriBex.SamoNumVoStr(sBaraj)) Then
                sBaraj = LorriBex.SrediSifra(sBaraj, iDolz)

            Else
                sBaraj = UCase(sBaraj)
            End If
        Else
            sBaraj = UCase(sBaraj)
        End If

        ' Only exact lookups ("Tocen") skip raising ImamPrivrVrednost; stepping and name searches
        ' raise it on success.
        Dim bProveriValid As Boolean = True
        With cmdSl
            Dim sParBaraj As String 'Parametar Baraj
            Dim sParCommand As String
            Dim sPrebVal As String
            Dim sPrebImeVal2 As String
            If PoIme Then
                sParCommand = "pl_lkpSleden_Ime"
                sParBaraj = "@Ime"
            Else
                sParCommand = "Pl_lkpSleden"
                sParBaraj = "@Sifra"
                If KojaNasoka = "Tocen" Then bProveriValid = False
                ' @AlfaMoze is "N" when the text is treated as numeric and "D" when it is
                ' alphanumeric. Example for Katart with AlfaKatartPoc "C": "00123" sends "N" and
                ' "AB" sends "D". Non-compact tables outside these branches keep the initial "N".
                If sKojSifr = "Katart" AndAlso TekParam.AlfaKatart = "D" Then
                    If (TekParam.AlfaKatartPoc = "C") AndAlso LorriBex.SamoNumVoStr(sBaraj) Then
                        sCmd = "N"
                    Else
                        sCmd = "D"
                    End If

                ElseIf sKojSifr = "Podgrupi" AndAlso TekParam.AlfaPodgrupa = "D" Then
                    sCmd = "D"
                Else
                    ' For a compact table that is not purely numeric, "N" is sent only when codes
                    ' may start with a letter, are zero-padded when they start with a digit, and
                    ' the text is all digits.
                    If bPoKompaktnaVerzija AndAlso (Not bKarakteristikiSifrovnici.CistoNumericki) Then
                        If (Not bKarakteristikiSifrovnici.ZapocnuvaSoNum) AndAlso _
                        (bKarakteristikiSifrovnici.VodeckiNuli = Sifrovnici.KakviVodeckiNuli.VodeckiNuliAkoPocnuvaSoNum) AndAlso LorriBex.SamoNumVoStr(sBaraj) Then
                            sCmd = "N"
                        Else
                            sCmd = "D"
                        End If

                    End If

                End If
            End If

            .CommandType = CommandType.StoredProcedure
            .CommandText = sParCommand
            .Connection = cn
            .Parameters.Clear()
            .Parameters.Add(New SqlParameter(sParBaraj, sBaraj))
            .Parameters.Add(New SqlParameter("@Tabela", sKojSifr))
            .Parameters.Add(New SqlParameter("@Nacin", KojaNasoka))
            ' A name search sends the current Text as the code to continue after, and a code
            ' search sends the alpha flag instead.
            If PoIme Then
                .Parameters.Add(New SqlParameter("@OpcPrethSifra", Text))
            Else
                .Parameters.Add(New SqlParameter("@AlfaMoze", sCmd))
            End If
            ' Output sizes are iDolz characters for the code and 70 for each name; Char output is
            ' space-padded, so each value is trimmed below.
            .Parameters.Add(New SqlParameter("@SlednaSifra", SqlDbType.Char, iDolz))
            .Parameters("@SlednaSifra").Direction = ParameterDirection.Output
            .Parameters("@SlednaSifra").Value = ""
            .Parameters.Add(New SqlParameter("@SlednoIme", SqlDbType.Char, 70))
            .Parameters("@SlednoIme").Direction = ParameterDirection.Output
            .Parameters("@SlednoIme").Value = ""
            .Parameters.Add(New SqlParameter("@SlednoIme2", SqlDbType.Char, 70))
            .Parameters("@SlednoIme2").Direction = ParameterDirection.Output
            .Parameters("@SlednoIme2").Value = ""
            ' The procedure's return value is read as @Greska, and only zero counts as found.
            .Parameters.Add(New SqlParameter("@Greska", SqlDbType.Int))
            .Parameters("@Greska").Direction = ParameterDirection.ReturnValue
            .ExecuteNonQuery()
            If Convert.ToInt64(.Parameters("@Greska").Value) = 0 Then
                oForm.staPrv.Panels(0).Text = ""
                Text = Convert.ToString(.Parameters("@SlednaSifra").Value).Trim
                opstoImeSif.Text = Convert.ToString(.Parameters("@SlednoIme").Value).Trim
                ' The second name is appended in parentheses, e.g. name "Bolt" and second name
                ' "M8" show as "Bolt  (M8)"; the same applies to compact tables whose
                ' characteristics have SlednoIme2 set.
                If sKojSifr = "Katart" Then 'Samo za artikli zemi vo predvid i imeto AtrProd
                    sPrebVal = Konv.ObjVoStr(.Parameters("@SlednoIme2").Value).Trim
                    If sPrebVal <> "" Then
                        opstoImeSif.Text &= "  (" & sPrebVal & ")"
                    End If
                ElseIf bPoKompaktnaVerzija AndAlso bKarakteristikiSifrovnici.SlednoIme2 Then
                    sPrebImeVal2 = Konv.ObjVoStr(.Parameters("@SlednoIme2").Value).Trim
                    If sPrebImeVal2 <> "" Then
                        opstoImeSif.Text &= "  (" & sPrebImeVal2 & ")"
                    End If
                End If
                NarPodigni = True
                'Prikazi ja prosesiraj ja novata sifra od slednata/prethoden
                If bProveriValid Then JaviImamPrivrVrednost()
            Else
                NarPodigni = False
                ' The failed text stays in the box selected, so the user can retype over it.
                If Not tekGreska Is Nothing Then tekGreska.SetError(Me, "nepostoi")

                Me.SelectAll()
                opstoImeSif.Text = ""
            End If
        End With
        End Using

    End Function
    Private Sub JaviImamPrivrVrednost()
        RaiseEvent ImamPrivrVrednost()
    End Sub
    ''' <summary>
    ''' Za navigacija nagore i nadole
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BridanoSifra_KeyDown(ByVal sender As System.Object, _
                ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim sTekSifra As String
        Dim NegljivPromenaPrazna As Boolean
        Dim PodatokSifraTeskoPromen As Boolean
        Dim NasaGreska As Greski
        Try
            ' Plain B and any key not listed reset BarajPoIme, so name mode lasts only across
            ' consecutive PgUp/PgDn presses.
            Select Case e.KeyCode
                Case Keys.F12
                    ListajSifrovnik()
                Case Keys.End
                    ProbajBrzPrebar()
                Case Keys.B
                    If e.Control Then
                        pAkumBar = ""
                        bPocnaBarKod = True
                        e.Handled = True
                    Else
                        BarajPoIme = False
                    End If


                Case Keys.Next, Keys.Prior
                    If Not bMozePageUpDown Then
                        BarajPoIme = False
                        Exit Sub
                    End If
                    ' Nothing after this line runs when MozePageUpDown is False, because of the
                    ' exit above.
                    ImaPromena = True
                    If Not AlfaSifra Then
                        NegljivPromenaPrazna = BarajPoIme
                        PodatokSifraTeskoPromen = LorriBex.DaliPoIme(Text)
                        ' When nothing was typed since the last step, the name/code mode from the
                        ' previous press is kept.
                        If Not ImaPromenaPoPgUpDn Then

                        ElseIf PodatokSifraTeskoPromen Then
                            BarajPoIme = True
                        Else
                            BarajPoIme = False
                        End If
                        ' Empty text always steps by name.
                        If Text = "" Then BarajPoIme = True
                        ImaPromenaPoPgUpDn = False
                        'Ako imalo razlika od prazno na neprazno ne vo Onchange
                        If BarajPoIme And NegljivPromenaPrazna Then
                            sTekSifra = opstoImeSif.Text.Trim
                        Else
                            sTekSifra = Text.Trim
                        End If
                    Else
                        sTekSifra = Text.Trim
                    End If

                    ' Ctrl+PgDn and Ctrl+PgUp fall through without a lookup; a read-only box only
                    ' beeps.
                    If e.KeyCode = Keys.Next AndAlso Not e.Control Then
                        NasaGreska = Nothing

                        If Me.ReadOnly Then
                            Beep()

                        ElseIf NarPodigni(sTekSifra, "Sleden", BarajPoIme, NasaGreska) Then
                            Me.SelectAll()

                        Else
                            ' A failed step restores the value saved in Tag when the box got
                            ' focus.
                            Text = Convert.ToString(Tag)
                            Me.SelectAll()
                        End If
                    ElseIf e.KeyCode = Keys.Prior AndAlso Not e.Control Then
                        NasaGreska = Nothing
                        If Me.ReadOnly Then
                            Beep()

                        ElseIf NarPodigni(sTekSifra, "Prethoden", BarajPoIme, NasaGreska) Then

                            Me.SelectAll()

                        Else
                            Text = Convert.ToString(Tag)
                            Me.SelectAll()
                        End If

                    End If
                Case Else
                    BarajPoIme = False
            End Select
        Catch ex As Exception
            ' Any exception is shown in a message box and not rethrown, so the key handling simply
            ' ends.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub BridanoSifra_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Dim c As Char = e.KeyChar
        Dim sBaraj As String
        'Za brzo premesuvanje so # 50020 so Enter
        If CStr(c) = "#" Then
            sBaraj = Text.Trim
            If sBaraj = "" OrElse sBaraj = "#" Then
                pAkumBar = ""
                bPocnaBarKod = True
                e.Handled = True
                Exit Sub
            End If
        End If

        If Char.IsLetterOrDigit(c) Then
            ImaPromena = True
            ImaPromenaPoPgUpDn = True
        End If
        ' During capture, letters and digits go to pAkumBar instead of the box, and Enter ends
        ' capture.
        If bPocnaBarKod Then
            If Char.IsLetterOrDigit(c) Then
                pAkumBar &= CStr(c)
                e.Handled = True
            ElseIf c = ChrW(13) Then  'Enter 
                bPocnaBarKod = False
                e.Handled = True
                If pDozvBar Then
                    ' Text is replaced by the lookup result even when that result is empty; the
                    ' Enter is sent again only for a found code, and it arrives with capture
                    ' already off, so normal handling sees it.
                    Text = BarKod.NajdiSifraOdBar(pAkumBar)
                    ImaPromena = True
                    If Text <> "" Then
                        SendKeys.Send(ChrW(13))
                    End If
                End If

            End If
        End If

    End Sub
    ''' <summary>
    ''' Tag keeps the value held at focus entry as the restore point for failed PgUp/PgDn steps and
    ''' for ListajSifrovnik.
    ''' </summary>
    Private Sub BridanoSifra_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter
        Tag = Text
        ImaPromena = False
        ImaPromenaPoPgUpDn = False
    End Sub
    Protected Overrides Sub OnTextChanged(ByVal e As System.EventArgs)
        ' MaxLength is set before the base raises TextChanged. A name-search text in a non-alpha
        ' box gets 0, which a TextBox treats as no limit.
        MaxLength = iDolz
        If Not AlfaSifra Then
            If LorriBex.DaliPoIme(Text) Then
                MaxLength = 0 'Neograniceno
            End If
        End If
        MyBase.OnTextChanged(e)
    End Sub


    ''' <summary>
    ''' JasSumVoRed always runs so the text and name are refreshed, but it cancels leaving the box
    ''' only when the box is editable and enabled.
    ''' </summary>
    Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
        Dim bKancelliraj As Boolean = Not JasSumVoRed()

        If Not Me.ReadOnly AndAlso Me.Enabled Then
            e.Cancel = bKancelliraj
        End If
        bPocnaBarKod = False
    End Sub

    Public Overrides Function VoRed() As Boolean


        Return JasSumVoRed()
    End Function
    ''' <summary>
    ''' Adapts JasSumVoRed to the RutinaJasSumVoRed delegate by also returning the resulting Text,
    ''' which PrikMaticTab uses to decide whether to restore Tag.
    ''' </summary>
    Private Function DelegJasSumVoRed(ByRef wText As String) As Boolean
        Dim RezBool As Boolean = JasSumVoRed()
        wText = Text
        Return RezBool
    End Function
    ''' <summary>
    ''' Returns True when the box may be left. It trims the text, clears the error, converts a '+'
    ''' barcode, handles empty text, handles name search and finally makes an exact lookup.
    ''' </summary>
    Private Function JasSumVoRed() As Boolean
        Dim NasaGreska As Greski = Nothing
        BarajPoIme = False

        Text = Trim(Text)
        If Not tekGreska Is Nothing Then tekGreska.SetError(Me, "")

        ' Example: "+12345" looks up barcode "12345"; when nothing is found it beeps and empties
        ' the text, which then falls into the empty-text handling below.
        If pDozvBar AndAlso Text.StartsWith("+") Then
            Dim PrebSifra As String = BarKod.NajdiSifraOdBar(Text.Substring(1))
            If PrebSifra <> "" Then
                Text = PrebSifra
            Else
                Beep()
                Text = ""
            End If
        End If


        If Text = "" And Not bMozePrazna Then
            If Not tekGreska Is Nothing Then
                If Text = "" Then tekGreska.SetError(Me, "mora")
            End If
            Return True
        End If

        ' When empty is allowed, the companion name is cleared and validation passes without a
        ' database call.
        If bMozePrazna And Text = "" Then
            opstoImeSif.Text = ""
            Return True
        End If

        Try

            ' For name-search text it steps to the first match at or after the text and returns
            ' False even when a match is found, so validation cancels and the box keeps focus
            ' showing the found code.
            If Not AlfaSifra And LorriBex.DaliPoIme(Text) Then
                BarajPoIme = True
                NarPodigni(Text, "SledenEdnakov", BarajPoIme, NasaGreska)
                Return False
            End If

            ' Passing False forces a by-code exact lookup, whatever BarajPoIme held.
            If Not NarPodigni(Text, "Tocen", False, NasaGreska) Then
                Return False
            End If
        Catch ex As Exception
            ' The exception text goes to the error provider and the box is reported as not valid.
            If Not tekGreska Is Nothing Then tekGreska.SetError(Me, ex.GetBaseException.ToString & " " & ex.Message)

            Return False
        End Try

        Return True

    End Function
    ''' <summary>
    ''' Forma vo koja sto se naogja kontrolot
    ''' </summary>
    WriteOnly Property VoForma() As EkranOpst
        Set(ByVal Value As EkranOpst)
            bVoForma = Value
        End Set
    End Property

    WriteOnly Property MozePageUpDown() As Boolean
        Set(ByVal Value As Boolean)
            bMozePageUpDown = Value
        End Set

    End Property

    ''' <summary>
    ''' Only Rabotnik builds and shows a popup panel, Komint and KartKor go to their own routines,
    ''' and other tables do nothing. The panel is built once on VoForma and reused; without VoForma
    ''' the routine beeps.
    ''' </summary>
    Private Sub ProbajBrzPrebar()
        If sKojSifr <> "Rabotnik" Then
            If sKojSifr = "Komint" Then
                ProbajBrzPrebarKomint() : Exit Sub
            End If
            If sKojSifr = "KartKor" Then
                ProbajBrzPrebarKorisnik() : Exit Sub
            End If
            Exit Sub
        End If
        If Not bKreiranPanel Then 'je ednaka na False

            If bVoForma Is Nothing Then
                Beep()
                Exit Sub
            End If
            PopUpRabotnik = New NasPanelPopUpRabotnik(bVoForma, 5, 100, Me, opstoImeSif)
            bKreiranPanel = True
        End If
        PopUpRabotnik.Aktiviraj()

    End Sub
    ''' <summary>
    ''' Uses VoForma when it is set and oForm otherwise, then sets the shared panel flag so later
    ''' calls skip this block.
    ''' </summary>
    Private Sub ProbajBrzPrebarKomint()
        If Not bKreiranPanel Then 'je ednaka na False
            Dim VoFormaSoProsireno As Form
            If bVoForma Is Nothing Then
                VoFormaSoProsireno = oForm
            Else
                VoFormaSoProsireno = bVoForma
            End If


            bKreiranPanel = True
        End If

    End Sub
    ''' <summary>
    ''' Chooses the form the same way as for Komint and sets the same shared flag.
    ''' </summary>
    Private Sub ProbajBrzPrebarKorisnik()
        If Not bKreiranPanel Then 'je ednaka na False
            Dim VoFormaSoProsireno As Form
            If bVoForma Is Nothing Then
                VoFormaSoProsireno = oForm
            Else
                VoFormaSoProsireno = bVoForma
            End If


            bKreiranPanel = True
        End If

    End Sub

    ''' <summary>
    ''' Builds a fresh panel on the given form with no text box or name control and activates it at
    ''' once; nothing from any instance is used.
    ''' </summary>
    Public Shared Sub CistBrzPrebar(ByVal VoForma As Form)

        Dim PopUpRabotnik As New NasPanelPopUpRabotnik(VoForma, 5, 100, Nothing, Nothing)
        PopUpRabotnik.Aktiviraj()
    End Sub
    ''' <summary>
    ''' Clearing this flag makes the next PgUp/PgDn keep the current name/code mode.
    ''' </summary>
    Public Sub PamtiImaloEnter()
        ImaPromenaPoPgUpDn = False
    End Sub

    ''' <summary>
    ''' The signature matches DelegJasSumVoRed, so PrikMaticTab can validate and get back the
    ''' resulting text in one call.
    ''' </summary>
    Public Delegate Function RutinaJasSumVoRed(ByRef wText As String) As Boolean

    ''' <summary>
    ''' A shared entry with no control: it always uses compact rules from the table characteristics,
    ''' never restores from a Tag and runs no validation, so the length argument of 0 is never used.
    ''' </summary>
    Public Shared Function ListajSifri(ByVal KojSifr As String, ByRef wText As String, ByRef wVratiIme As String) As Boolean
        Dim wKarakteristikiSifrovnici As Sifrovnici.KarakteristikiSifrovnici = Sifrovnici.OdrKarakteristiki(KojSifr)
        Dim wMozeAlfaSifra As Boolean = Not wKarakteristikiSifrovnici.ZapocnuvaSoNum
        Return PrikMaticTab(KojSifr, True, wKarakteristikiSifrovnici, wText, wVratiIme, _
                            False, Nothing, _
                            wMozeAlfaSifra, False, 0, Nothing)
    End Function
    ''' <summary>
    ''' Passes the current text, Tag, AlfaSifra, read-only state, length and the validation
    ''' delegate, then writes the returned text back to the box.
    ''' </summary>
    Private Sub ListajSifrovnik()
        Dim PosebenStil As Boolean
        Dim wText As String = MyBase.Text
        Dim wVratiIme As String
        PosebenStil = BridanoSifra.PrikMaticTab(sKojSifr, bPoKompaktnaVerzija, bKarakteristikiSifrovnici, wText, wVratiIme, _
                            True, Tag, _
                            AlfaSifra, Me.ReadOnly, iDolz, AddressOf DelegJasSumVoRed)

        ' Written back even when nothing was chosen, because PrikMaticTab may have trimmed the
        ' text or restored it from Tag.
        MyBase.Text = wText
        If PosebenStil Then 'Ako bide izbrano lista vo marica
            opstoImeSif.Text = wVratiIme.Trim
            ImaPromena = True
            ImaPromenaPoPgUpDn = True
        End If
    End Sub
    ''' <summary>
    ''' Vo slucaj da nema baraan podata datum postoen prikazi go najdeniot
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function PrikMaticTab(ByVal KojSifrovnik As String, ByVal wPoKompaktnaVerzija As Boolean, _
                            ByVal wKarakteristikiSifrovnici As Sifrovnici.KarakteristikiSifrovnici, _
                            ByRef wText As String, ByRef VratiIme As String, _
                            ByVal VratiOdTagAkoNeVoRed As Boolean, _
                            ByVal wTag As Object, _
                            ByVal MozeAlfaSifra As Boolean, ByVal TextotReadOnly As Boolean, _
                            ByVal OpcDolzinaNeKompaktnaVerzija As Integer, _
                            ByVal SegaRutinaJasSumVoRed As RutinaJasSumVoRed) As Boolean
        ' Builds a WHERE fragment and a search style ("I" by default, "S" for code-like input),
        ' validates through the delegate, shows frmMatic as a dialog and splits the chosen row
        ' into code and name. It returns True only when a selection is kept.
        wText = wText.Trim()

        'Form
        Dim Maticna As frmMatic
        Dim sWhereUslov As String = "" 'Tuka ke go stavam whereto na else
        Dim OdbranoAlfaSif As Boolean = False
        Dim StilPrebaruv As String = "I"
        ' Text that is not numeric, when alpha codes are not allowed or the text starts with "*",
        ' becomes a prefix LIKE with quotes doubled, e.g. ab'c becomes " LIKE 'ab''c%'".
        If Not MozeAlfaSifra OrElse wText.StartsWith("*") Then
            If Not IsNumeric(wText) AndAlso wText <> "" Then
                sWhereUslov = " LIKE '" & wText.Replace("'", "''") & "%'"
            End If
        End If
        ' Numeric text gives style "S" and either a prefix match or a lower bound, e.g. "120"
        ' gives " LIKE '120%'" or " >= 120" depending on the table rules.
        If sWhereUslov = "" And IsNumeric(wText) Then
            StilPrebaruv = "S"
            If wPoKompaktnaVerzija Then
                If Not wKarakteristikiSifrovnici.ZapocnuvaSoNum OrElse wKarakteristikiSifrovnici.PrebarPocCifri Then
                    sWhereUslov = " LIKE '" & wText.Replace("'", "''") & "%'"
                Else
                    sWhereUslov = " >= " & wText
                End If

            ElseIf MozeAlfaSifra Or KojSifrovnik = "Anal" Then
                sWhereUslov = " LIKE '" & wText.Replace("'", "''") & "%'"
            Else
                sWhereUslov = " >= " & wText
            End If

        End If

        ' For alpha Katart with AlfaKatartPoc "D", and for compact tables that may start with a
        ' letter and have no leading zeros, any text not starting with "*" is replaced by a prefix
        ' LIKE with style "S".
        If Not wText.StartsWith("*") AndAlso KojSifrovnik = "Katart" AndAlso TekParam.AlfaKatart = "D" Then
            If TekParam.AlfaKatartPoc = "D" Then
                OdbranoAlfaSif = True
                StilPrebaruv = "S"
                sWhereUslov = " LIKE '" & wText.Replace("'", "''") & "%'"
            End If

        ElseIf wPoKompaktnaVerzija AndAlso (Not wKarakteristikiSifrovnici.CistoNumericki) _
        AndAlso (Not wKarakteristikiSifrovnici.ZapocnuvaSoNum) AndAlso Not wText.StartsWith("*") AndAlso _
            wKarakteristikiSifrovnici.VodeckiNuli = Sifrovnici.KakviVodeckiNuli.NemaVodeckiNuli Then
            OdbranoAlfaSif = True
            StilPrebaruv = "S"
            sWhereUslov = " LIKE '" & wText.Replace("'", "''") & "%'"
        End If


        ' The WHERE fragment was built from the text before validation; when the delegate reports
        ' the text invalid and the flag is set, wText goes back to the Tag value.
        If SegaRutinaJasSumVoRed Is Nothing Then
        ElseIf Not SegaRutinaJasSumVoRed(wText) Then
            If VratiOdTagAkoNeVoRed Then
                wText = Convert.ToString(wTag)
            End If
        End If

        Maticna = New frmMatic(KojSifrovnik, sWhereUslov, StilPrebaruv)
        Maticna.ShowDialog()
        'Posto treba da ja dobie fokusot formata
        If Not Maticna.NarednaForma Is Nothing Then
            oForm.ActiveControl = Maticna.NarednaForma
        End If
        Dim PrebText As String = Maticna.Odbrano
        ' In a read-only box the selection is discarded, so only trimming or validation can change
        ' the text.
        If TextotReadOnly Then PrebText = ""
        Maticna.Close()
        Maticna.Dispose()
        Dim ImaVrateno As Boolean = False
        If PrebText <> "" Then
            ImaVrateno = True
            Dim PrebDolz As Integer
            If wPoKompaktnaVerzija Then
                PrebDolz = wKarakteristikiSifrovnici.Dolzina
            Else
                PrebDolz = OpcDolzinaNeKompaktnaVerzija
            End If
            ' The row is split at its first space, e.g. "00012 Bolt" gives code "00012" and name
            ' "Bolt". With no space the code is the first PrebDolz characters, e.g. "ABCDE" with
            ' length 5 gives "ABCDE" and an empty name.
            Dim Pozic As Integer = InStr(PrebText, " ")
            If Pozic < 1 Then Pozic = PrebDolz + 1
            wText = Mid(PrebText, 1, Pozic - 1)
            VratiIme = Mid(PrebText, Pozic + 1).Trim
        End If
        Return ImaVrateno
    End Function



End Class
