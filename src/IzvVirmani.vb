''' <summary>
''' Prints bank payment-order forms on a chosen printer and stores each payment order through stored
''' procedures. It also prints a second kind of form from a stored-procedure row. The public entry
''' points PP, PP30 and PP50 copy their arguments, or values looked up from client and bank records,
''' into shared fields. PecatiOpst then starts a print job whose PrintPage handler draws those
''' fields at positions that Koordinati loaded earlier. PecDoznaka follows the same pattern for the
''' second form: KoordDozn loads the positions, one database row supplies the values, and
''' pdekl_PrintPage draws them. All state is shared and each job reads it during Print, so every
''' call overwrites the previous call's values, and any position stays zero until its loading method
''' has run.
''' </summary>
Public Class IzvVirmani
    ''' <summary>
    ''' Declared WithEvents so that pd_PrintPage, marked Handles pd.PrintPage, is attached to
    ''' whatever PrintDocument is assigned here; the new instance created in PecatiOpst is wired up
    ''' automatically.
    ''' </summary>
    Private Shared WithEvents pd As Printing.PrintDocument
    ''' <summary>
    ''' Print job for the second form; PecatiOpstDekl assigns a fresh instance on every call, and
    ''' pdekl_PrintPage handles its PrintPage event.
    ''' </summary>
    Private Shared WithEvents pdekl As Printing.PrintDocument
    ''' <summary>
    ''' Form kind set by the last entry point called; PecatiVirman reads it to choose which fields
    ''' to draw, and PP reads it to skip the payee lookup for PP40.
    ''' </summary>
    Private Shared sKojVirman As KojVirman
    ''' <summary>
    ''' Scratch state for PecatiXY: the current draw position and the per-character spacing, which
    ''' PecatiXY resets to zero after each call, plus the printer name that each entry point sets
    ''' before printing.
    ''' </summary>
    Private Shared xKoord As Single = 0, yKoord As Single = 0, sRast As Single = 0, Stampac As String

    ''' <summary>
    ''' Drawing positions of the payment-order fields, each read by Koordinati from the coordinate
    ''' table and multiplied by 4. The Rast values are the per-character spacings PecatiXY uses, and
    ''' MargHor and MargVert are added to every position.
    ''' </summary>
    Private Shared iImeNalX, iImeNalY, iMestoNalX, iMestoNalY, iBankaNalX, iBankaNalY, iSmetkaNalX, iSmetkaNalY, iDBrNalX, iDBrNalY, iPovNalX, iPovNalY, _
        iImePrimX, iImePrimY, iMestoPrimX, iMestoPrimY, iBankaPrimX, iBankaPrimY, iSmetkaPrimX, iSmetkaPrimY, iPovPrimX, iPovPrimY, _
        iIznosX, iIznosY, iPariX, iPariY, iCelX, iCelY, iSifraX, iSifraY, iNacinX, iNacinY, iDatUplX, iDatUplY, iDatValX, iDatValY, iMestoX, iMestoY, _
        iUplaX, iUplaY, iUplbX, iUplbY, iUplcX, iUplcY, iBugaX, iBugaY, iBugbX, iBugbY, iBugcX, iBugcY, iPrihaX, iPrihaY, iPrihbX, iPrihbY, _
        iImePrimacX, iImePrimacY, iBrLKX, iBrLKY, fontGolem, RastTxt, RastPovik, RastSmetka, RastIznos, RastDBr, MargVert, MargHor As Single
    ''' <summary>
    ''' Form size, scaled by 4 in Koordinati; PecatiVirman shifts the vertical margin by whole
    ''' multiples of VisinaVirman.
    ''' </summary>
    Private Shared VisinaVirman, SirinaVirman As Integer
    ''' <summary>
    ''' Default fonts for numeric and text fields, used until Koordinati replaces both with fonts
    ''' named in the coordinate table.
    ''' </summary>
    Private Shared fLatinica As New Drawing.Font(LorriBex.fontTekNum, 10, FontStyle.Regular)
    Private Shared fKirilica As New Drawing.Font(LorriBex.fontTek, 10, FontStyle.Regular)

    ''' <summary>
    ''' Text for each payment-order field, written by PP, PP30 or PP50 and read by PecatiVirman
    ''' during the print job; each starts empty, so a field that is never filled draws nothing.
    ''' </summary>
    Private Shared sNalogodavac As String = "", sPrimac As String = "", sMestoNal As String = "", sMestoPrim As String = "", sSmetkaNal As String = "", sSmetkaPrim As String = "", _
    sBankaNal As String = "", sBankaPrim As String = "", sDBRNal As String = "", sDBRPrim As String = "", sIznos As String = "", sCel As String = "", sPovNal As String = "", _
    sPovPrim As String = "", sSifra As String = "", sNacin As String = "", sDatUpl As String = "", sDatVal As String = "", sMstUpl As String = "", sUplSma As String = "", _
    sUplSmb As String = "", sUplSmc As String = "", sBugSma As String = "", sBugSmb As String = "", sBugSmc As String = "", sPrihSma As String = "", sPrihSmb As String = "", sImePrim As String = "", sBrLK As String = ""

    Private Shared KojaBanka As String
    Private Shared ProcitajVirman As New ZemiVirman
    ''' <summary>
    ''' Values of the second form, filled from the stored-procedure row in PecDoznaka; the client
    ''' and bank codes are later expanded into name and address blocks before printing.
    ''' </summary>
    Private Shared SifKup, SifBanka, MBrKup, MBrBan, NalogOpis, NalogBroj, NacPlak, NacSif, VoKorist As String
    Private Shared VoKoristSif, KojaBankaSif, KojaVal, ImeVal, DatVal, Zabeleska, SifOsn1, SifOsn2, SifOsn3, SifOsn4, SifOsn5, BrDok1, BrDok2, BrDok3 As String
    Private Shared BrDok4, BrDok5, OpisTr1, OpisTr2, OpisTr3, OpisTr4, OpisTr5, StampDoznaka As String, KojaDoznaka As Integer
    ''' <summary>
    ''' Positions of the second form, loaded by KoordDozn and scaled by 4 like the payment-order
    ''' coordinates; pdekl_PrintPage adds MargX and MargY to each of them.
    ''' </summary>
    Private Shared KomintX, KomintY, KMBrX, KMBrY, BankaX, BankaY, BMBrX, BMBrY, NalogOpisX, NalogOpisY, NalogBrojX, NalogBrojY, NacPlakX, NacPlakY As Single
    Private Shared NacSifX, NacSifY, VoKoristX, VoKoristY, VoKoristSifX, VoKoristSifY, KojaBankaX, KojaBankaY, KojaBankaSifX, KojaBankaSifY, KojaValX, KojaValY As Single
    Private Shared ImeValX, ImeValY, VkIzn1X, VkIzn1Y, DatValX, DatValY, SifOsnX, SifOsnY, BrDokX, BrDokY, OpisTrX, OpisTrY, IznX, IznY, VkIzn2X, VkIzn2Y, StavkiOff, ZabeleskaX, ZabeleskaY, MargX, MargY As Single
    ''' <summary>
    ''' Five line amounts of the second form; pdekl_PrintPage sums them into the total and skips any
    ''' line that equals zero.
    ''' </summary>
    Private Shared Izn(4) As Decimal
    Private Shared ProcitajDoznaka As New ZemiVirman
    Private Shared ProcitajPret As New ZemiVirman
    ''' <summary>
    ''' Decimal-separator setting. When it is not blank, PecatiVirman treats the last three
    ''' characters of the amount as the separator plus two decimals. When it is blank, PecatiVirman
    ''' strips the dots and takes the last two digits as decimals.
    ''' </summary>
    Private Shared DecSep As String = ""
    ''' <summary>
    ''' Count of forms already placed on the page. PecatiOpst creates a new PrintDocument only while
    ''' it is zero, and PecatiVirman moves the vertical margin down by this many form heights.
    ''' </summary>
    Private Shared BrojNaVirmani As Integer = 0
    ''' <summary>
    ''' Positions used only by the second-form layout for any KojObr other than 1450, loaded from
    ''' table 1 in KoordDozn; the HOff and VOff values are the steps between neighbouring checkboxes
    ''' or stacked texts.
    ''' </summary>
    Private Shared PodFirmaX, PodFirmaY, MestoX, MestoY, DatumX, DatumY,
        BrAkrX, BrAkrY, VoX, VoY, NeOtpAkrX, NeOtpAkrY, OtpAkrX, OtpAkrY,
        NePrenAkrX, NePrenAkrY, PrenAkrX, PrenAkrY, NeKonfAkrX, NeKonfAkrY,
        KonfAkrX, KonfAkrY, ImeKorX, ImeKorY, SoStoX, SoStoY, SoStoHOff, MestoTovX, MestoTovY, NajkasnoDoX, NajkasnoDoY,
        PrevozDoX, PrevozDoY, DelumnoX, DelumnoY, DelumnoHOff, PretovarX, PretovarY, PretovarHOff, NacPlakHOff, PrezDokX, PrezDokY, StrJazX, StrJazY, FOBX, FOBY, FOBVOff, _
        DenaRokX, DenaRokY, NalKorX, NalKorY, NalKorHOff As Single

    ''' <summary>
    ''' Values for the non-1450 layout of the second form; the single-letter flags among them decide
    ''' which checkbox receives an X in pdekl_PrintPage.
    ''' </summary>
    Private Shared PodFirma, Mesto, Datum, BrAkr, Vo, StrBanka,
        NeOtpAkr, OtpAkr, NePrenAkr, PrenAkr, NeKonfAkr, KonfAkr, ImeKor, SoSto, MestoTov, NajkasnoDo, PrevozDo, Delumno, Pretovar,
        PrezDok, StrJaz, FOB, CF, CIF, DenaRok, NalKor, PosZabel, Nac_Plak, MDatum, RokDo As String
    Public Shared KontHartija As Boolean = False

    ''' <summary>
    ''' Inserts, updates or deletes a payment order through a stored procedure and then prints it,
    ''' unless only saving or deleting was asked for. Payer and payee names, places, accounts, bank
    ''' names and tax numbers are looked up by client code, and every other argument is copied into
    ''' the shared fields unchanged. When either the payer code or the payee code is empty, nothing
    ''' happens at all. Drawing positions come only from Koordinati, so it has to run for the right
    ''' table first; otherwise every field is drawn at the page origin.
    ''' </summary>
    Public Shared Sub PP(ByVal EkranPrinter As String, ByVal DatVal As String, ByVal Nalogodavac As String, ByVal Primac As String, ByVal Cel As String, ByVal Iznos As String, _
         ByVal PovNal As String, ByVal PovPrim As String, ByVal Sifra As String, ByVal Nacin As String, ByVal DatUpl As String, ByVal Mesto As String, _
        ByVal Virman As KojVirman, ByVal Pecatar As String, ByVal Upla As String, ByVal Uplb As String, ByVal Uplc As String, _
         ByVal Buga As String, ByVal Bugb As String, ByVal Bugc As String, ByVal Priha As String, ByVal Prihb As String, ByVal ImePrim As String, ByVal BrLK As String, _
        ByVal KojaBanka As String, ByVal PKojaBanka As String, ByVal Sifra_OE As String, ByVal Sifra_Dok As String, _
        ByVal Broj_Dok As String, ByVal Datum_Dok As String, ByVal VirID As String, ByVal SamoSave As DaNe, ByVal Prioritet As String, ByVal SamoBrisi As DaNe)

        ' Starts as the passed BrLK and is replaced by the payer's tax number when the lookup
        ' finds one, before being saved as @Broj_Db_Lk.
        Dim DBrLK As String = BrLK
        sKojVirman = Virman
        Dim v As Integer
        ' Setting that decides where bank accounts come from: "D" reads them from per-bank records
        ' keyed by client code and bank code, while any other value takes account 1 or 2 from the
        ' client record itself.
        Dim LKD As String = TekParam.ZemiStr("kom_banki_sifr")
        ' Form code sent as @Sifra_Virman; any Virman other than PP10, PP40 or PP50 is saved as
        ' PP30.
        Dim k As Boolean, KojeBanki As String = "PP30"
        If Virman = KojVirman.PP10 Then KojeBanki = "PP10" _
        Else If Virman = KojVirman.PP40 Then KojeBanki = "PP40" _
        Else If Virman = KojVirman.PP50 Then KojeBanki = "PP50"
        ' Both codes are required; with either one empty the method neither saves nor prints.
        If Nalogodavac <> "" And Primac <> "" Then
            Dim Komint As New BazaKomint, KB As BazaKBanki, Banka As BazaBanki, GreskiPodigni As Greski
            ' Payer fields are cleared first, so a failed lookup leaves them blank instead of
            ' keeping the previous order's values.
            sNalogodavac = "" : sMestoNal = "" : sSmetkaNal = "" : sBankaNal = "" : sDBRNal = ""
            k = Komint.Podigni(Nalogodavac, PodigniOpcii.Postoecki, GreskiPodigni)
            ' If the payer lookup fails, name, place, account, bank and tax number all stay blank,
            ' yet the order is still saved and printed.
            If k Then
                sNalogodavac = Komint.Ime_Komint
                sMestoNal = Komint.Mesto
                ' On the client-record path, KojaBanka "1" picks the first account and bank, "2"
                ' picks the second, and any other value leaves the payer account and bank blank;
                ' BezCrti strips dashes from the account.
                If LKD <> "D" Then
                    If KojaBanka = "1" Then
                        sSmetkaNal = BezCrti(Komint.Smetka)
                        sBankaNal = Komint.Banka
                    ElseIf KojaBanka = "2" Then
                        sSmetkaNal = BezCrti(Komint.Smetka2)
                        sBankaNal = Komint.Banka2
                    Else
                        sSmetkaNal = ""
                        sBankaNal = ""
                    End If
                Else
                    ' On the per-bank path, the record supplies the account, a bank code and, when
                    ' not empty, a name that replaces the payer's place. With KojaBanka empty,
                    ' account and bank stay blank.
                    If KojaBanka <> "" Then
                        KB = New BazaKBanki
                        If KB.Podigni(Nalogodavac, KojaBanka, PodigniOpcii.Postoecki, GreskiPodigni) Then
                            sSmetkaNal = KB.ZiroSka
                            sBankaNal = KB.Sifra_Ban
                            If KB.ImeKor <> "" Then
                                sMestoNal = KB.ImeKor
                            End If
                        End If
                    End If
                    ' The bank code is turned into the bank name. If that lookup fails, the code
                    ' itself stays in sBankaNal and is printed and saved as the bank.
                    If sBankaNal <> "" Then
                        Banka = New BazaBanki
                        If Banka.Podigni(sBankaNal, PodigniOpcii.Postoecki, GreskiPodigni) Then
                            sBankaNal = Banka.ImeBan
                        End If
                    End If
                End If
                ' The tax number comes from the client record on both paths, with dashes removed.
                sDBRNal = BezCrti(Komint.Danocen)
            End If

            ' For PP40 no payee lookup is made: the payee argument itself becomes the printed
            ' name.
            If sKojVirman <> KojVirman.PP40 Then
                ' Cleared for the same reason as the payer fields, so a failed payee lookup leaves
                ' all five payee fields blank.
                sPrimac = "" : sMestoPrim = "" : sSmetkaPrim = "" : sBankaPrim = "" : sDBRPrim = ""
                Dim KomintPrimac As New BazaKomint
                k = KomintPrimac.Podigni(Primac, PodigniOpcii.Postoecki, GreskiPodigni)
                If k Then sPrimac = KomintPrimac.Ime_Komint
                If k Then sMestoPrim = KomintPrimac.Mesto
                If k Then sDBRPrim = BezCrti(KomintPrimac.Danocen)
                If k Then
                    If LKD <> "D" Then
                        ' Unlike the payer, any PKojaBanka other than "1" or "2" falls back to the
                        ' first account and bank instead of leaving them blank.
                        If PKojaBanka = "1" Then
                            sSmetkaPrim = BezCrti(KomintPrimac.Smetka)
                            sBankaPrim = KomintPrimac.Banka
                        ElseIf PKojaBanka = "2" Then
                            sSmetkaPrim = BezCrti(KomintPrimac.Smetka2)
                            sBankaPrim = KomintPrimac.Banka2
                        Else
                            sSmetkaPrim = BezCrti(KomintPrimac.Smetka)
                            sBankaPrim = KomintPrimac.Banka
                        End If
                    Else
                        ' Same per-bank path as for the payer; with PKojaBanka empty, the payee
                        ' account and bank stay blank, and a bank code whose name lookup fails is
                        ' kept as it is.
                        If PKojaBanka <> "" Then
                            KB = New BazaKBanki
                            If KB.Podigni(Primac, PKojaBanka, PodigniOpcii.Postoecki, GreskiPodigni) Then
                                sSmetkaPrim = KB.ZiroSka
                                sBankaPrim = KB.Sifra_Ban
                                If KB.ImeKor <> "" Then
                                    sMestoPrim = KB.ImeKor
                                End If
                            End If
                        End If
                        If sBankaPrim <> "" Then
                            Banka = New BazaBanki
                            If Banka.Podigni(sBankaPrim, PodigniOpcii.Postoecki, GreskiPodigni) Then
                                sBankaPrim = Banka.ImeBan
                            End If
                        End If
                    End If
                End If
            Else
                sPrimac = Primac
            End If
            ' The remaining arguments are copied unchanged; the amount keeps its formatting here
            ' and is split into a whole part and decimals only when PecatiVirman draws it.
            sCel = Cel
            sIznos = Iznos
            sPovNal = PovNal
            sPovPrim = PovPrim
            sSifra = Sifra
            sNacin = Nacin
            sDatUpl = DatUpl
            sDatVal = DatVal
            sMstUpl = Mesto
            Stampac = Pecatar
            sUplSma = Upla
            sUplSmb = Uplb
            sUplSmc = Uplc
            sBugSma = Buga
            sBugSmb = Bugb
            sBugSmc = Bugc
            sPrihSma = Priha
            sPrihSmb = Prihb
            sImePrim = ImePrim
            sBrLK = BrLK
            If sDBRNal <> "" Then DBrLK = sDBRNal
            ' Read on every call, so a changed separator setting takes effect on the next printed
            ' form.
            DecSep = ZemiVirman.ZemiPret("DecSep")
            ' A positive id means an existing order, which is updated, or deleted when SamoBrisi
            ' is Da; zero or less means a new order is inserted.
            v = Konv.TxtVoInt(VirID)

            Try
                ' The command runs on the shared connection cn as a stored procedure, and the
                ' procedure name is chosen from the id and the delete flag.
                Dim KomandaPrv As New SqlClient.SqlCommand
                With KomandaPrv
                    .Connection = cn
                    .CommandType = CommandType.StoredProcedure
                    If v > 0 Then
                        If SamoBrisi = DaNe.Ne Then .CommandText = "pl_IzmeniVirmani" Else .CommandText = "pl_BrisiVirmani"
                    Else
                        .CommandText = "pl_ZacuvajVirmani"
                    End If

                    .Parameters.Clear()
                    If v > 0 Then .Parameters.Add(New SqlClient.SqlParameter("@VirID", v))
                    ' A delete sends only @VirID; inserts and updates send the full set of
                    ' parameters below.
                    If SamoBrisi <> DaNe.Da Then
                        .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Virman", KojeBanki))
                        .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Nal", Nalogodavac))
                        ' An empty bank selector is stored as database NULL instead of an empty
                        ' string, and the payee selector below works the same way.
                        If KojaBanka <> "" Then .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Ban_Nal", KojaBanka)) Else .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Ban_Nal", DBNull.Value))
                        .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Prim", Primac))
                        If PKojaBanka <> "" Then .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Ban_Prim", PKojaBanka)) Else .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Ban_Prim", DBNull.Value))
                        ' Values that are Nothing are replaced by empty strings, so each of these
                        ' text parameters always carries a string value.
                        If PovNal Is Nothing = False Then .Parameters.Add(New SqlClient.SqlParameter("@Pov_Nal", PovNal)) Else .Parameters.Add(New SqlClient.SqlParameter("@Pov_Nal", ""))
                        If PovPrim Is Nothing = False Then .Parameters.Add(New SqlClient.SqlParameter("@Pov_Prim", PovPrim)) Else .Parameters.Add(New SqlClient.SqlParameter("@Pov_Prim", ""))
                        If sBankaNal Is Nothing = False Then .Parameters.Add(New SqlClient.SqlParameter("@Banka_Nal", sBankaNal)) Else .Parameters.Add(New SqlClient.SqlParameter("@Banka_Nal", ""))
                        If sBankaPrim Is Nothing = False Then .Parameters.Add(New SqlClient.SqlParameter("@Banka_Prim", sBankaPrim)) Else .Parameters.Add(New SqlClient.SqlParameter("@Banka_Prim", ""))
                        If sSmetkaNal Is Nothing = False Then .Parameters.Add(New SqlClient.SqlParameter("@Ska_Nal", sSmetkaNal)) Else .Parameters.Add(New SqlClient.SqlParameter("@Ska_Nal", ""))
                        If sSmetkaPrim Is Nothing = False Then .Parameters.Add(New SqlClient.SqlParameter("@Ska_Prim", sSmetkaPrim)) Else .Parameters.Add(New SqlClient.SqlParameter("@Ska_Prim", ""))
                        ' Asterisks are removed before conversion, so for an amount padded as
                        ' "***1500,00" the text passed to Konv.ObjVoDec is "1500,00".
                        .Parameters.Add(New SqlClient.SqlParameter("@Iznos", Konv.ObjVoDec(Replace(Iznos, "*", ""))))
                        .Parameters.Add(New SqlClient.SqlParameter("@Cel", Cel))
                        .Parameters.Add(New SqlClient.SqlParameter("@Sifra", Sifra))
                        .Parameters.Add(New SqlClient.SqlParameter("@Nacin", Nacin))
                        ' The print date is always today's date, even when the call only saves.
                        .Parameters.Add(New SqlClient.SqlParameter("@Dat_Pec", Konv.ObjVoDate(Date.Today)))
                        ' Empty date strings become NULL, and non-empty ones are converted by
                        ' Konv.ObjVoDate; the same holds for the payment and value dates.
                        If Datum_Dok <> "" Then .Parameters.Add(New SqlClient.SqlParameter("@Dat_Dok", Konv.ObjVoDate(Datum_Dok))) Else .Parameters.Add(New SqlClient.SqlParameter("@Dat_Dok", DBNull.Value))
                        If DatUpl <> "" Then .Parameters.Add(New SqlClient.SqlParameter("@Dat_Upl", Konv.ObjVoDate(DatUpl))) Else .Parameters.Add(New SqlClient.SqlParameter("@Dat_Upl", DBNull.Value))
                        If DatVal <> "" Then .Parameters.Add(New SqlClient.SqlParameter("@Dat_Val", Konv.ObjVoDate(DatVal))) Else .Parameters.Add(New SqlClient.SqlParameter("@Dat_Val", DBNull.Value))
                        .Parameters.Add(New SqlClient.SqlParameter("@Broj_Db_Lk", DBrLK))
                        ' The split code fields are stored joined: parts "12", "34" and "56"
                        ' become "123456", and the same is done for Upl and Prih.
                        .Parameters.Add(New SqlClient.SqlParameter("@Budzet", Buga & Bugb & Bugc))
                        .Parameters.Add(New SqlClient.SqlParameter("@Uplatna", Upla & Uplb & Uplc))
                        .Parameters.Add(New SqlClient.SqlParameter("@Prihodna", Priha & Prihb))
                        ' Sifra_OE, Sifra_Dok and Broj_Dok are sent as integers converted by
                        ' Konv.ObjVoInt.
                        .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Oe", Konv.ObjVoInt(Sifra_OE)))
                        .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Dok", Konv.ObjVoInt(Sifra_Dok)))
                        .Parameters.Add(New SqlClient.SqlParameter("@Broj_Dok", Konv.ObjVoInt(Broj_Dok)))
                        ' Prioritet is passed as text, without conversion.
                        .Parameters.Add(New SqlClient.SqlParameter("@Prioritet", Prioritet))
                    End If
                    .ExecuteNonQuery()
                End With
            Catch ex As Exception
                ' A database error is shown to the user and the method goes on, so the form can
                ' still be printed even though it was not stored.
                MessageBox.Show(ex.Message)

            End Try
            ' Printing happens only when SamoSave and SamoBrisi are both Ne; a delete never
            ' prints.
            If SamoSave = DaNe.Ne Then
                If SamoBrisi = DaNe.Ne Then PecatiOpst()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Prints a PP30 form from values passed in directly, with no client lookup and no database
    ''' write. The reference numbers, the value date and both places are cleared, so nothing left
    ''' over from an earlier call is printed. The accounts are stripped of dashes later, in
    ''' PecatiVirman.
    ''' </summary>
    Public Shared Sub PP30(ByVal EkranPrinter As String, ByVal ImeNal As String, ByVal ImePrimac As String, ByVal BankaNal As String, ByVal SmetkaNal As String, _
           ByVal BankaPrim As String, ByVal SmetkaPrim As String, ByVal Cel As String, ByVal Iznos As String, ByVal Sifra As String, ByVal Nacin As String, _
           ByVal DatUpl As String, ByVal Mesto As String, ByVal Pecatar As String, ByVal SamoSave As DaNe, ByVal SamoBrisi As DaNe)
        sKojVirman = KojVirman.PP30
        sNalogodavac = ImeNal
        sSmetkaNal = SmetkaNal
        sBankaNal = BankaNal
        sPrimac = ImePrimac
        sSmetkaPrim = SmetkaPrim
        sBankaPrim = BankaPrim
        sCel = Cel
        sIznos = Iznos
        sPovNal = ""
        sPovPrim = ""
        sSifra = Sifra
        sNacin = Nacin
        sDatUpl = DatUpl
        sDatVal = ""
        sMstUpl = Mesto
        sMestoNal = ""
        sMestoPrim = ""
        Stampac = Pecatar

        ' Read before printing because PecatiVirman splits the amount according to this setting.
        DecSep = ZemiVirman.ZemiPret("DecSep")
        ' As in PP, printing needs both SamoSave and SamoBrisi to be Ne.
        If SamoSave = DaNe.Ne Then
            If SamoBrisi = DaNe.Ne Then PecatiOpst()
        End If
    End Sub
    ''' <summary>
    ''' Loads the fonts and positions of the payment-order layout from coordinate table KojaTabela
    ''' into the shared fields. Every position, spacing and size read here is multiplied by 4, so a
    ''' stored position of 25 becomes 100 drawing units; only the font size FontGolem is used
    ''' unscaled. PecatiVirman and PecatiOpst use nothing but what is stored here, so this must run
    ''' before PP, PP30 or PP50 print.
    ''' </summary>
    Public Shared Sub Koordinati(ByVal KojaTabela As Integer)

        ' Base font size, read unscaled; both fonts below take this size.
        fontGolem = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("FontGolem", KojaTabela))
        ' Both fonts take the same size, FontGolem, and replace the defaults declared above. They are made in pixels:
        ' libgdiplus sets a printer page's font at its size in pixels taken as points (4/3 of a size in points).
        fLatinica = New Drawing.Font(ZemiVirman.ZemiKoordVirman("FontLat", KojaTabela).ToString, fontGolem, FontStyle.Regular, GraphicsUnit.Pixel)
        fKirilica = New Drawing.Font(ZemiVirman.ZemiKoordVirman("FontKir", KojaTabela).ToString, fontGolem, FontStyle.Regular, GraphicsUnit.Pixel)

        ' Per-character spacings. A spacing of 0 makes PecatiXY draw the text as one string
        ' instead of one character at a time.
        RastTxt = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("RastTxt", KojaTabela)) * 4
        RastPovik = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("RastPovik", KojaTabela)) * 4
        RastSmetka = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("RastSmetka", KojaTabela)) * 4
        RastIznos = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("RastIznos", KojaTabela)) * 4
        RastDBr = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("RastDBr", KojaTabela)) * 4
        ' Margins added to every position; PecatiVirman also shifts MargVert by BrojNaVirmani form
        ' heights.
        MargHor = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("MargHor", KojaTabela)) * 4
        MargVert = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("MargVert", KojaTabela)) * 4

        ' Form height and width, stored as integers and scaled like the positions.
        VisinaVirman = Konv.TxtVoInt(ZemiVirman.ZemiKoordVirman("VisinaVirman", KojaTabela)) * 4
        SirinaVirman = Konv.TxtVoInt(ZemiVirman.ZemiKoordVirman("SirinaVirman", KojaTabela)) * 4

        iImeNalX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("ImeNalX", KojaTabela)) * 4
        iImeNalY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("ImeNalY", KojaTabela)) * 4
        iMestoNalX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("MestoNalX", KojaTabela)) * 4
        iMestoNalY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("MestoNalY", KojaTabela)) * 4
        iBankaNalX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("BankaNalX", KojaTabela)) * 4
        iBankaNalY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("BankaNalY", KojaTabela)) * 4
        iSmetkaNalX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("SmetkaNalX", KojaTabela)) * 4
        iSmetkaNalY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("SmetkaNalY", KojaTabela)) * 4
        iPovNalX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("PovNalX", KojaTabela)) * 4
        iPovNalY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("PovNalY", KojaTabela)) * 4
        iImePrimX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("ImePrimX", KojaTabela)) * 4
        iImePrimY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("ImePrimY", KojaTabela)) * 4
        iMestoPrimX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("MestoPrimX", KojaTabela)) * 4
        iMestoPrimY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("MestoPrimY", KojaTabela)) * 4
        iBankaPrimX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("BankaPrimX", KojaTabela)) * 4
        iBankaPrimY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("BankaPrimY", KojaTabela)) * 4
        iSmetkaPrimX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("SmetkaPrimX", KojaTabela)) * 4
        iSmetkaPrimY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("SmetkaPrimY", KojaTabela)) * 4
        iPovPrimX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("PovPrimX", KojaTabela)) * 4
        iPovPrimY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("PovPrimY", KojaTabela)) * 4
        iCelX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("CelX", KojaTabela)) * 4
        iCelY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("CelY", KojaTabela)) * 4
        ' Key names do not always match the field names: the payer tax number reads DBrX and DBrY,
        ' and the whole amount reads DenariX and DenariY.
        iDBrNalX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("DBrX", KojaTabela)) * 4
        iDBrNalY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("DBrY", KojaTabela)) * 4
        iIznosX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("DenariX", KojaTabela)) * 4
        iIznosY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("DenariY", KojaTabela)) * 4
        iPariX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("PariX", KojaTabela)) * 4
        iPariY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("PariY", KojaTabela)) * 4
        iDatUplX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("DatUplX", KojaTabela)) * 4
        iDatUplY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("DatUplY", KojaTabela)) * 4
        iDatValX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("DatValX", KojaTabela)) * 4
        iDatValY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("DatValY", KojaTabela)) * 4
        ' The place of payment reads MstUplX and MstUplY.
        iMestoX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("MstUplX", KojaTabela)) * 4
        iMestoY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("MstUplY", KojaTabela)) * 4
        iSifraX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("SifraX", KojaTabela)) * 4
        iSifraY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("SifraY", KojaTabela)) * 4
        iNacinX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("NacinX", KojaTabela)) * 4
        iNacinY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("NacinY", KojaTabela)) * 4
        ' The a, b and c parts of Upl and Bug, and the a and b parts of Prih, each get their own
        ' position, so PecatiVirman can draw them into separate boxes.
        iUplaX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("UplSmaX", KojaTabela)) * 4
        iUplaY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("UplSmaY", KojaTabela)) * 4
        iUplbX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("UplSmbX", KojaTabela)) * 4
        iUplbY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("UplSmbY", KojaTabela)) * 4
        iUplcX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("UplSmcX", KojaTabela)) * 4
        iUplcY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("UplSmcY", KojaTabela)) * 4
        iBugaX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("BugSmaX", KojaTabela)) * 4
        iBugaY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("BugSmaY", KojaTabela)) * 4
        iBugbX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("BugSmbX", KojaTabela)) * 4
        iBugbY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("BugSmbY", KojaTabela)) * 4
        iBugcX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("BugSmcX", KojaTabela)) * 4
        iBugcY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("BugSmcY", KojaTabela)) * 4
        iPrihaX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("PrihSmaX", KojaTabela)) * 4
        iPrihaY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("PrihSmaY", KojaTabela)) * 4
        iPrihbX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("PrihSmbX", KojaTabela)) * 4
        iPrihbY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("PrihSmbY", KojaTabela)) * 4
        ' Positions used only by the PP40 layout: the separately passed payee name and BrLK.
        iImePrimacX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("ImePrimacX", KojaTabela)) * 4
        iImePrimacY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("ImePrimacY", KojaTabela)) * 4
        iBrLKX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("BrLKX", KojaTabela)) * 4
        iBrLKY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordVirman("BrLKY", KojaTabela)) * 4

    End Sub

    ''' <summary>
    ''' Loads the second form's positions. KojObr 1450 reads table 0 and fills the fields of that
    ''' layout; any other value reads table 1 and fills the other layout's fields. The printer name
    ''' always comes from table 0. As in Koordinati, every position is multiplied by 4.
    ''' </summary>
    Private Shared Sub KoordDozn(ByVal KojObr As Integer)
        StampDoznaka = Konv.ObjVoStr(ZemiVirman.ZemiKoordDoznaka("Stampac", 0))
        ' MargX through NacPlakY are read in both branches; the rest belong to one layout only and
        ' are left unchanged by the other branch.
        If KojObr = 1450 Then
            MargX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("MargX", 0)) * 4
            MargY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("MargY", 0)) * 4
            KomintX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("KomintX", 0)) * 4
            KomintY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("KomintY", 0)) * 4
            KMBrX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("KMBrX", 0)) * 4
            KMBrY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("KMBrY", 0)) * 4
            BankaX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("BankaX", 0)) * 4
            BankaY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("BankaY", 0)) * 4
            BMBrX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("BMBrX", 0)) * 4
            BMBrY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("BMBrY", 0)) * 4
            VkIzn2X = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("VkIzn2X", 0)) * 4
            VkIzn2Y = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("VkIzn2Y", 0)) * 4
            ZabeleskaX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("ZabeleskaX", 0)) * 4
            ZabeleskaY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("ZabeleskaY", 0)) * 4
            KojaBankaX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("KojaBankaX", 0)) * 4
            KojaBankaY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("KojaBankaY", 0)) * 4
            DatValX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("DatValX", 0)) * 4
            DatValY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("DatValY", 0)) * 4
            NacPlakX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("NacPlakX", 0)) * 4
            NacPlakY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("NacPlakY", 0)) * 4
            NalogOpisX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("NalogOpisX", 0)) * 4
            NalogOpisY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("NalogOpisY", 0)) * 4
            NalogBrojX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("NalogBrojX", 0)) * 4
            NalogBrojY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("NalogBrojY", 0)) * 4
            NacSifX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("NacSifX", 0)) * 4
            NacSifY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("NacSifY", 0)) * 4
            VoKoristX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("VoKoristX", 0)) * 4
            VoKoristY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("VoKoristY", 0)) * 4
            VoKoristSifX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("VoKoristSifX", 0)) * 4
            VoKoristSifY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("VoKoristSifY", 0)) * 4
            KojaBankaSifX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("KojaBankaSifX", 0)) * 4
            KojaBankaSifY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("KojaBankaSifY", 0)) * 4
            KojaValX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("KojaValX", 0)) * 4
            KojaValY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("KojaValY", 0)) * 4
            ImeValX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("ImeValX", 0)) * 4
            ImeValY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("ImeValY", 0)) * 4
            VkIzn1X = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("VkIzn1X", 0)) * 4
            VkIzn1Y = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("VkIzn1Y", 0)) * 4
            SifOsnX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("SifOsnX", 0)) * 4
            SifOsnY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("SifOsnY", 0)) * 4
            BrDokX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("BrDokX", 0)) * 4
            BrDokY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("BrDokY", 0)) * 4
            OpisTrX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("OpisTrX", 0)) * 4
            OpisTrY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("OpisTrY", 0)) * 4
            IznX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("IznX", 0)) * 4
            IznY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("IznY", 0)) * 4
            ' Vertical step between the five item rows of layout 1450.
            StavkiOff = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("StavkiOff", 0)) * 4
        Else
            MargX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("MargX", 1)) * 4
            MargY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("MargY", 1)) * 4
            KomintX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("KomintX", 1)) * 4
            KomintY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("KomintY", 1)) * 4
            KMBrX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("KMBrX", 1)) * 4
            KMBrY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("KMBrY", 1)) * 4
            BankaX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("BankaX", 1)) * 4
            BankaY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("BankaY", 1)) * 4
            BMBrX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("BMBrX", 1)) * 4
            BMBrY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("BMBrY", 1)) * 4
            VkIzn2X = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("VkIzn2X", 1)) * 4
            VkIzn2Y = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("VkIzn2Y", 1)) * 4
            ZabeleskaX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("ZabeleskaX", 1)) * 4
            ZabeleskaY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("ZabeleskaY", 1)) * 4
            KojaBankaX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("KojaBankaX", 1)) * 4
            KojaBankaY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("KojaBankaY", 1)) * 4
            DatValX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("DatValX", 1)) * 4
            DatValY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("DatValY", 1)) * 4
            NacPlakX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("NacPlakX", 1)) * 4
            NacPlakY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("NacPlakY", 1)) * 4
            PodFirmaX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("PodFirmaX", 1)) * 4
            PodFirmaY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("PodFirmaY", 1)) * 4
            MestoX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("MestoX", 1)) * 4
            MestoY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("MestoY", 1)) * 4
            DatumX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("DatumX", 1)) * 4
            DatumY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("DatumY", 1)) * 4
            BrAkrX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("BrAkrX", 1)) * 4
            BrAkrY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("BrAkrY", 1)) * 4
            VoX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("VoX", 1)) * 4
            VoY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("VoY", 1)) * 4
            NeOtpAkrX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("NeOtpAkrX", 1)) * 4
            NeOtpAkrY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("NeOtpAkrY", 1)) * 4
            OtpAkrX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("OtpAkrX", 1)) * 4
            OtpAkrY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("OtpAkrY", 1)) * 4
            NePrenAkrX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("NePrenAkrX", 1)) * 4
            NePrenAkrY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("NePrenAkrY", 1)) * 4
            PrenAkrX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("PrenAkrX", 1)) * 4
            PrenAkrY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("PrenAkrY", 1)) * 4
            NeKonfAkrX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("NeKonfAkrX", 1)) * 4
            NeKonfAkrY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("NeKonfAkrY", 1)) * 4
            KonfAkrX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("KonfAkrX", 1)) * 4
            KonfAkrY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("KonfAkrY", 1)) * 4
            ImeKorX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("ImeKorX", 1)) * 4
            ImeKorY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("ImeKorY", 1)) * 4
            SoStoX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("SoStoX", 1)) * 4
            SoStoY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("SoStoY", 1)) * 4
            ' Horizontal step between the checkboxes of one choice; pdekl_PrintPage adds it once
            ' or twice depending on the flag value.
            SoStoHOff = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("SoStoHOff", 1)) * 4
            MestoTovX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("MestoTovX", 1)) * 4
            MestoTovY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("MestoTovY", 1)) * 4
            NajkasnoDoX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("NajkasnoDoX", 1)) * 4
            NajkasnoDoY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("NajkasnoDoY", 1)) * 4
            PrevozDoX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("PrevozDoX", 1)) * 4
            PrevozDoY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("PrevozDoY", 1)) * 4
            DelumnoX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("DelumnoX", 1)) * 4
            DelumnoY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("DelumnoY", 1)) * 4
            DelumnoHOff = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("DelumnoHOff", 1)) * 4
            PretovarX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("PretovarX", 1)) * 4
            PretovarY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("PretovarY", 1)) * 4
            PretovarHOff = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("PretovarHOff", 1)) * 4
            NacPlakHOff = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("NacPlakHOff", 1)) * 4
            PrezDokX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("PrezDokX", 1)) * 4
            PrezDokY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("PrezDokY", 1)) * 4
            StrJazX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("StrJazX", 1)) * 4
            StrJazY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("StrJazY", 1)) * 4
            FOBX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("FOBX", 1)) * 4
            FOBY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("FOBY", 1)) * 4
            FOBVOff = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("FOBVOff", 1)) * 4
            DenaRokX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("DenaRokX", 1)) * 4
            DenaRokY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("DenaRokY", 1)) * 4
            NalKorX = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("NalKorX", 1)) * 4
            NalKorY = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("NalKorY", 1)) * 4
            NalKorHOff = Konv.TxtVoSingle(ZemiVirman.ZemiKoordDoznaka("NalKorHOff", 1)) * 4
        End If

    End Sub
    ''' <summary>
    ''' Starts the print job for a payment order. Print raises PrintPage on this thread and returns
    ''' after pd_PrintPage has drawn the page, so the shared fields must already hold the values
    ''' when this is called.
    ''' </summary>
    Private Shared Sub PecatiOpst()
        Dim aController As New Printing.StandardPrintController
        ' A document is created only while BrojNaVirmani is 0; otherwise the existing instance is
        ' reused together with its settings, and assigning a new instance rewires pd_PrintPage
        ' through WithEvents.
        If BrojNaVirmani = 0 Then
            pd = New Printing.PrintDocument
        End If
        Dim psz As New Printing.PaperSize("Custom Paper Size", SirinaVirman, VisinaVirman)
        With pd
            .PrintController = aController
            ' The printer name comes from the Pecatar argument of the entry point that set
            ' Stampac.
            .PrinterSettings.PrinterName = Stampac
            .Print()
        End With

    End Sub

    ''' <summary>
    ''' Draws the single payment order and ends the job after one page.
    ''' </summary>
    Public Shared Sub pd_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pd.PrintPage
        PecatiVirman(e)
        e.HasMorePages = False
    End Sub

    ''' <summary>
    ''' Splits the amount into a whole part and decimals, shifts the layout down by the forms
    ''' already on the page, then draws the fields that the current form kind uses. Each field goes
    ''' through PecatiXY with its position plus the margins, its spacing and a font: names and free
    ''' text in fKirilica, and accounts, codes, amounts and dates in fLatinica.
    ''' </summary>
    Private Shared Sub PecatiVirman(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim sPari As String
        ' With a non-blank separator, "1234,56" gives sPari ",56" and sIznos "1234". With a blank
        ' one, "1.500" loses its dot to become "1500", giving sPari "00" and sIznos "15". An
        ' amount of two characters or fewer prints nothing.
        If Len(sIznos) > 2 Then
            If DecSep.Trim <> "" Then
                sPari = Right(sIznos, 3)
                sIznos = Left(sIznos, Len(sIznos) - 3)
            Else
                sIznos = Replace(sIznos, ".", "")
                sPari = Right(sIznos, 2)
                sIznos = Left(sIznos, Len(sIznos) - 2)
            End If
        Else
            sPari = "" : sIznos = ""
        End If

        ' The shift is stored in MargVert itself and lasts until Koordinati reloads it; with
        ' BrojNaVirmani 1 and VisinaVirman 400, every field moves 400 units down.
        MargVert += BrojNaVirmani * VisinaVirman
        ' The value date is drawn only on PP30 and PP50, and the payee name and place are drawn on
        ' every form kind except PP40.
        If sKojVirman = KojVirman.PP30 Or sKojVirman = KojVirman.PP50 Then PecatiXY(iDatValX + MargHor, iDatValY + MargVert, SrediDatum(sDatVal), RastPovik, fLatinica, e, DaNe.Ne)
        PecatiXY(iImeNalX + MargHor, iImeNalY + MargVert, sNalogodavac, RastTxt, fKirilica, e, DaNe.Ne)
        If sKojVirman <> KojVirman.PP40 Then PecatiXY(iImePrimX + MargHor, iImePrimY + MargVert, sPrimac, RastTxt, fKirilica, e, DaNe.Ne)
        PecatiXY(iMestoNalX + MargHor, iMestoNalY + MargVert, sMestoNal, RastTxt, fKirilica, e, DaNe.Ne)
        If sKojVirman <> KojVirman.PP40 Then PecatiXY(iMestoPrimX + MargHor, iMestoPrimY + MargVert, sMestoPrim, RastTxt, fKirilica, e, DaNe.Ne)
        ' Each kind draws its own set: PP30 both accounts, both banks and both reference numbers;
        ' PP50 adds the payer tax number and the split Upl, Bug and Prih boxes; PP10 only the
        ' payee account; PP40 the payer account and BrLK.
        If sKojVirman = KojVirman.PP30 Then
            PecatiXY(iSmetkaNalX + MargHor, iSmetkaNalY + MargVert, BezCrti(sSmetkaNal), RastSmetka, fLatinica, e, DaNe.Ne)
            PecatiXY(iSmetkaPrimX + MargHor, iSmetkaPrimY + MargVert, BezCrti(sSmetkaPrim), RastSmetka, fLatinica, e, DaNe.Ne)
            PecatiXY(iBankaNalX + MargHor, iBankaNalY + MargVert, sBankaNal, RastTxt, fKirilica, e, DaNe.Ne)
            PecatiXY(iBankaPrimX + MargHor, iBankaPrimY + MargVert, sBankaPrim, RastTxt, fKirilica, e, DaNe.Ne)
            ' The purpose on PP30 uses spacing 0 with the box flag, so PecatiXY wraps it inside a
            ' fixed box. The other kinds pass RastTxt, which draws the purpose character by
            ' character whenever RastTxt is not zero.
            PecatiXY(iCelX + MargHor, iCelY + MargVert, sCel, 0, fKirilica, e, DaNe.Da)
            PecatiXY(iIznosX + MargHor, iIznosY + MargVert, sIznos, RastIznos, fLatinica, e, DaNe.Ne)
            PecatiXY(iPariX + MargHor, iPariY + MargVert, sPari, RastIznos, fLatinica, e, DaNe.Ne)
            PecatiXY(iPovNalX + MargHor, iPovNalY + MargVert, sPovNal, RastPovik, fKirilica, e, DaNe.Ne)
            PecatiXY(iPovPrimX + MargHor, iPovPrimY + MargVert, sPovPrim, RastPovik, fKirilica, e, DaNe.Ne)
            PecatiXY(iSifraX + MargHor, iSifraY + MargVert, sSifra, RastSmetka, fLatinica, e, DaNe.Ne)
            PecatiXY(iNacinX + MargHor, iNacinY + MargVert, sNacin, RastSmetka, fLatinica, e, DaNe.Ne)
        ElseIf sKojVirman = KojVirman.PP50 Then
            PecatiXY(iBankaNalX + MargHor, iBankaNalY + MargVert, sBankaNal, RastTxt, fKirilica, e, DaNe.Ne)
            PecatiXY(iBankaPrimX + MargHor, iBankaPrimY + MargVert, sBankaPrim, RastTxt, fKirilica, e, DaNe.Ne)
            PecatiXY(iSmetkaNalX + MargHor, iSmetkaNalY + MargVert, BezCrti(sSmetkaNal), RastSmetka, fLatinica, e, DaNe.Ne)
            PecatiXY(iSmetkaPrimX + MargHor, iSmetkaPrimY + MargVert, BezCrti(sSmetkaPrim), RastSmetka, fLatinica, e, DaNe.Ne)
            PecatiXY(iDBrNalX + MargHor, iDBrNalY + MargVert, sDBRNal, RastSmetka, fLatinica, e, DaNe.Ne)
            PecatiXY(iIznosX + MargHor, iIznosY + MargVert, sIznos, RastIznos, fLatinica, e, DaNe.Ne)
            PecatiXY(iPariX + MargHor, iPariY + MargVert, sPari, RastIznos, fLatinica, e, DaNe.Ne)
            PecatiXY(iPovNalX + MargHor, iPovNalY + MargVert, sPovNal, RastPovik, fKirilica, e, DaNe.Ne)
            PecatiXY(iUplaX + MargHor, iUplaY + MargVert, sUplSma, RastDBr, fLatinica, e, DaNe.Ne)
            PecatiXY(iUplbX + MargHor, iUplbY + MargVert, sUplSmb, RastDBr, fLatinica, e, DaNe.Ne)
            PecatiXY(iUplcX + MargHor, iUplcY + MargVert, sUplSmc, RastDBr, fLatinica, e, DaNe.Ne)
            PecatiXY(iCelX + MargHor, iCelY + MargVert, sCel, RastTxt, fKirilica, e, DaNe.Da)
            PecatiXY(iBugaX + MargHor, iBugaY + MargVert, sBugSma, RastDBr, fLatinica, e, DaNe.Ne)
            PecatiXY(iBugbX + MargHor, iBugbY + MargVert, sBugSmb, RastDBr, fLatinica, e, DaNe.Ne)
            PecatiXY(iBugcX + MargHor, iBugcY + MargVert, sBugSmc, RastDBr, fLatinica, e, DaNe.Ne)
            PecatiXY(iPrihaX + MargHor, iPrihaY + MargVert, sPrihSma, RastDBr, fLatinica, e, DaNe.Ne)
            PecatiXY(iPrihbX + MargHor, iPrihbY + MargVert, sPrihSmb, RastDBr, fLatinica, e, DaNe.Ne)
            PecatiXY(iNacinX + MargHor, iNacinY + MargVert, sNacin, RastSmetka, fLatinica, e, DaNe.Ne)

        ElseIf sKojVirman = KojVirman.PP10 Then
            PecatiXY(iBankaNalX + MargHor, iBankaNalY + MargVert, sBankaNal, RastTxt, fKirilica, e, DaNe.Ne)
            PecatiXY(iBankaPrimX + MargHor, iBankaPrimY + MargVert, sBankaPrim, RastTxt, fKirilica, e, DaNe.Ne)
            PecatiXY(iPovNalX + MargHor, iPovNalY + MargVert, sPovNal, RastPovik, fKirilica, e, DaNe.Ne)
            PecatiXY(iSmetkaPrimX + MargHor, iSmetkaPrimY + MargVert, BezCrti(sSmetkaPrim), RastSmetka, fLatinica, e, DaNe.Ne)
            PecatiXY(iCelX + MargHor, iCelY + MargVert, sCel, RastTxt, fKirilica, e, DaNe.Da)
            PecatiXY(iIznosX + MargHor, iIznosY + MargVert, sIznos, RastIznos, fLatinica, e, DaNe.Ne)
            PecatiXY(iPariX + MargHor, iPariY + MargVert, sPari, RastIznos, fLatinica, e, DaNe.Ne)
            PecatiXY(iSifraX + MargHor, iSifraY + MargVert, sSifra, RastSmetka, fLatinica, e, DaNe.Ne)
            PecatiXY(iNacinX + MargHor, iNacinY + MargVert, sNacin, RastSmetka, fLatinica, e, DaNe.Ne)
        ElseIf sKojVirman = KojVirman.PP40 Then
            ' PP40 prints the separately passed payee name and BrLK instead of the looked-up payee
            ' fields.
            PecatiXY(iImePrimacX + MargHor, iImePrimacY + MargVert, sImePrim, RastTxt, fKirilica, e, DaNe.Ne)
            PecatiXY(iSmetkaNalX + MargHor, iSmetkaNalY + MargVert, BezCrti(sSmetkaNal), RastSmetka, fLatinica, e, DaNe.Ne)
            PecatiXY(iBrLKX + MargHor, iBrLKY + MargVert, sBrLK, RastTxt, fLatinica, e, DaNe.Ne)
            PecatiXY(iPovNalX + MargHor, iPovNalY + MargVert, sPovNal, RastPovik, fKirilica, e, DaNe.Ne)
            PecatiXY(iIznosX + MargHor, iIznosY + MargVert, sIznos, RastIznos, fLatinica, e, DaNe.Ne)
            PecatiXY(iPariX + MargHor, iPariY + MargVert, sPari, RastIznos, fLatinica, e, DaNe.Ne)
            PecatiXY(iCelX + MargHor, iCelY + MargVert, sCel, RastTxt, fKirilica, e, DaNe.Da)
            PecatiXY(iSifraX + MargHor, iSifraY + MargVert, sSifra, RastSmetka, fLatinica, e, DaNe.Ne)
        End If

        ' The payment date, with separators removed by SrediDatum, and the place of payment are
        ' drawn on every form kind.
        PecatiXY(iDatUplX + MargHor, iDatUplY + MargVert, SrediDatum(sDatUpl), RastPovik, fLatinica, e, DaNe.Ne)
        PecatiXY(iMestoX + MargHor, iMestoY + MargVert, sMstUpl, RastTxt, fKirilica, e, DaNe.Ne)
    End Sub

    ''' <summary>
    ''' Draws one field. With spacing iRast 0 the text is drawn whole; otherwise each character is
    ''' drawn separately and moved right by iRast, so "ABC" at x 100 with spacing 12 puts A at 100,
    ''' B at 112 and C at 124. The rect flag matters only when the spacing is 0.
    ''' </summary>
    Private Shared Sub PecatiXY(ByVal x As Single, ByVal y As Single, ByVal sText As String, ByVal iRast As Single, ByVal fKojFont As Drawing.Font, ByVal e As System.Drawing.Printing.PrintPageEventArgs, rect As DaNe)
        ' Fixed box at the purpose position, 268 by 40 units, used for wrapped text when rect is
        ' Da.
        Dim x1 As Single = iCelX + MargHor, y1 As Single = iCelY + MargVert,
            sirina As Single = 268, visina As Single = 40, rct As New Drawing.RectangleF(x1, y1, sirina, visina)
        ' Fixed box at the amount position, 185 by 19 units, in which text starting with a space
        ' or an asterisk is right-aligned.
        Dim rect2 As New Drawing.RectangleF(iIznosX + MargHor, iIznosY + MargVert, 185, 19)
        ' NoClip: libgdiplus clips the boxed text on a printer page at another scale than it draws it, so nothing shows.
        Dim formatd As New Drawing.StringFormat(Drawing.StringFormatFlags.NoClip)
        Dim formatl As New Drawing.StringFormat(Drawing.StringFormatFlags.NoClip)
        Dim sVr As String = sText, iX As Single = xKoord, iZ As Integer
        Dim sVr1 As String = sText
        Dim siz As New Drawing.SizeF
        siz = e.Graphics.MeasureString(sVr1, fKojFont)
        ' Near alignment is used for wrapped text in the purpose box, and Far for right-aligned
        ' amounts.
        formatl.Alignment = Drawing.StringAlignment.Near
        formatd.Alignment = StringAlignment.Far

        sVr = sText
        yKoord = y
        xKoord = x
        iX = x
        sRast = iRast
        Try
            If sRast = 0 Then
                ' Each draw checks that the named printer is valid; if it is not, a message is
                ' shown and nothing is drawn, but the page goes on.
                If pd.PrinterSettings.IsValid Then
                    ' A leading space or asterisk sends the text into the right-aligned amount
                    ' box, whatever position was passed.
                    If Left(sText, 1) = " " Or Left(sText, 1) = "*" Then
                        e.Graphics.DrawString(sText, fKojFont, Drawing.Brushes.Black, rect2, formatd)
                    Else
                        If rect = DaNe.Ne Then
                            e.Graphics.DrawString(sText, fKojFont, Drawing.Brushes.Black, xKoord, yKoord)
                        Else
                            e.Graphics.DrawString(sText, fKojFont, Drawing.Brushes.Black, rct, formatl)
                        End If
                    End If
                Else
                    Msg.Por("PecNotOK")
                End If
            Else
                ' Len of an empty or Nothing text is 0, so the loop draws nothing for it.
                For iZ = 1 To Len(sText)
                    ' Characters are taken from sVr, the unchanged copy, because sText is reused
                    ' to hold the single character.
                    sText = Mid(sVr, iZ, 1)
                    xKoord = iX + (iZ - 1) * sRast
                    If pd.PrinterSettings.IsValid Then
                        e.Graphics.DrawString(sText, fKojFont, Drawing.Brushes.Black, xKoord, yKoord)
                    Else
                        Msg.Por("PecNotOK")
                    End If
                Next
            End If
        Catch ex As Exception
            ' On a drawing error, the shared position and spacing are reset and the error is shown
            ' with its own caption; the page continues with the next field.
            xKoord = 0 : yKoord = 0 : sRast = 0 : sText = ""
            MessageBox.Show(ex.Message, "Greska vo pecatenje")
        End Try
        ' Reset after every call so the next field starts from its own position and spacing.
        xKoord = 0 : yKoord = 0 : sRast = 0 : sText = ""
    End Sub

    ''' <summary>
    ''' Trims the value and removes dashes, so "123-456-78" becomes "12345678". An empty input
    ''' leaves the result unassigned, so the function returns Nothing, which draws nothing and
    ''' compares equal to an empty string in VB.
    ''' </summary>
    Private Shared Function BezCrti(ByVal sZiro As String) As String
        If sZiro = "" Then
        Else : BezCrti = Replace(sZiro.Trim, "-", "")
        End If
    End Function

    ''' <summary>
    ''' Removes slashes and dots, so a date in the form dd.MM.yyyy becomes eight digits that fit
    ''' digit boxes when drawn with spacing. Empty input returns Nothing, as in BezCrti.
    ''' </summary>
    Private Shared Function SrediDatum(ByVal sDatum As String) As String
        If sDatum = "" Then
        Else
            SrediDatum = Replace(sDatum, "/", "")
            SrediDatum = Replace(SrediDatum, ".", "")
        End If
    End Function

    ''' <summary>
    ''' Prints the second form for the given number. It loads the positions for layout KojObr, reads
    ''' one row from pl_Pecati_Doznaka, and expands the client and bank codes into multi-line
    ''' blocks. It then prints on the printer named in coordinate table 0. When the procedure
    ''' returns no row, nothing is printed.
    ''' </summary>
    Public Shared Sub PecDoznaka(ByVal BrDoznaka As String, ByVal KojObr As Integer)
        Dim sqlDeklar As New SqlClient.SqlCommand, DataRdrDekl As SqlClient.SqlDataReader, ImaVrakaDekl As Boolean
        Dim Komint As BazaKomint, Banka As BazaKomint, GreskiPodigni As Greski
        Dim SpName As String = "pl_Pecati_Doznaka", DatDosp As Date
        KojaDoznaka = KojObr
        ' KojaDoznaka keeps the layout for the print handler, which runs later inside Print.
        KoordDozn(KojObr)
        With sqlDeklar
            .Connection = cn
            ' The command timeout comes from TekOpc.TimeOutGolem instead of the default.
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .CommandText = SpName
            .Parameters.Clear()
            ' The number is converted to an integer before it is sent.
            .Parameters.Add(New SqlClient.SqlParameter("@Broj_Doznaka", Konv.ObjVoInt(BrDoznaka)))
            DataRdrDekl = .ExecuteReader
        End With
        ImaVrakaDekl = False
        ' Only the first row is read; any further rows are ignored.
        If DataRdrDekl.Read Then
            ImaVrakaDekl = True
            SifKup = Konv.ObjVoStr(DataRdrDekl("Sif_Nalogodav"))
            SifBanka = Konv.ObjVoStr(DataRdrDekl("Sif_Banka"))
            NalogOpis = Konv.ObjVoStr(DataRdrDekl("Nalog_Opis"))
            NalogBroj = Konv.ObjVoStr(DataRdrDekl("Nalog_Broj"))
            NacPlak = Konv.ObjVoStr(DataRdrDekl("Nac_Plak"))
            NacSif = Konv.ObjVoStr(DataRdrDekl("Nac_Plak_Sifra"))
            VoKorist = Konv.ObjVoStr(DataRdrDekl("Vo_Korist"))
            VoKoristSif = Konv.ObjVoStr(DataRdrDekl("Vo_Korist_Sifra"))
            KojaBanka = Konv.ObjVoStr(DataRdrDekl("Koja_Banka"))
            KojaBankaSif = Konv.ObjVoStr(DataRdrDekl("Koja_Banka_Sifra"))
            KojaVal = Konv.ObjVoStr(DataRdrDekl("KojaVal"))
            DatDosp = Konv.ObjVoDate(DataRdrDekl("Dat_Dosp"))
            ' DatVal, MDatum, RokDo and NajkasnoDo are formatted as dd.MM.yyyy text for printing,
            ' while DatDosp keeps the converted Date.
            DatVal = Format(DataRdrDekl("Dat_Dosp"), "dd.MM.yyyy")
            SifOsn1 = Konv.ObjVoStr(DataRdrDekl("Sif_Osn1"))
            SifOsn2 = Konv.ObjVoStr(DataRdrDekl("Sif_Osn2"))
            SifOsn3 = Konv.ObjVoStr(DataRdrDekl("Sif_Osn3"))
            SifOsn4 = Konv.ObjVoStr(DataRdrDekl("Sif_Osn4"))
            SifOsn5 = Konv.ObjVoStr(DataRdrDekl("Sif_Osn5"))
            BrDok1 = Konv.ObjVoStr(DataRdrDekl("Br_Dok1"))
            BrDok2 = Konv.ObjVoStr(DataRdrDekl("Br_Dok2"))
            BrDok3 = Konv.ObjVoStr(DataRdrDekl("Br_Dok3"))
            BrDok4 = Konv.ObjVoStr(DataRdrDekl("Br_Dok4"))
            BrDok5 = Konv.ObjVoStr(DataRdrDekl("Br_Dok5"))
            OpisTr1 = Konv.ObjVoStr(DataRdrDekl("Opis_Tr1"))
            OpisTr2 = Konv.ObjVoStr(DataRdrDekl("Opis_Tr2"))
            OpisTr3 = Konv.ObjVoStr(DataRdrDekl("Opis_Tr3"))
            OpisTr4 = Konv.ObjVoStr(DataRdrDekl("Opis_Tr4"))
            OpisTr5 = Konv.ObjVoStr(DataRdrDekl("Opis_Tr5"))
            ' Decimal keeps the total in pdekl_PrintPage exact to the cent.
            Izn(0) = Konv.ObjVoDec(DataRdrDekl("Izn_Val1"))
            Izn(1) = Konv.ObjVoDec(DataRdrDekl("Izn_Val2"))
            Izn(2) = Konv.ObjVoDec(DataRdrDekl("Izn_Val3"))
            Izn(3) = Konv.ObjVoDec(DataRdrDekl("Izn_Val4"))
            Izn(4) = Konv.ObjVoDec(DataRdrDekl("Izn_Val5"))
            Zabeleska = Konv.ObjVoStr(DataRdrDekl("Zabeleska"))
            PodFirma = Konv.ObjVoStr(DataRdrDekl("Pod_Firma"))
            Mesto = Konv.ObjVoStr(DataRdrDekl("Mesto"))
            MDatum = Format(DataRdrDekl("Datum"), "dd.MM.yyyy")
            BrAkr = Konv.ObjVoStr(DataRdrDekl("Br_Akr"))
            RokDo = Format(DataRdrDekl("Rok_Do"), "dd.MM.yyyy")
            Vo = Konv.ObjVoStr(DataRdrDekl("Vo"))
            NeOtpAkr = Konv.ObjVoStr(DataRdrDekl("NeOtpAkr"))
            OtpAkr = Konv.ObjVoStr(DataRdrDekl("OtpAkr"))
            NePrenAkr = Konv.ObjVoStr(DataRdrDekl("NePrenAkr"))
            PrenAkr = Konv.ObjVoStr(DataRdrDekl("PrenAkr"))
            NeKonfAkr = Konv.ObjVoStr(DataRdrDekl("NeKonfAkr"))
            KonfAkr = Konv.ObjVoStr(DataRdrDekl("KonfAkr"))
            StrBanka = Konv.ObjVoStr(DataRdrDekl("StrBanka"))
            SoSto = Konv.ObjVoStr(DataRdrDekl("So_Sto"))
            ImeKor = Konv.ObjVoStr(DataRdrDekl("ImeKor"))
            MestoTov = Konv.ObjVoStr(DataRdrDekl("MestoTov"))
            NajkasnoDo = Format(DataRdrDekl("NajkasnoDo"), "dd.MM.yyyy")
            PrevozDo = Konv.ObjVoStr(DataRdrDekl("Prevoz_Do"))
            Delumno = Konv.ObjVoStr(DataRdrDekl("Delumno"))
            Pretovar = Konv.ObjVoStr(DataRdrDekl("Pretovar"))
            Nac_Plak = Konv.ObjVoStr(DataRdrDekl("NacPlak"))
            PrezDok = Konv.ObjVoStr(DataRdrDekl("Prez_Dok"))
            StrJaz = Konv.ObjVoStr(DataRdrDekl("StrJaz"))
            FOB = Konv.ObjVoStr(DataRdrDekl("FOB"))
            CF = Konv.ObjVoStr(DataRdrDekl("C_F"))
            CIF = Konv.ObjVoStr(DataRdrDekl("CIF"))
            DenaRok = Konv.ObjVoStr(DataRdrDekl("Dena_Rok"))
            NalKor = Konv.ObjVoStr(DataRdrDekl("Proviz_Tr_Str"))
            PosZabel = Konv.ObjVoStr(DataRdrDekl("Pos_Zabel"))
        End If
        ' The reader is closed before the lookups below, because they use the shared connection
        ' and a SqlConnection normally allows only one open reader at a time.
        DataRdrDekl.Close()
        If ImaVrakaDekl = True Then
            Komint = New BazaKomint
            ' On success, the client code is replaced by a block built in this order: the name;
            ' the address on a new line; ", " with the post code; a space with the place; and the
            ' tax number on a new line. Each part is added only when it is not blank. If the
            ' lookup fails, the raw code is printed.
            If Komint.Podigni(SifKup, PodigniOpcii.Postoecki, GreskiPodigni) Then
                SifKup = Komint.Ime_Komint.Trim
                If Komint.Adresa.Trim <> "" Then SifKup &= vbNewLine & Komint.Adresa.Trim
                If Komint.Posta.Trim <> "" Then SifKup &= ", " & Komint.Posta.Trim
                If Komint.Mesto.Trim <> "" Then SifKup &= " " & Komint.Mesto.Trim
                If Komint.Danocen.Trim <> "" Then SifKup &= vbNewLine & Komint.Danocen.Trim
            End If
            ' The bank is looked up as a client record as well and formatted the same way.
            Banka = New BazaKomint
            If Banka.Podigni(SifBanka, PodigniOpcii.Postoecki, GreskiPodigni) Then
                SifBanka = Banka.Ime_Komint.Trim
                If Banka.Adresa.Trim <> "" Then SifBanka &= vbNewLine & Banka.Adresa.Trim
                If Banka.Posta.Trim <> "" Then SifBanka &= ", " & Banka.Posta.Trim
                If Banka.Mesto.Trim <> "" Then SifBanka &= " " & Banka.Mesto.Trim
                If Banka.Danocen.Trim <> "" Then SifBanka &= vbNewLine & Banka.Danocen.Trim
            End If
            PecatiOpstDekl()
        End If
    End Sub
    ''' <summary>
    ''' Creates a new document on every call and prints on StampDoznaka, which KoordDozn set;
    ''' pdekl_PrintPage draws the page during Print.
    ''' </summary>
    Private Shared Sub PecatiOpstDekl()
        Dim aController As New Printing.StandardPrintController
        pdekl = New Printing.PrintDocument
        Dim psz As New Printing.PaperSize("Custom Paper Size", SirinaVirman, VisinaVirman)
        With pdekl
            .PrintController = aController
            .PrinterSettings.PrinterName = StampDoznaka
            .Print()
        End With
    End Sub

    ''' <summary>
    ''' Draws the second form, with the layout chosen by KojaDoznaka. Layout 1450 prints five item
    ''' rows of codes, document numbers, descriptions and amounts, plus a total. Any other value
    ''' prints the other layout's text fields and marks choices with an X. Fonts are created here
    ''' and disposed at the end.
    ''' </summary>
    Private Shared Sub pdekl_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pdekl.PrintPage
        Dim fontVr As New Drawing.Font("Tahoma", 11, FontStyle.Regular)
        Dim fontPopNum As New Drawing.Font("Tahoma", 10, FontStyle.Regular)
        Dim fontVrBold As New Drawing.Font("Tahoma", 11, FontStyle.Bold)
        Dim fontVrButo As New Drawing.Font("Tahoma", 9, FontStyle.Regular)
        Dim formatd As New Drawing.StringFormat, ifL As Integer, Toponim As String(), VkIzn As Decimal
        Dim i As Integer
        ' Total of the five line amounts, used by both layouts and drawn only when it is not zero.
        VkIzn = Izn(0) + Izn(1) + Izn(2) + Izn(3) + Izn(4)

        formatd.Alignment = Drawing.StringAlignment.Far
        ' SifBanka, MBrKup and MBrBan are drawn in both layouts, each at its position plus the
        ' margins.
        e.Graphics.DrawString(SifBanka, fontVr, Drawing.Brushes.Black, MargX + BankaX, MargY + BankaY)
        e.Graphics.DrawString(MBrKup, fontVr, Drawing.Brushes.Black, MargX + KMBrX, MargY + KMBrY)
        e.Graphics.DrawString(MBrBan, fontVr, Drawing.Brushes.Black, MargX + BMBrX, MargY + BMBrY)

        If KojaDoznaka = 1450 Then
            ' Fixed text "01" placed 100 units right of and 32 units above the BMBr position.
            e.Graphics.DrawString("01", fontVr, Drawing.Brushes.Black, MargX + BMBrX + 100, MargY + BMBrY - 32)
            e.Graphics.DrawString(SifKup, fontVr, Drawing.Brushes.Black, MargX + KomintX, MargY + KomintY)
            e.Graphics.DrawString(NalogOpis, fontVr, Drawing.Brushes.Black, MargX + NalogOpisX, MargY + NalogOpisY)
            e.Graphics.DrawString(NalogBroj, fontVr, Drawing.Brushes.Black, MargX + NalogBrojX, MargY + NalogBrojY)
            e.Graphics.DrawString(NacPlak, fontVr, Drawing.Brushes.Black, MargX + NacPlakX, MargY + NacPlakY)
            e.Graphics.DrawString(NacSif, fontVr, Drawing.Brushes.Black, MargX + NacSifX, MargY + NacSifY)
            ' A value with more than one line, split on vbNewLine, is drawn in the 10-point font
            ' instead of the 11-point one; the same rule applies to KojaBanka below.
            Toponim = Split(VoKorist, vbNewLine)
            ifL = UBound(Toponim)
            If ifL > 0 Then e.Graphics.DrawString(VoKorist, fontPopNum, Drawing.Brushes.Black, MargX + VoKoristX, MargY + VoKoristY) _
            Else e.Graphics.DrawString(VoKorist, fontVr, Drawing.Brushes.Black, MargX + VoKoristX, MargY + VoKoristY)
            e.Graphics.DrawString(VoKoristSif, fontVr, Drawing.Brushes.Black, MargX + VoKoristSifX, MargY + VoKoristSifY)
            Toponim = Split(KojaBanka, vbNewLine)
            ifL = UBound(Toponim)
            If ifL > 0 Then e.Graphics.DrawString(KojaBanka, fontPopNum, Drawing.Brushes.Black, MargX + KojaBankaX, MargY + KojaBankaY) _
            Else e.Graphics.DrawString(KojaBanka, fontVr, Drawing.Brushes.Black, MargX + KojaBankaX, MargY + KojaBankaY)
            e.Graphics.DrawString(KojaBankaSif, fontVr, Drawing.Brushes.Black, MargX + KojaBankaSifX, MargY + KojaBankaSifY)
            e.Graphics.DrawString(KojaVal, fontVr, Drawing.Brushes.Black, MargX + KojaValX, MargY + KojaValY)
            e.Graphics.DrawString(ImeVal, fontVr, Drawing.Brushes.Black, MargX + ImeValX, MargY + ImeValY)
            If VkIzn <> 0 Then e.Graphics.DrawString(Format(VkIzn, "###,###,###,##0.00"), fontVr, Drawing.Brushes.Black, MargX + VkIzn1X, MargY + VkIzn1Y)
            e.Graphics.DrawString(DatVal, fontVr, Drawing.Brushes.Black, MargX + DatValX, MargY + DatValY)
            e.Graphics.DrawString(SifOsn1, fontVr, Drawing.Brushes.Black, MargX + SifOsnX, MargY + SifOsnY)
            ' Document numbers longer than six characters after trimming use the 9-point font. Row
            ' n is drawn n-1 times StavkiOff below the first, so with StavkiOff 60 the third row
            ' sits 120 units lower.
            If Len(BrDok1.Trim) > 6 Then e.Graphics.DrawString(BrDok1, fontVrButo, Drawing.Brushes.Black, MargX + BrDokX, MargY + BrDokY) _
            Else e.Graphics.DrawString(BrDok1, fontVr, Drawing.Brushes.Black, MargX + BrDokX, MargY + BrDokY)
            e.Graphics.DrawString(OpisTr1, fontVr, Drawing.Brushes.Black, MargX + OpisTrX, MargY + OpisTrY)
            e.Graphics.DrawString(SifOsn2, fontVr, Drawing.Brushes.Black, MargX + SifOsnX, MargY + SifOsnY + StavkiOff)
            If Len(BrDok2.Trim) > 6 Then e.Graphics.DrawString(BrDok2, fontVrButo, Drawing.Brushes.Black, MargX + BrDokX, MargY + BrDokY + StavkiOff) _
                        Else e.Graphics.DrawString(BrDok2, fontVr, Drawing.Brushes.Black, MargX + BrDokX, MargY + BrDokY + StavkiOff)
            e.Graphics.DrawString(OpisTr2, fontVr, Drawing.Brushes.Black, MargX + OpisTrX, MargY + OpisTrY + StavkiOff)
            e.Graphics.DrawString(SifOsn3, fontVr, Drawing.Brushes.Black, MargX + SifOsnX, MargY + SifOsnY + 2 * StavkiOff)
            If Len(BrDok3.Trim) > 6 Then e.Graphics.DrawString(BrDok3, fontVrButo, Drawing.Brushes.Black, MargX + BrDokX, MargY + BrDokY + 2 * StavkiOff) _
            Else e.Graphics.DrawString(BrDok3, fontVr, Drawing.Brushes.Black, MargX + BrDokX, MargY + BrDokY + 2 * StavkiOff)
            e.Graphics.DrawString(OpisTr3, fontVr, Drawing.Brushes.Black, MargX + OpisTrX, MargY + OpisTrY + 2 * StavkiOff)
            e.Graphics.DrawString(SifOsn4, fontVr, Drawing.Brushes.Black, MargX + SifOsnX, MargY + SifOsnY + 3 * StavkiOff)
            If Len(BrDok4.Trim) > 6 Then e.Graphics.DrawString(BrDok4, fontVrButo, Drawing.Brushes.Black, MargX + BrDokX, MargY + BrDokY + 3 * StavkiOff) _
            Else e.Graphics.DrawString(BrDok4, fontVr, Drawing.Brushes.Black, MargX + BrDokX, MargY + BrDokY + 3 * StavkiOff)
            e.Graphics.DrawString(OpisTr4, fontVr, Drawing.Brushes.Black, MargX + OpisTrX, MargY + OpisTrY + 3 * StavkiOff)
            e.Graphics.DrawString(SifOsn5, fontVr, Drawing.Brushes.Black, MargX + SifOsnX, MargY + SifOsnY + 4 * StavkiOff)
            If Len(BrDok5.Trim) > 6 Then e.Graphics.DrawString(BrDok5, fontVrButo, Drawing.Brushes.Black, MargX + BrDokX, MargY + BrDokY + 4 * StavkiOff) _
            Else e.Graphics.DrawString(BrDok5, fontVr, Drawing.Brushes.Black, MargX + BrDokX, MargY + BrDokY + 4 * StavkiOff)
            e.Graphics.DrawString(OpisTr5, fontVr, Drawing.Brushes.Black, MargX + OpisTrX, MargY + OpisTrY + 4 * StavkiOff)

            ' Each non-zero amount is right-aligned in a 180 by 28 box with the currency name
            ' before it, in the format "###,###,###,##0.00", so 1234.5 prints as 1,234.50 with the
            ' current culture's separators.
            For i = 0 To 4
                If Izn(i) <> 0 Then
                    Dim rct2 As New Drawing.RectangleF(MargX + IznX, MargY + IznY + i * StavkiOff, 180, 28)
                    e.Graphics.DrawString(ImeVal & "  " & Format(Izn(i), "###,###,###,##0.00"), fontVr, Drawing.Brushes.Black, rct2, formatd)
                End If
            Next
            If VkIzn <> 0 Then
                Dim rct3 As New Drawing.RectangleF(MargX + VkIzn2X, MargY + VkIzn2Y, 180, 38)
                e.Graphics.DrawString(ImeVal & "  " & Format(VkIzn, "###,###,###,##0.00"), fontVrBold, Drawing.Brushes.Black, rct3, formatd)
            End If
            ' The note switches to the 10-point font only at three lines or more, since UBound of
            ' a two-line split is 1.
            Toponim = Split(Zabeleska, vbNewLine)
            ifL = UBound(Toponim)
            If ifL > 1 Then e.Graphics.DrawString(Zabeleska, fontPopNum, Drawing.Brushes.Black, MargX + ZabeleskaX, MargY + ZabeleskaY) _
            Else e.Graphics.DrawString(Zabeleska, fontVr, Drawing.Brushes.Black, MargX + ZabeleskaX, MargY + ZabeleskaY)
        Else
            ' The client block and PodFirma share one position, joined by a new line.
            e.Graphics.DrawString(SifKup & vbNewLine & PodFirma, fontPopNum, Drawing.Brushes.Black, MargX + KomintX, MargY + KomintY)
            e.Graphics.DrawString(Mesto, fontVr, Drawing.Brushes.Black, MargX + MestoX, MargY + MestoY)
            e.Graphics.DrawString(MDatum, fontVr, Drawing.Brushes.Black, MargX + DatumX, MargY + DatumY)
            e.Graphics.DrawString(BrAkr, fontVr, Drawing.Brushes.Black, MargX + BrAkrX, MargY + BrAkrY)
            ' RokDo is drawn at this layout's DatVal position.
            e.Graphics.DrawString(RokDo, fontVr, Drawing.Brushes.Black, MargX + DatValX, MargY + DatValY)
            e.Graphics.DrawString(Vo, fontVr, Drawing.Brushes.Black, MargX + VoX, MargY + VoY)
            e.Graphics.DrawString(StrBanka, fontVr, Drawing.Brushes.Black, MargX + KojaBankaX, MargY + KojaBankaY)
            ' A checkbox flag prints an X only when it equals "D"; any other value leaves the box
            ' empty.
            If NeOtpAkr = "D" Then e.Graphics.DrawString("X", fontVr, Drawing.Brushes.Black, MargX + NeOtpAkrX, MargY + NeOtpAkrY)
            If OtpAkr = "D" Then e.Graphics.DrawString("X", fontVr, Drawing.Brushes.Black, MargX + OtpAkrX, MargY + OtpAkrY)
            If NePrenAkr = "D" Then e.Graphics.DrawString("X", fontVr, Drawing.Brushes.Black, MargX + NePrenAkrX, MargY + NePrenAkrY)
            If PrenAkr = "D" Then e.Graphics.DrawString("X", fontVr, Drawing.Brushes.Black, MargX + PrenAkrX, MargY + PrenAkrY)
            e.Graphics.DrawString(ImeKor, fontVr, Drawing.Brushes.Black, MargX + ImeKorX, MargY + ImeKorY)
            If NeKonfAkr = "D" Then e.Graphics.DrawString("X", fontVr, Drawing.Brushes.Black, MargX + NeKonfAkrX, MargY + NeKonfAkrY)
            If KonfAkr = "D" Then e.Graphics.DrawString("X", fontVr, Drawing.Brushes.Black, MargX + KonfAkrX, MargY + KonfAkrY)
            ' SoSto "P" marks the first box and "T" the second; any other value, including empty,
            ' marks the third box, two SoStoHOff steps to the right.
            If SoSto = "P" Then e.Graphics.DrawString("X", fontVr, Drawing.Brushes.Black, MargX + SoStoX, MargY + SoStoY) _
            Else If SoSto = "T" Then e.Graphics.DrawString("X", fontVr, Drawing.Brushes.Black, MargX + SoStoX + SoStoHOff, MargY + SoStoY) _
            Else e.Graphics.DrawString("X", fontVr, Drawing.Brushes.Black, MargX + SoStoX + 2 * SoStoHOff, MargY + SoStoY)
            If VkIzn <> 0 Then
                Dim rct3 As New Drawing.RectangleF(MargX + VkIzn2X, MargY + VkIzn2Y, 180, 38)
                e.Graphics.DrawString(ImeVal & "  " & Format(VkIzn, "###,###,###,##0.00"), fontVrBold, Drawing.Brushes.Black, rct3, formatd)
                ' The total is also written in words: in the text from UnvFunkcii.IznosSoBukvi
                ' every "denari" is replaced by ImeVal, and it is drawn 100 units left of and 50
                ' units below the bold total.
                Dim St1 As String = UnvFunkcii.IznosSoBukvi(VkIzn)
                e.Graphics.DrawString(Replace(St1, "denari", ImeVal), fontVr, Drawing.Brushes.Black, MargX + VkIzn2X - 100, MargY + VkIzn2Y + 50)
            End If
            e.Graphics.DrawString(MestoTov, fontVr, Drawing.Brushes.Black, MargX + MestoTovX, MargY + MestoTovY)
            e.Graphics.DrawString(NajkasnoDo, fontVr, Drawing.Brushes.Black, MargX + NajkasnoDoX, MargY + NajkasnoDoY)
            e.Graphics.DrawString(PrevozDo, fontVr, Drawing.Brushes.Black, MargX + PrevozDoX, MargY + PrevozDoY)
            ' Delumno and Pretovar always mark one of two boxes: "D" the first, and anything else
            ' the second, one HOff step to the right.
            If Delumno = "D" Then e.Graphics.DrawString("X", fontVr, Drawing.Brushes.Black, MargX + DelumnoX, MargY + DelumnoY) _
            Else e.Graphics.DrawString("X", fontVr, Drawing.Brushes.Black, MargX + DelumnoX + DelumnoHOff, MargY + DelumnoY)
            If Pretovar = "D" Then e.Graphics.DrawString("X", fontVr, Drawing.Brushes.Black, MargX + PretovarX, MargY + PretovarY) _
            Else e.Graphics.DrawString("X", fontVr, Drawing.Brushes.Black, MargX + PretovarX + PretovarHOff, MargY + PretovarY)
            ' Nac_Plak "V", "A" and "N" mark the boxes 0, 1 and 2 NacPlakHOff steps to the right;
            ' any other value marks the fourth box, three steps right.
            If Nac_Plak = "V" Then e.Graphics.DrawString("X", fontVr, Drawing.Brushes.Black, MargX + NacPlakX, MargY + NacPlakY) _
            Else If Nac_Plak = "A" Then e.Graphics.DrawString("X", fontVr, Drawing.Brushes.Black, MargX + NacPlakX + NacPlakHOff, MargY + NacPlakY) _
            Else If Nac_Plak = "N" Then e.Graphics.DrawString("X", fontVr, Drawing.Brushes.Black, MargX + NacPlakX + NacPlakHOff * 2, MargY + NacPlakY) _
            Else e.Graphics.DrawString("X", fontVr, Drawing.Brushes.Black, MargX + NacPlakX + NacPlakHOff * 3, MargY + NacPlakY)
            e.Graphics.DrawString(PrezDok, fontVr, Drawing.Brushes.Black, MargX + PrezDokX, MargY + PrezDokY)
            e.Graphics.DrawString(StrJaz, fontVr, Drawing.Brushes.Black, MargX + StrJazX, MargY + StrJazY)
            ' FOB, CF and CIF share one column, each placed FOBVOff below the previous one.
            e.Graphics.DrawString(FOB, fontVr, Drawing.Brushes.Black, MargX + FOBX, MargY + FOBY)
            e.Graphics.DrawString(CF, fontVr, Drawing.Brushes.Black, MargX + FOBX, MargY + FOBY + FOBVOff)
            e.Graphics.DrawString(CIF, fontVr, Drawing.Brushes.Black, MargX + FOBX, MargY + FOBY + FOBVOff * 2)
            e.Graphics.DrawString(DenaRok, fontVr, Drawing.Brushes.Black, MargX + DenaRokX, MargY + DenaRokY)
            ' NalKor "N" marks the first box; any other value marks the second.
            If NalKor = "N" Then e.Graphics.DrawString("X", fontVr, Drawing.Brushes.Black, MargX + NalKorX, MargY + NalKorY) _
            Else e.Graphics.DrawString("X", fontVr, Drawing.Brushes.Black, MargX + NalKorX + NalKorHOff, MargY + NalKorY)
            ' PosZabel uses the Zabeleska position in the 10-point font, whatever its line count.
            e.Graphics.DrawString(PosZabel, fontPopNum, Drawing.Brushes.Black, MargX + ZabeleskaX, MargY + ZabeleskaY)
        End If

        ' The four fonts are created per page and released here; the shared payment-order fonts
        ' are not touched.
        fontVr.Dispose()
        fontPopNum.Dispose()
        fontVrBold.Dispose()
        fontVrButo.Dispose()
        e.HasMorePages = False
    End Sub

    ''' <summary>
    ''' Prints a PP50 form from values passed in directly, with no client lookups and no database
    ''' write. Unlike PP and PP30 it has no save-only or delete flag, so it always prints. The tax
    ''' numbers, payee account and payee bank have their dashes removed here; the payer account is
    ''' stripped later, in PecatiVirman.
    ''' </summary>
    Public Shared Sub PP50(ByVal EkranPrinter As String, ByVal DatVal As String, ByVal Primac As String, ByVal BankaPrimac As String, ByVal MestoPrim As String, ByVal DanBrPrimac As String, _
        ByVal SmetkaPrimac As String, ByVal Cel As String, ByVal Iznos As String, ByVal PovNal As String, ByVal PovPrim As String, ByVal Sifra As String, _
        ByVal Nacin As String, ByVal DatUpl As String, ByVal Virman As KojVirman, ByVal Pecatar As String, _
        ByVal Upla As String, ByVal Uplb As String, ByVal Uplc As String, ByVal Buga As String, ByVal Bugb As String, ByVal Bugc As String, ByVal Priha As String, ByVal Prihb As String, _
        ByVal Nalogodavac As String, ByVal MestoNal As String, ByVal BankaNal As String, ByVal DanBrNal As String, ByVal SmetkaNal As String)
        sKojVirman = KojVirman.PP50
        sNalogodavac = Nalogodavac
        sSmetkaNal = SmetkaNal
        sMestoNal = MestoNal
        sBankaNal = BankaNal
        sDBRNal = BezCrti(DanBrNal)

        sPrimac = Primac
        sMestoPrim = MestoPrim
        sDBRPrim = BezCrti(DanBrPrimac)
        sSmetkaPrim = BezCrti(SmetkaPrimac)
        sBankaPrim = BezCrti(BankaPrimac)
        sCel = Cel
        sIznos = Iznos
        sPovNal = PovNal
        sPovPrim = PovPrim
        sSifra = Sifra
        sNacin = Nacin
        sDatUpl = DatUpl
        sDatVal = DatVal
        ' The place of payment is cleared, so the place line that every form kind draws prints
        ' empty.
        sMstUpl = ""
        Stampac = Pecatar

        sUplSma = Upla
        sUplSmb = Uplb
        sUplSmc = Uplc
        sBugSma = Buga
        sBugSmb = Bugb
        sBugSmc = Bugc
        sPrihSma = Priha
        sPrihSmb = Prihb
        sImePrim = Primac

        DecSep = ZemiVirman.ZemiPret("DecSep")
        PecatiOpst()

    End Sub


End Class
