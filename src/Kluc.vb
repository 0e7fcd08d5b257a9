' A key-entry text box for one code table (sKojSifr) that finds records by code or by name and
' loads them into the bound BazaOpstObj. PageUp/PageDown and the four navigation buttons call
' NarPodigni, which runs a lookup stored procedure, writes the neighbouring code into Text and the
' name into sIme, and then oKojaKlasa.Podigni loads that record. On validation, JasSumVoRed
' normalises the entry, runs a name search or loads the typed code, and rejects it if the load
' fails. Tag holds the text captured on Enter and is written back after a failed lookup.
' BarajPoIme, PocnaSoIme and ImaPromenaPoPgUpDn record whether the user is working by name or by
' code between keystrokes.
Imports System.Drawing
Imports System.Math
Imports System.Data
Imports System.Data.SqlClient

Public Class Kluc
    Inherits OpstTextBox
    ''' <summary>
    ''' Prefix for keyboard-entered barcode text, checked in JasSumVoRed only while pDozvBar is
    ''' true.
    ''' </summary>
    Const KeybPrefixBarKod As String = "+"

    ''' <summary>
    ''' Set to true when the control gains focus and exposed through VlezeVoKluc.
    ''' </summary>
    Private bVlezeVoKluc As Boolean = False

    Private PopUpRabotnik As NasPanelPopUpRabotnik
    Private PopUpKomint As NasPanelPopUpKomint
    ''' <summary>
    ''' Form that hosts the quick-search popups; it is set through VoForma.
    ''' </summary>
    Private bVoForma As EkranOpst
    ''' <summary>
    ''' One flag serves both popup kinds, so a popup panel is built at most once per control.
    ''' </summary>
    Private bKreiranPanel As Boolean = False
    ''' <summary>
    ''' Set when a letter or digit is typed and cleared on Enter and after each PageUp/PageDown, so
    ''' the name-or-code choice is made again only after fresh typing.
    ''' </summary>
    Private ImaPromenaPoPgUpDn As Boolean = False

    Private sKojSifr As String
    Private iDolz As Integer
    Private oKojaKlasa As BazaOpstObj

    ''' <summary>
    ''' Stays true across repeated PageUp/PageDown presses, so a name walk continues from the last
    ''' returned name.
    ''' </summary>
    Private BarajPoIme As Boolean
    ''' <summary>
    ''' Set in OnKeyPress and used by the navigation buttons to choose name or code stepping.
    ''' </summary>
    Private PocnaSoIme As Boolean

    Private sSifra As String
    ''' <summary>
    ''' Name returned by the last successful lookup; cleared when a lookup fails.
    ''' </summary>
    Private sIme As String = ""
    ''' <summary>
    ''' When true, text is never treated as a name search, because letters are valid in codes.
    ''' </summary>
    Private AlfaSifra As Boolean
    Private bSamoNum As Boolean
    ''' <summary>
    ''' Normalise the code only when the entry is made of digits alone.
    ''' </summary>
    Private bAkoCistNumDodajNuli As Boolean = False

    Private WithEvents btnNazad As Button
    Private WithEvents btnNapred As Button
    Private WithEvents btnPrv As Button
    Private WithEvents btnPosleden As Button

#Region "barcode1"
    ''' <summary>
    ''' True while scanned characters are being collected into pAkumBar.
    ''' </summary>
    Private bPocnaBarKod As Boolean = False
#End Region

    Private pDozvBar As Boolean = False
    Private pAkumBar As String
    ''' <summary>
    ''' Seed for proposing a new code on Enter; 0 turns the proposal off.
    ''' </summary>
    Private DajSlednaSifra As Int32 = 0

#Region "SirvNOV"
    Private bKarakteristikiSifrovnici As Sifrovnici.KarakteristikiSifrovnici
    Private bPoKompaktnaVerzija As Boolean
    Private bRutinaLkpSleden As String
    Private bRutinaLkpSledenIme As String
#End Region

#Region "Prv"
    ''' <summary>
    ''' Compact form: width and format flags come from the table's Sifrovnici characteristics.
    ''' </summary>
    Public Sub New(ByVal KojSifr As String, _
                    ByVal KojaKlasa As BazaOpstObj, _
                    ByVal DugmeNazad As Button, _
                    ByVal DugmeNapred As Button, _
                    ByVal DugmePrv As Button, _
                    ByVal DugmePosleden As Button)
        ' Must be set before CistNov, because its compact branch reads these characteristics.
        bKarakteristikiSifrovnici = Sifrovnici.OdrKarakteristiki(KojSifr)
        CistNov(KojSifr, bKarakteristikiSifrovnici.Dolzina, KojaKlasa, DugmeNazad, DugmeNapred, DugmePrv, DugmePosleden, True)
    End Sub
    ''' <summary>
    ''' Legacy form: the caller gives the width, and format flags come from TekParam.
    ''' </summary>
    Public Sub New(ByVal KojSifr As String, _
                    ByVal Dolz As Integer, _
                    ByVal KojaKlasa As BazaOpstObj, _
                    ByVal DugmeNazad As Button, _
                    ByVal DugmeNapred As Button, _
                    ByVal DugmePrv As Button, _
                    ByVal DugmePosleden As Button)
        CistNov(KojSifr, Dolz, KojaKlasa, DugmeNazad, DugmeNapred, DugmePrv, DugmePosleden, False)
    End Sub
    Public Sub New(ByVal KojSifr As String, _
                   ByVal Dolz As Integer, _
                   ByVal KojaKlasa As BazaOpstObj, _
                   ByVal DaliAlfaSifra As Boolean, _
                   ByVal DugmeNazad As Button, _
                   ByVal DugmeNapred As Button, _
                   ByVal DugmePrv As Button, _
                   ByVal DugmePosleden As Button)
        CistNov(KojSifr, Dolz, KojaKlasa, DugmeNazad, DugmeNapred, DugmePrv, DugmePosleden, False)
        ' Assigned after CistNov, so the caller's flag replaces whatever CistNov derived.
        AlfaSifra = DaliAlfaSifra
    End Sub
    ''' <summary>
    ''' Shared initialisation: it stores the buttons so their Click handlers are wired, derives the
    ''' code-format flags, and seeds DajSlednaSifra per table.
    ''' </summary>
    Public Sub CistNov(ByVal KojSifr As String, _
                       ByVal Dolz As Integer, _
                       ByVal KojaKlasa As BazaOpstObj, _
                       ByVal DugmeNazad As Button, _
                       ByVal DugmeNapred As Button, _
                       ByVal DugmePrv As Button, _
                       ByVal DugmePosleden As Button, _
                       ByVal KompaktnaVerzijaKonstruktor As Boolean)
        sKojSifr = KojSifr
        iDolz = Dolz
        oKojaKlasa = KojaKlasa
        btnNazad = DugmeNazad
        btnNapred = DugmeNapred
        btnPrv = DugmePrv
        btnPosleden = DugmePosleden
        pDozvBar = False
        bPoKompaktnaVerzija = KompaktnaVerzijaKonstruktor
#Region "SirvNOV"
        If KompaktnaVerzijaKonstruktor Then
            AlfaSifra = Not bKarakteristikiSifrovnici.ZapocnuvaSoNum
            bSamoNum = bKarakteristikiSifrovnici.CistoNumericki
            If bKarakteristikiSifrovnici.VodeckiNuli = Sifrovnici.KakviVodeckiNuli.VodeckiNuliAkoPocnuvaSoNum Then
                bAkoCistNumDodajNuli = True
            End If
        Else
#Region "staro"
            ' Legacy rules. For KatArt with AlfaKatart "D", or for NadvKor, codes are not
            ' numeric-only; AlfaKatartPoc "D" makes them alphanumeric, and "C" also enables
            ' normalising of digit-only entries. Example: KatArt with AlfaKatart "D" and
            ' AlfaKatartPoc "C" gives bSamoNum False, AlfaSifra True and bAkoCistNumDodajNuli
            ' True.
            If (sKojSifr = "KatArt" AndAlso TekParam.AlfaKatart = "D") OrElse sKojSifr = "NadvKor" Then
                bSamoNum = False
                If TekParam.AlfaKatartPoc <> "D" Then
                    If sKojSifr = "NadvKor" OrElse sKojSifr = "Oprema" Then
                        AlfaSifra = True
                    ElseIf TekParam.AlfaKatartPoc = "C" Then
                        AlfaSifra = True
                        bAkoCistNumDodajNuli = True
                    End If
                Else
                    AlfaSifra = True
                End If
            ElseIf sKojSifr <> "Anal" AndAlso sKojSifr <> "BankSmetki" AndAlso sKojSifr <> "Oprema" Then
                bSamoNum = True
            Else
                bSamoNum = False
            End If
        End If
#End Region
#End Region
        If KojSifr = "KatArt" Then
            ' For KatArt the width always comes from TekParam.ArtSir, which overrides the Dolz
            ' argument.
            iDolz = TekParam.ArtSir
            If TekParam.P_SlSifArt <> 0 Then
                DajSlednaSifra = TekParam.P_SlSifArt
            End If
        ElseIf KojSifr = "Komint" Then
            If TekParam.P_SlSifKup <> 0 Then
                DajSlednaSifra = TekParam.P_SlSifKup
            End If
        ElseIf KojSifr = "Rabotnik" Then
            ' Employees use the configured seed only when SledSifRabDoKraj is "N"; otherwise they
            ' search down from 9999.
            If TekParam.P_SlSifRab <> 0 AndAlso SledSifRabDoKraj = "N" Then
                DajSlednaSifra = TekParam.P_SlSifRab
            Else
                DajSlednaSifra = 9999
            End If
        ElseIf KojSifr = "ResenijaVrab" Then
            DajSlednaSifra = 999999
        ElseIf KojSifr = "ObukiVrab" Then
            DajSlednaSifra = 999999
        ElseIf KojSifr = "EvPotRabot" Then
            DajSlednaSifra = 999999
        End If
    End Sub
#End Region

#Region "Jas"
    Public ReadOnly Property SamoNum As Boolean
        Get
            Return bSamoNum
        End Get
    End Property

#Region "barcode1"
    Public ReadOnly Property PocnaBarKod As Boolean
        Get
            Return bPocnaBarKod
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Runs pl_lkpSleden (code) or pl_lkpSleden_Ime (name) in direction KojaNasoka. When the return
    ''' value is 0 it puts the found code into Text and the name into sIme, clears the status panel
    ''' and returns True. Otherwise it shows the "nepostoi" text, selects the box and returns False.
    ''' It returns False at once when there is no connection.
    ''' </summary>
    Private Function NarPodigni(ByVal sBaraj As String, ByVal KojaNasoka As String, _
                            ByVal PoIme As Boolean, ByRef NasaGreska As Greski) As Boolean
        Dim RutinaLkpSleden As String
        Dim oCmd As New SqlCommand
        Dim AlfaMozeViz As String
        AlfaMozeViz = "N"
        If Not ImaKon() Then
            Return False
        End If
        If Not PoIme Then
            ' Code searches are normalised to width iDolz by SrediSifra so they match stored
            ' codes; name searches are upper-cased.
            If bSamoNum Or (bAkoCistNumDodajNuli AndAlso SamoNumVoStr(sBaraj)) Then
                sBaraj = SrediSifra(sBaraj, iDolz)
            End If
        Else
            sBaraj = UCase(sBaraj)
        End If
        Dim sParamBaraj As String
        If PoIme Then
            RutinaLkpSleden = "pl_lkpSleden_Ime"
            sParamBaraj = "@Ime"
        Else
            RutinaLkpSleden = "pl_lkpSleden"
            sParamBaraj = "@Sifra"
            ' @AlfaMoze is "N" for a digit-only search when digit-only entries get normalised, and
            ' "D" for other alphanumeric searches. Tables outside these two branches always send
            ' "N".
            If (sKojSifr = "KatArt" AndAlso TekParam.AlfaKatart = "D") Then
                If TekParam.AlfaKatartPoc = "C" AndAlso SamoNumVoStr(sBaraj) Then
                    AlfaMozeViz = "N"
                Else
                    AlfaMozeViz = "D"
                End If
#Region "SirvNOV"
            ElseIf bPoKompaktnaVerzija AndAlso Not bKarakteristikiSifrovnici.CistoNumericki Then
                If bKarakteristikiSifrovnici.ZapocnuvaSoNum = False AndAlso bKarakteristikiSifrovnici.VodeckiNuli = Sifrovnici.KakviVodeckiNuli.VodeckiNuliAkoPocnuvaSoNum AndAlso SamoNumVoStr(sBaraj) Then
                    AlfaMozeViz = "N"
                Else
                    AlfaMozeViz = "D"
                End If
#End Region
            End If
        End If

        Dim IzlPar As SqlParameter

        With oCmd
            .CommandType = CommandType.StoredProcedure
            .CommandText = RutinaLkpSleden
            .Connection = cn
            .Parameters.Clear()
            .Parameters.Add(New SqlParameter(sParamBaraj, sBaraj))
            .Parameters.Add(New SqlParameter("@Tabela", sKojSifr))
            .Parameters.Add(New SqlParameter("@Nacin", KojaNasoka))
            If PoIme Then
                ' In a name search, the code shown before the lookup goes to the procedure as
                ' @OpcPrethSifra.
                .Parameters.Add(New SqlParameter("@OpcPrethSifra", Text))
            Else
                .Parameters.Add(New SqlParameter("@AlfaMoze", AlfaMozeViz))
            End If
            ' The Char output is sized to the code width, so the returned code can be up to iDolz
            ' characters long.
            .Parameters.Add(New SqlParameter("@SlednaSifra", SqlDbType.Char, iDolz))
            .Parameters("@SlednaSifra").Direction = ParameterDirection.Output
            .Parameters("@SlednaSifra").Value = ""
            .Parameters.Add(New SqlParameter("@SlednoIme", SqlDbType.Char, 70))
            .Parameters("@SlednoIme").Direction = ParameterDirection.Output
            .Parameters("@SlednoIme").Value = ""
            IzlPar = .Parameters.Add(New SqlParameter("@Greska", SqlDbType.Int))
            ' @Greska is read from the procedure's return value, not from an output parameter.
            IzlPar.Direction = ParameterDirection.ReturnValue
            .ExecuteNonQuery()
            If System.Convert.ToInt64(.Parameters("@Greska").Value) = 0 Then
                oForm.staPrv.Panels(0).Text = ""
                Text = System.Convert.ToString(.Parameters("@SlednaSifra").Value)
                sIme = System.Convert.ToString(.Parameters("@SlednoIme").Value)
                Return True
            Else
                oForm.staPrv.Panels(0).Text = resTek.GetString("nepostoi")
                SelectAll()
                sIme = ""
                Return False
            End If

        End With
    End Function
    ''' <summary>
    ''' True when the box holds any text; an empty box means "no key".
    ''' </summary>
    Private Function SiteKlucevi() As Boolean
        If Text = "" Then
            Return False
        Else
            Return True
        End If
    End Function
#Region "Prv"
    'barcode1 - moze da stoi private ili public
    Private Sub ListajSifrovnik()
        ' Opens the lookup list for the table using the current text and Tag. When the list
        ' reports a tabbed exit, a Tab is sent so focus moves on.
        Dim isTabbed As Boolean
        isTabbed = BridanoSifra.PrikMaticTab(sKojSifr, bPoKompaktnaVerzija, bKarakteristikiSifrovnici, Text, Nothing, False, Tag, AlfaSifra, False, iDolz, Nothing)
        If isTabbed Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    ''' <summary>
    ''' F12 opens the list, End opens quick search, Ctrl+B starts barcode capture, and
    ''' PageUp/PageDown step through records. Any other key ends name-search mode. Errors are shown
    ''' in a message box, and the base handler still runs.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        Try
            If e.KeyCode = Keys.F12 Then
                ListajSifrovnik()
            ElseIf e.KeyCode = Keys.End Then
                ProbajBrzPrebar()
            ElseIf e.KeyCode = Keys.B AndAlso e.Control Then
                pAkumBar = ""
                bPocnaBarKod = True
                e.Handled = True
            ElseIf (e.KeyCode = Keys.PageDown) OrElse (e.KeyCode = Keys.PageUp) Then
                ' A locked object cannot be navigated, so the key only restores the entry text.
                If oKojaKlasa.CepnatObj Then
                    Beep()
                    Text = System.Convert.ToString(Tag)
                    SelectAll()
                Else
                    Dim ImaSostSifr As Boolean
                    Dim Prethodno As Boolean
                    Dim sParamIznos As String

                    ' Example: the user types "PET" and presses PageDown, so the mode is decided
                    ' from the text. If DaliPoIme reports a name, BarajPoIme turns on; Prethodno
                    ' was off, so "PET" is sent. On the next PageDown with no typing, both flags
                    ' are on, so the last returned name is sent and the walk continues by name.
                    If Not AlfaSifra Then
                        Prethodno = BarajPoIme
                        ImaSostSifr = DaliPoIme(Text)
                        If ImaPromenaPoPgUpDn Then
                            If ImaSostSifr Then
                                BarajPoIme = True
                            Else
                                BarajPoIme = False
                            End If
                        End If
                        ' An empty box always searches by name.
                        If Text.Trim = "" Then
                            BarajPoIme = True
                        End If
                        ImaPromenaPoPgUpDn = False

                        If BarajPoIme And Prethodno Then
                            sParamIznos = sIme.Trim
                        Else
                            sParamIznos = Text.Trim
                        End If
                    Else
                        sParamIznos = Text.Trim
                    End If

                    ' On success, Text holds the neighbouring code and Podigni loads it; on
                    ' failure the entry text comes back. The text is selected in both cases.
                    If e.KeyCode = Keys.PageDown Then
                        Dim NasaGreska As New Greski
                        If NarPodigni(sParamIznos, "Sleden", BarajPoIme, NasaGreska) Then
                            If oKojaKlasa.Podigni(Text, PodigniOpcii.PostoiNepostoi, NasaGreska) Then
                            End If
                        Else
                            Beep()
                            Text = System.Convert.ToString(Tag)
                        End If
                        SelectAll()
                    ElseIf e.KeyCode = Keys.PageUp Then
                        Dim NasaGreska As New Greski
                        If NarPodigni(sParamIznos, "Prethoden", BarajPoIme, NasaGreska) Then
                            If oKojaKlasa.Podigni(Text, PodigniOpcii.PostoiNepostoi, NasaGreska) Then
                            End If
                        Else
                            Beep()
                            Text = System.Convert.ToString(Tag)
                        End If
                        SelectAll()
                    End If

                End If
            Else
                BarajPoIme = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        MyBase.OnKeyDown(e)
    End Sub
#End Region
    ''' <summary>
    ''' Saves the current text in Tag as the fallback for failed lookups. If the object was not
    ''' loaded from the database and a seed exists, it proposes the found code plus one.
    ''' </summary>
    Private Sub Kluc_Enter(ByVal sender As Object, _
                           ByVal e As System.EventArgs) Handles Me.Enter
        bVlezeVoKluc = True
        Tag = Text
        ImaPromenaPoPgUpDn = False
        Dim NasaGreska As New Greski
        If DajSlednaSifra > 0 AndAlso _
           Not oKojaKlasa.SostObj = SostDataObj.DefiniranOdBaza AndAlso _
           NarPodigni(DajSlednaSifra.ToString, "Prethoden", False, NasaGreska) = True Then

            Dim sNova As String
            ' Example: the seed lookup returns 0041, giving 42. With iDolz 4, a found code of 9999
            ' gives 10000, which has 5 characters, so it is not used and the found code stays.
            sNova = Konv.IntVoStr((Konv.TxtVoInt(Text) + 1))
            If sNova.Length <= iDolz Then Text = sNova

        End If
    End Sub

    ''' <summary>
    ''' Codes are capped at iDolz characters. In a numeric table, text that reads as a name removes
    ''' the cap, because names are longer than codes.
    ''' </summary>
    Protected Overrides Sub OnTextChanged(ByVal e As System.EventArgs)
        MaxLength = iDolz
        If Not AlfaSifra AndAlso DaliPoIme(Text) Then
            MaxLength = 0
        End If
        MyBase.OnTextChanged(e)
    End Sub

    Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Focus cannot leave until the key validates; barcode capture always ends here.
        e.Cancel = Not JasSumVoRed()
        bPocnaBarKod = False
        MyBase.OnValidating(e)
    End Sub
    ''' <summary>
    ''' Lets callers run the same check that validation uses.
    ''' </summary>
    Public Overrides Function VoRed() As Boolean
        Return JasSumVoRed()
    End Function
    ''' <summary>
    ''' Upper-cases the entry. An empty box on a record loaded from the database gets its entry text
    ''' back; a box that is still empty resets the object and passes. Otherwise it runs a name
    ''' search or normalises and loads the code, and fails when Podigni cannot find it.
    ''' </summary>
    Private Function JasSumVoRed() As Boolean
        Dim NasaGreska As New Greski
        Text = Text.Trim.ToUpper
        If Not SiteKlucevi() AndAlso oKojaKlasa.SostObj = SostDataObj.DefiniranOdBaza AndAlso Not Tag Is Nothing Then
            Text = System.Convert.ToString(Tag)
        End If

        BarajPoIme = False

        If pDozvBar AndAlso Text.StartsWith(KeybPrefixBarKod) Then
            Dim sSoSoodvSifra As String = ""
            If sSoSoodvSifra <> "" Then
                Text = sSoSoodvSifra
            Else
                Beep()
                Text = ""
            End If
        End If

        If Not SiteKlucevi() Then
            oKojaKlasa.Odnovo()
            Return True
        End If

        If Not AlfaSifra Then
            If DaliPoIme(Text) Then
                If oKojaKlasa.CepnatObj Then
                    Beep()
                    Text = System.Convert.ToString(Tag)
                    SelectAll()
                    Return False
                End If
                ' A name search fills in a code and loads it but returns False, so focus stays and
                ' the user can confirm or keep searching.
                BarajPoIme = True
                If NarPodigni(Text, System.Convert.ToString("SledenEdnakov"), BarajPoIme, NasaGreska) Then
                    If oKojaKlasa.Podigni(Text, PodigniOpcii.PostoiNepostoi, NasaGreska) Then
                    End If
                Else
                    Beep()
                    Text = System.Convert.ToString(Tag)
                End If
                SelectAll()
                Return False
            ElseIf (bSamoNum AndAlso (Text.IndexOf("-") >= 0 OrElse Text.IndexOf("+") >= 0)) Then
                Beep()
                Text = System.Convert.ToString(Tag)
                SelectAll()
                Return False
            End If
        ElseIf bAkoCistNumDodajNuli AndAlso SamoNumVoStr(Text) Then
            Text = SrediSifra(Text, iDolz)
        End If

        Dim DaliNajdeno As Boolean
        DaliNajdeno = oKojaKlasa.Podigni(Text, PodigniOpcii.PostoiNepostoi, NasaGreska)
        If Not DaliNajdeno Then
            MsgBox(NasaGreska.Poraka)
            Return False
        End If
        ' A new record that is not locked has its other fields reset after the key is accepted.
        If oKojaKlasa.SostObj = SostDataObj.DefiniranNov AndAlso Not oKojaKlasa.CepnatObj Then
            oKojaKlasa.DrugoReset()
        End If
        Return True
    End Function

    ''' <summary>
    ''' Button navigation. DaliKrajni replaces the search value with a sentinel: "  " or "000" to
    ''' get the first record going forward, and "ZZZZZZZZZZZZ" or "99999999" to get the last going
    ''' back. Unlike PageUp/PageDown, a failed lookup only beeps and does not restore Tag.
    ''' </summary>
    Private Sub DviziNapredNazad(ByVal Nasoka As String, ByVal DaliKrajni As Boolean)
        Dim sParamBaraj As String
        Dim NasaGreska As New Greski

        If oKojaKlasa.CepnatObj = True Then
            Beep()
        Else
            If PocnaSoIme Then
                If DaliKrajni Then
                    If Nasoka = "Sleden" Then
                        sParamBaraj = "  "
                    Else
                        sParamBaraj = "ZZZZZZZZZZZZ"
                    End If
                Else
                    sParamBaraj = UCase(sIme.Trim)
                End If
            Else
                If DaliKrajni Then
                    If Nasoka = "Sleden" Then
                        sParamBaraj = "000"
                    Else
                        sParamBaraj = "99999999"
                    End If
                Else
                    sParamBaraj = Text
                End If
            End If
            If NarPodigni(sParamBaraj, Nasoka, PocnaSoIme, NasaGreska) Then
                If oKojaKlasa.Podigni(Text, PodigniOpcii.PostoiNepostoi, NasaGreska) Then
                End If
            Else
                Beep()
            End If
        End If
    End Sub
    Private Sub btnNazad_Click(ByVal sender As Object, _
                               ByVal e As System.EventArgs) Handles btnNazad.Click
        DviziNapredNazad("Prethoden", False)
    End Sub

    Private Sub btnNapred_Click(ByVal sender As Object, _
                                ByVal e As System.EventArgs) Handles btnNapred.Click
        DviziNapredNazad("Sleden", False)
    End Sub
    ''' <summary>
    ''' Typing "#" into an empty box, or one holding only "#", starts barcode capture. Letters and
    ''' digits then go into pAkumBar instead of the box until Enter. Outside capture it records
    ''' whether the text plus this key is still numeric: "12" then "3" keeps code mode, while "12"
    ''' then "A" switches to name mode.
    ''' </summary>
    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyCodeCh As Char
        Dim Prefix As String
        KeyCodeCh = e.KeyChar

        If CStr(KeyCodeCh) = "#" Then
            Prefix = Text.Trim()
            If Prefix = "" OrElse Prefix = "#" Then
                pAkumBar = ""
                bPocnaBarKod = True
                e.Handled = True
                Return

            End If
        End If

        If bPocnaBarKod Then
            If Char.IsLetterOrDigit(KeyCodeCh) Then
                pAkumBar &= CStr(KeyCodeCh)
                e.Handled = True
            ElseIf KeyCodeCh = Chr(Keys.Return) Then
                bPocnaBarKod = False
                e.Handled = True
                If pDozvBar Then
                    Text = ""
                    If Text <> "" Then
                        SendKeys.Send(Chr(Keys.Return))
                    End If
                End If
            End If
        Else
            If IsNumeric(Text & KeyCodeCh) Then
                PocnaSoIme = False
            Else
                PocnaSoIme = True
            End If
            If Char.IsLetterOrDigit(KeyCodeCh) Then
                ImaPromenaPoPgUpDn = True
            End If
        End If
    End Sub
    Private Sub btnPrv_Click(ByVal sender As Object, _
                     ByVal e As System.EventArgs) Handles btnPrv.Click
        ' First record: step forward from the low sentinel.
        DviziNapredNazad("Sleden", True)
    End Sub
    Private Sub btnPosleden_Click(ByVal sender As Object, _
                     ByVal e As System.EventArgs) Handles btnPosleden.Click
        ' Last record: step back from the high sentinel.
        DviziNapredNazad("Prethoden", True)
    End Sub
    Public WriteOnly Property VoForma() As EkranOpst
        Set(ByVal Value As EkranOpst)
            bVoForma = Value
        End Set
    End Property
    ''' <summary>
    ''' Quick search exists only for Rabotnik, which needs a host form and beeps without one, and
    ''' for Komint; other tables do nothing.
    ''' </summary>
    Private Sub ProbajBrzPrebar()
        If sKojSifr = "Rabotnik" Then
            If Not bKreiranPanel Then
                If bVoForma Is Nothing Then
                    Beep()
                    Exit Sub
                Else
                    PopUpRabotnik = New NasPanelPopUpRabotnik(bVoForma, 5, 100, Me, Nothing)
                    bKreiranPanel = True
                End If
            End If
            PopUpRabotnik.Aktiviraj()
        ElseIf sKojSifr = "Komint" Then
            ProbajBrzPrebarKomint()
        End If
    End Sub
    Private Sub ProbajBrzPrebarKomint()
        If Not bKreiranPanel Then
            Dim coko As Form
            If bVoForma Is Nothing Then
                ' When no host form was set, the Komint popup uses oForm.
                coko = oForm
            Else
                coko = bVoForma
            End If
            PopUpKomint = New NasPanelPopUpKomint(coko, 5, 100, Me, Nothing, False)
            bKreiranPanel = True
        End If
        PopUpKomint.Aktiviraj()
    End Sub
    Public Property VlezeVoKluc() As Boolean
        Get
            VlezeVoKluc = bVlezeVoKluc
        End Get
        Set(ByVal Value As Boolean)
            bVlezeVoKluc = Value
        End Set
    End Property
#End Region
End Class
