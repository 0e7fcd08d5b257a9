' Holds one employee record in memory and moves it to and from SQL Server through stored
' procedures, filling in the load, save and delete hooks of BazaOpstObj. Loading runs ParamPodigni
' and then Smesti on the returned row, and PodigniDodatno then reads the photo and language child
' rows. Saving builds the main parameters in ParamNov or ParamIzm through the shared ParamOpst,
' and DodatnoNov or DodatnoIzm then writes the children on the same SqlCommand. Deleting runs
' ParamBrisi and DodatnoBrisi. Most setters pass True to ObrabCepnat when a value changes, and
' shared functions query for duplicates with the shared connection cn. Option Strict Off lets IIf
' results and reader values go into typed fields without casts.
Option Strict Off
Option Explicit On 
Imports System.Data.SqlClient

''' <summary>
''' The b-prefixed fields hold the stored columns, and the t-prefixed fields hold lookup names that
''' are only read. The photo and language arrays are written to their own tables, keyed by
''' bSifra_Rab.
''' </summary>
Public Class BazaRabotnik
    Inherits BazaOpstObj

    'Primar-ključ
    Private bSifra_Rab As String

    '--- Objekti-evidencija nad ovoj klasa
    Private bImeRab, bSifra_Oe, bSif_Opst_Rab, bSif_Opst_Zivee, bMat_Br, bReg_Br, bDali_Danok,
    bRabMesto, bSmeni_Rab, bNacin_Ispl, bSif_Banka, bRab_Smetka, bInvalid, bSifFirma, bClenVtorPenzStolb,
    bPov_Smetka, bPol, bVid_Staz, bSif_Progr, bSif_RabMesto, bSif_StrSprema, bSif_Obraz, bSif_StsRabMesto As String

    Private bAdresa As String
    Private bAdresa2 As String
    Private bTelefon_Doma As String
    Private bTelefon_Mob As String
    Private bemail_adr As String

    Private bBr_Obleka, bBr_Cevli, bBr_Kapa, bBr_Dogovor_Rab, bBracen_Sts, bKrvna_Grupa As String
    Private bId_Card As String
    Private bVoz_Dozvol As String
    Private bVero_Isp As String

    ''' <summary>
    ''' DrugoReset does not clear these. bPrisuten_TekMesec keeps the last value read by Smesti or
    ''' set through its property.
    ''' </summary>
    Private bPrisuten_TekMesec, bDaliRakov As String 'Za tekoven mesec


    ''' <summary>
    ''' Decimal and Integer fields go to the procedures unchanged, with no DBNull mapping. A zero
    ''' value is stored as 0.
    ''' </summary>
    Private bBr_Boda, bKoef_Sloz, bDog_brutoplata As Decimal
    Private bStaz_Vk, bMes_Prom_Staz As Integer
    Private bProc_0047, bProc_BenStaz As Decimal

    'Za dodavenje od objekt vrz objekt
    Private pSifra_Rab As String

    '--- Objekti-tugi nad objekti od drugi klasi
    Private tImeOrg, tImeOpstRab, tImeOpstZivee, tImeBanka, tImeFirma,
           tIme_Progr, tIme_RabMesto, tIme_StrSprema, tIme_Obraz, tIme_StsRabMesto As String
    ''' <summary>
    ''' Raised at the end of DrugoReset and from DodatnoRaise, so handlers can copy the current
    ''' field values out of the object.
    ''' </summary>
    Event DodeliOdObj()

    ''' <summary>
    ''' Read only by PodigniSlika. When it is False, loading skips the photo query, and bSlika keeps
    ''' whatever it held before.
    ''' </summary>
    Private bDigniSlikaDali As Boolean
    ''' <summary>
    ''' True only after PodigniSlika actually read a photo row. BrisiRabSliki checks it to decide
    ''' whether an update deletes the stored photo.
    ''' </summary>
    Private bImaseSlika As Boolean
    ''' <summary>
    ''' Nothing means ZacuvajSlika writes no photo row.
    ''' </summary>
    Private bSlika() As Byte
    ''' <summary>
    ''' DrugoReset sets this to today's date, so a new record always sends a date rather than a
    ''' default Date.
    ''' </summary>
    Private bDatumRag As Date
    Private bMestoRag As String
    Private bBr_ZdrLeg, bOpis, bKonfFile As String
    Private bSif_Zarab As String
    Private bStepen_Zgol, bSatiPrekuvremeni, bBonovi, bPrevoz, bRedosled As Integer
    ''' <summary>
    ''' Language codes as strings. DrugoReset and SmestiJazici always leave at least one element,
    ''' and an element of "" stands for no language and is skipped when saving.
    ''' </summary>
    Private bSif_Jazik() As String

    ''' <summary>
    ''' The name the base class uses for this object type.
    ''' </summary>
    Public Overrides Function InternoIme() As String
        Return "Rabotnik"
    End Function
    Protected Overrides Sub KlucReset()
        bSifra_Rab = ""
    End Sub
    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        bSifra_Rab = Sifra
    End Sub
    ''' <summary>
    ''' Returns every non-key field to its default so a new record starts clean. Note that
    ''' bNacin_Ispl becomes "1" and not "". bDigniSlikaDali and bPrisuten_TekMesec are left as they
    ''' are.
    ''' </summary>
    Public Overrides Sub DrugoReset()
        bImeRab = "" : bSifra_Oe = "" : bSif_Opst_Rab = "" : bSif_Opst_Zivee = ""
        bMat_Br = "" : bReg_Br = "" : bDali_Danok = "" : bRabMesto = "" : bSmeni_Rab = ""
        bNacin_Ispl = "1" : bSif_Banka = "" : bRab_Smetka = "" : bInvalid = "" : bBr_Boda = 0
        bKoef_Sloz = 0 : bStaz_Vk = 0 : bMes_Prom_Staz = 0 : bSifFirma = "" : bClenVtorPenzStolb = ""
        bPov_Smetka = "" : bPol = "" : bVid_Staz = "" : bProc_0047 = 0 : bProc_BenStaz = 0
        bSif_Progr = "" : bSif_RabMesto = "" : bSif_StrSprema = ""
        bSif_Obraz = "" : bSif_StsRabMesto = ""
        bAdresa = "" : bAdresa2 = "" : bTelefon_Doma = "" : bTelefon_Mob = "" : bemail_adr = ""
        bBr_Obleka = "" : bBr_Cevli = "" : bBr_Kapa = "" : bBr_Dogovor_Rab = ""
        bBracen_Sts = "" : bKrvna_Grupa = "" : bMestoRag = "" : bDatumRag = System.DateTime.Today
        ' Clearing bImaseSlika here means that a later update does not delete a stored photo
        ' unless one has been loaded again.
        bDog_brutoplata = 0 : bImaseSlika = False : bSlika = Nothing : bBr_ZdrLeg = "" : bId_Card = ""
        bVoz_Dozvol = "" : bVero_Isp = "" : bOpis = "" : bKonfFile = "" : bSif_Zarab = ""
        bStepen_Zgol = 0 : bSatiPrekuvremeni = 0 : bBonovi = 0 : bPrevoz = 0 : bRedosled = 0
        bDaliRakov = ""
        PrazniTugiSifri()
        ' Keeps the language array at one empty element, so ZacuvajJazik and the Jazici setter
        ' always have an array to work on.
        ReDim bSif_Jazik(0) : bSif_Jazik(0) = ""

        ' Raised after every field is cleared, so handlers see the empty values and not the
        ' previous record's values.
        RaiseEvent DodeliOdObj()
    End Sub
    ''' <summary>
    ''' Lets the base class trigger DodeliOdObj at its own points in the lifecycle without knowing
    ''' the event.
    ''' </summary>
    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub

    ''' <summary>
    ''' Runs after the main insert, on the same command. It writes the photo first and then each
    ''' language. Both helpers overwrite CommandText and Parameters, so the command no longer holds
    ''' the main procedure afterwards. Errors from ExecuteNonQuery are not caught here and reach the
    ''' caller.
    ''' </summary>
    Protected Overrides Function DodatnoNov(ByVal MojCmd As SqlCommand) As Boolean
        ZacuvajSlika(MojCmd)
        ZacuvajJazik(MojCmd)
        Return True
    End Function
    ''' <summary>
    ''' Updates child rows by deleting and then inserting again. Example: the stored languages are 3
    ''' and 5, and the array now holds only "5". BrisiJazici removes both rows and ZacuvajJazik
    ''' inserts 5. The photo row is deleted only when one was loaded, before DodatnoNov writes
    ''' bSlika again.
    ''' </summary>
    Protected Overrides Function DodatnoIzm(ByVal MojCmd As SqlCommand) As Boolean
        BrisiRabSliki(MojCmd)
        BrisiJazici(MojCmd)
        DodatnoNov(MojCmd)
        Return True
    End Function
    ''' <summary>
    ''' Clears the lookup names so that a load without ImeBridanoSifra does not show another
    ''' record's names.
    ''' </summary>
    Private Sub PrazniTugiSifri()
        tImeOrg = "" : tImeOpstRab = "" : tImeOpstZivee = "" : tImeBanka = "" : tImeFirma = ""
        tIme_Progr = "" : tIme_RabMesto = "" : tIme_StrSprema = ""
        tIme_Obraz = "" : tIme_StsRabMesto = ""

    End Sub
    ''' <summary>
    ''' Insert and update differ only in the procedure name. Both take the same parameter list from
    ''' ParamOpst.
    ''' </summary>
    Protected Overrides Sub ParamNov(ByVal MojCmd As SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajRabotnik"
            ParamOpst(MojCmd)
        End With
    End Sub
    Protected Overrides Sub ParamIzm(ByVal MojCmd As SqlCommand)
        With MojCmd
            .CommandText = "pl_IzmeniRabotnik"
            ParamOpst(MojCmd)
        End With
    End Sub
    ''' <summary>
    ''' Rebuilds the full parameter list for insert and update. Parameters.Clear comes first because
    ''' the same command may still hold parameters from an earlier call. Lookup codes that are empty
    ''' go as DBNull, so the column stores NULL and not "". Example: bSif_Banka = "" sends DBNull,
    ''' and "12" sends "12". Plain text fields are sent as "" when empty.
    ''' </summary>
    Protected Sub ParamOpst(ByVal MojCmd As SqlCommand)
        With MojCmd
            .Parameters.Clear()
            .Parameters.Add(New SqlParameter("@Sifra_Rab", bSifra_Rab))
            .Parameters.Add(New SqlParameter("@ImeRab", bImeRab))
            ' IIf evaluates both branches and returns Object. Option Strict Off lets the result
            ' pass to the SqlParameter constructor.
            .Parameters.Add(New SqlParameter("@Sifra_Oe", _
                     IIf(bSifra_Oe = "", DBNull.Value, bSifra_Oe)))
            .Parameters.Add(New SqlParameter("@Sif_Opst_Rab", _
                      IIf(bSif_Opst_Rab = "", DBNull.Value, bSif_Opst_Rab)))
            .Parameters.Add(New SqlParameter("@Sif_Opst_Zivee", _
                     IIf(bSif_Opst_Zivee = "", DBNull.Value, bSif_Opst_Zivee)))
            .Parameters.Add(New SqlParameter("@Mat_Br", bMat_Br))
            .Parameters.Add(New SqlParameter("@Reg_Br", bReg_Br))
            .Parameters.Add(New SqlParameter("@Dali_Danok", bDali_Danok))
            .Parameters.Add(New SqlParameter("@RabMesto", bRabMesto))
            .Parameters.Add(New SqlParameter("@Smeni_Rab", bSmeni_Rab))
            .Parameters.Add(New SqlParameter("@Nacin_Ispl", bNacin_Ispl))
            .Parameters.Add(New SqlParameter("@Sif_Banka", _
                     IIf(bSif_Banka = "", DBNull.Value, bSif_Banka)))
            .Parameters.Add(New SqlParameter("@Invalid", bInvalid))
            .Parameters.Add(New SqlParameter("@Rab_Smetka", bRab_Smetka))
            .Parameters.Add(New SqlParameter("@Br_Boda", bBr_Boda))
            .Parameters.Add(New SqlParameter("@Koef_Sloz", bKoef_Sloz))
            .Parameters.Add(New SqlParameter("@Staz_Vk", bStaz_Vk))
            .Parameters.Add(New SqlParameter("@Mes_Prom_Staz", bMes_Prom_Staz))
            ' Unlike the other codes, the firm code has no DBNull mapping. VoRed rejects an empty
            ' value.
            .Parameters.Add(New SqlParameter("@Sifra_Firma", bSifFirma))
            .Parameters.Add(New SqlParameter("@ClenVtorPenzStolb", _
                    IIf(bClenVtorPenzStolb = "", DBNull.Value, bClenVtorPenzStolb)))
            .Parameters.Add(New SqlParameter("@Pov_Smetka", _
                      IIf(bPov_Smetka = "", DBNull.Value, bPov_Smetka)))
            .Parameters.Add(New SqlParameter("@Sif_Progr", _
                      IIf(bSif_Progr = "", DBNull.Value, bSif_Progr)))
            .Parameters.Add(New SqlParameter("@Sif_RabMesto", _
                    IIf(bSif_RabMesto = "", DBNull.Value, bSif_RabMesto)))
            .Parameters.Add(New SqlParameter("@Sif_StrSprema", _
                    IIf(bSif_StrSprema = "", DBNull.Value, bSif_StrSprema)))
            .Parameters.Add(New SqlParameter("@Sif_Obraz", _
                    IIf(bSif_Obraz = "", DBNull.Value, bSif_Obraz)))
            .Parameters.Add(New SqlParameter("@Sif_StsRabMesto", _
                    IIf(bSif_StsRabMesto = "", DBNull.Value, bSif_StsRabMesto)))
            .Parameters.Add(New SqlParameter("@DatumRag", bDatumRag))
            .Parameters.Add(New SqlParameter("@MestoRag", bMestoRag))
            .Parameters.Add(New SqlParameter("@Adresa", bAdresa))
            .Parameters.Add(New SqlParameter("@Adresa2", bAdresa2))

            .Parameters.Add(New SqlParameter("@Telefon_Doma", bTelefon_Doma))

            .Parameters.Add(New SqlParameter("@Telefon_Mob", bTelefon_Mob))

            .Parameters.Add(New SqlParameter("@email_adr", bemail_adr))

            .Parameters.Add(New SqlParameter("@Br_Obleka", bBr_Obleka))
            .Parameters.Add(New SqlParameter("@Br_Cevli", bBr_Cevli))
            .Parameters.Add(New SqlParameter("@Br_Kapa", bBr_Kapa))
            .Parameters.Add(New SqlParameter("@Br_Dogovor_Rab", bBr_Dogovor_Rab))
            .Parameters.Add(New SqlParameter("@Bracen_Sts", bBracen_Sts))
            .Parameters.Add(New SqlParameter("@Krvna_Grupa", bKrvna_Grupa))
            .Parameters.Add(New SqlParameter("@Dog_brutoplata", bDog_brutoplata))

            ' Sex is normalised while the parameters are built. "@" is rewritten to "Z", and "" is
            ' rewritten to "M", in the field itself. Any other value except "M" or "Z" is sent as
            ' "M", but the field keeps it. Example: bPol = "x" sends "M", and Pol still returns
            ' "x".
            If bPol = "@" Then
                bPol = "Z"
            End If

            If bPol = "" Then
                bPol = "M"

            End If
            .Parameters.Add(New SqlParameter("@Pol", _
                  IIf(bPol <> "M" AndAlso bPol <> "Z", "M", bPol)))

            .Parameters.Add(New SqlParameter("@Vid_Staz", _
                    IIf(bVid_Staz = "", DBNull.Value, bVid_Staz)))
            .Parameters.Add(New SqlParameter("@Proc_0047", bProc_0047))
            .Parameters.Add(New SqlParameter("@Proc_BenStaz", bProc_BenStaz))
            .Parameters.Add(New SqlParameter("@Br_ZdrLeg", bBr_ZdrLeg))
            .Parameters.Add(New SqlParameter("@Id_Card", bId_Card))
            .Parameters.Add(New SqlParameter("@Voz_Dozvol", bVoz_Dozvol))
            .Parameters.Add(New SqlParameter("@Vero_Isp", bVero_Isp))

            .Parameters.Add(New SqlParameter("@Opis", bOpis))
            .Parameters.Add(New SqlParameter("@KonfFile", bKonfFile))
            ' The work code is kept as a string but sent as an integer through Konv.ObjVoInt, with
            ' an empty string sent as DBNull.
            .Parameters.Add(New SqlParameter("@Sif_Zarab", _
                    IIf(bSif_Zarab = "", DBNull.Value, Konv.ObjVoInt(bSif_Zarab))))
            .Parameters.Add(New SqlParameter("@Stepen_Zgol", bStepen_Zgol))
            .Parameters.Add(New SqlParameter("@SatiPrekuvremeni", bSatiPrekuvremeni))
            .Parameters.Add(New SqlParameter("@Bonovi", bBonovi))
            .Parameters.Add(New SqlParameter("@Prevoz", bPrevoz))
            .Parameters.Add(New SqlParameter("@Redosled", bRedosled))

            'Za tekoven mesec
            .Parameters.Add(New SqlParameter("@Prisuten_TekMesec", bPrisuten_TekMesec))
            ' bPrisuten_TekMesec, sent just above, and bDaliRakov are the last parameters. The
            ' procedures receive both on every insert and update.
            .Parameters.Add(New SqlParameter("@DaliRakov", bDaliRakov))
        End With
    End Sub
    ''' <summary>
    ''' Delete goes through a shared procedure that takes the key and the table name "Rabotnik"
    ''' instead of a dedicated one.
    ''' </summary>
    Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlCommand)
        With MojCmd
            .CommandText = "pl_BrisiMatic"
            .Parameters.Clear()
            .Parameters.Add(New SqlParameter("@Sifra", bSifra_Rab))
            .Parameters.Add(New SqlParameter("@Tabela", "Rabotnik"))

        End With
    End Sub

    ''' <summary>
    ''' Removes both kinds of child rows. BrisiRabSliki gets Sekogas = True, so it runs even when no
    ''' photo was loaded.
    ''' </summary>
    Protected Overrides Function DodatnoBrisi(ByVal MojCmd As SqlCommand) As Boolean
        ' On delete the photo row is removed whether or not it was loaded.
        BrisiRabSliki(MojCmd, True)
        BrisiJazici(MojCmd)

        Return True
    End Function
    ''' <summary>
    ''' Runs after the main row is read. The photo and language queries each build their own
    ''' SqlCommand on cnTek, using the code the base class passes in.
    ''' </summary>
    Protected Overrides Sub PodigniDodatno(ByVal pSif_Rabot As String, ByVal cnTek As SqlConnection)
        PodigniSlika(pSif_Rabot, cnTek)
        PodigniJazici(pSif_Rabot, cnTek)
    End Sub

    ''' <summary>
    ''' Checks the required fields in a fixed order: name, code, firm, organisational unit. Only the
    ''' first missing field goes into the message. Example: name and firm are both empty, so the
    ''' message ends with the text for "m-imerab" only. An undefined state returns the literal
    ''' "Nedefiniran" without any resource text.
    ''' </summary>
    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlConnection) As Boolean
        Dim br As Boolean = False
        Dim tmpMsgNevneseno As String = resTek.GetString("nevneseno")
        Dim tmpMsgPole As String = resTek.GetString("pole")
        Dim tmpMsg As String = ""
        If Me.eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = "Nedefiniran"
            Return False
        ElseIf bImeRab = "" Then
            tmpMsg = resTek.GetString("m-imerab")
            br = True
        ElseIf bSifra_Rab = "" Then
            tmpMsg = resTek.GetString("m-sifrab")
            br = True
        ElseIf bSifFirma = "" Then
            tmpMsg = resTek.GetString("m-siffirma")
            br = True
        ElseIf bSifra_Oe = "" Then
            tmpMsg = resTek.GetString("m-orged")
            br = True
        End If
        ' br is set together with tmpMsg in every branch, so either test alone would trigger the
        ' error. The message is the "nevneseno" text, then the "pole" text, then the field text.
        If tmpMsg <> "" OrElse br = True Then
            NasaGreska.Poraka = tmpMsgNevneseno & tmpMsgPole & tmpMsg
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Copies one reader row into the fields. Convert.ToString turns DBNull into "". Some values
    ''' are trimmed and others are kept as Konv returns them. If any read fails, for example a
    ''' missing column, the message box shows it and the fields after that point keep their earlier
    ''' values.
    ''' </summary>
    Protected Overrides Sub Smesti(ByVal sqlRead As SqlDataReader, ByVal DaliSifra As Boolean)
        Try
            ' With DaliSifra False the current key is kept, and only the data columns are copied.
            If DaliSifra Then bSifra_Rab = Convert.ToString(sqlRead("Sifra_rab")).Trim
            bImeRab = Convert.ToString(sqlRead("ImeRab")).Trim
            bSifra_Oe = Convert.ToString(sqlRead("Sifra_oe")).Trim
            bSif_Opst_Rab = Convert.ToString(sqlRead("Sif_Opst_Rab")).Trim
            bSif_Opst_Zivee = Convert.ToString(sqlRead("Sif_Opst_Zivee")).Trim
            bMat_Br = Convert.ToString(sqlRead("Mat_Br")).Trim
            bReg_Br = Convert.ToString(sqlRead("Reg_Br")).Trim
            bDali_Danok = Convert.ToString(sqlRead("Dali_Danok")).Trim
            bRabMesto = Convert.ToString(sqlRead("RabMesto")).Trim
            bSmeni_Rab = Convert.ToString(sqlRead("Smeni_Rab")).Trim
            bNacin_Ispl = Convert.ToString(sqlRead("Nacin_Ispl")).Trim
            bSif_Banka = Convert.ToString(sqlRead("Sif_Banka")).Trim
            bRab_Smetka = Convert.ToString(sqlRead("Rab_Smetka")).Trim
            bInvalid = Convert.ToString(sqlRead("Invalid")).Trim
            bBr_Boda = Konv.ObjVoDec(sqlRead("Br_Boda"))
            bKoef_Sloz = Konv.ObjVoDec(sqlRead("Koef_Sloz"))
            bStaz_Vk = Konv.ObjVoInt(sqlRead("Staz_Vk"))
            bMes_Prom_Staz = Konv.ObjVoInt(sqlRead("Mes_Prom_Staz"))
            bSifFirma = Konv.ObjVoStr(sqlRead("Sifra_Firma"))
            bClenVtorPenzStolb = Konv.ObjVoStr(sqlRead("ClenVtorPenzStolb"))
            bPov_Smetka = Konv.ObjVoStr(sqlRead("Pov_Smetka"))
            ' Sex is stored exactly as read. ParamOpst is where "@" and "" get mapped on the next
            ' save.
            bPol = Konv.ObjVoStr(sqlRead("Pol"))
            bVid_Staz = Konv.ObjVoStr(sqlRead("Vid_Staz"))
            bProc_0047 = Konv.ObjVoDec(sqlRead("Proc_0047"))


            bSif_Progr = Konv.ObjVoStr(sqlRead("Sif_Progr")).Trim
            bSif_RabMesto = Konv.ObjVoStr(sqlRead("Sif_RabMesto"))
            bSif_StrSprema = Konv.ObjVoStr(sqlRead("Sif_StrSprema"))
            bSif_Obraz = Konv.ObjVoStr(sqlRead("Sif_Obraz"))
            bSif_StsRabMesto = Konv.ObjVoStr(sqlRead("Sif_StsRabMesto"))
            bAdresa = Konv.ObjVoStr(sqlRead("Adresa"))
            bAdresa2 = Konv.ObjVoStr(sqlRead("Adresa2"))
            bTelefon_Doma = Konv.ObjVoStr(sqlRead("Telefon_Doma"))
            bTelefon_Mob = Konv.ObjVoStr(sqlRead("Telefon_Mob"))
            bemail_adr = Konv.ObjVoStr(sqlRead("email_adr"))
            bBr_Obleka = Konv.ObjVoStr(sqlRead("Br_Obleka"))
            bBr_Cevli = Konv.ObjVoStr(sqlRead("Br_Cevli"))
            bBr_Kapa = Konv.ObjVoStr(sqlRead("Br_Kapa"))
            bBr_Dogovor_Rab = Konv.ObjVoStr(sqlRead("Br_Dogovor_Rab"))
            bBracen_Sts = Konv.ObjVoStr(sqlRead("Bracen_Sts"))
            bKrvna_Grupa = Konv.ObjVoStr(sqlRead("Krvna_Grupa"))
            bDog_brutoplata = Konv.ObjVoDec(sqlRead("Dog_brutoplata"))
            bProc_BenStaz = Konv.ObjVoDec(sqlRead("Proc_BenStaz"))


            bDatumRag = Konv.ObjVoDate(sqlRead("DatumRag"))
            bMestoRag = Konv.ObjVoStr(sqlRead("MestoRag"))
            bBr_ZdrLeg = Konv.ObjVoStr(sqlRead("Br_ZdrLeg"))
            bId_Card = Konv.ObjVoStr(sqlRead("Id_Card"))
            bVoz_Dozvol = Konv.ObjVoStr(sqlRead("Voz_Dozvol"))
            bVero_Isp = Konv.ObjVoStr(sqlRead("Vero_Isp"))

            bOpis = Konv.ObjVoStr(sqlRead("Opis")).Trim
            bKonfFile = Konv.ObjVoStr(sqlRead("KonfFile")).Trim
            bSif_Zarab = Konv.ObjVoStr(sqlRead("Sif_Zarab")).Trim
            bStepen_Zgol = Konv.ObjVoInt(sqlRead("Stepen_Zgol"))
            bSatiPrekuvremeni = Konv.ObjVoInt(sqlRead("SatiPrekuvremeni"))
            bBonovi = Konv.ObjVoInt(sqlRead("Bonovi"))
            bPrevoz = Konv.ObjVoInt(sqlRead("Prevoz"))
            bRedosled = Konv.ObjVoInt(sqlRead("Redosled"))
            bDaliRakov = Konv.ObjVoStr(sqlRead("DaliRakov"))

            ' The lookup name columns exist only when ParamPodigni asked for them with
            ' @ImeBridanoSifra = 'D'. Otherwise the names are cleared so they cannot show another
            ' record's values.
            If ImeBridanoSifra Then
                tImeOrg = Convert.ToString(sqlRead("ImeOrg")).Trim
                tImeOpstRab = Konv.ObjVoStr(sqlRead("ImeOpstRab"))
                tImeOpstZivee = Konv.ObjVoStr(sqlRead("ImeOpstZivee"))
                tImeBanka = Konv.ObjVoStr(sqlRead("ImeBanka"))
                tImeFirma = Konv.ObjVoStr(sqlRead("ImeFirma"))

                tIme_Progr = Konv.ObjVoStr(sqlRead("Ime_Progr"))
                tIme_RabMesto = Konv.ObjVoStr(sqlRead("Ime_RabMesto"))
                tIme_StrSprema = Konv.ObjVoStr(sqlRead("Ime_StrSprema"))
                tIme_Obraz = Konv.ObjVoStr(sqlRead("Ime_Obraz"))

                tIme_StsRabMesto = Konv.ObjVoStr(sqlRead("Ime_StsRabMesto"))
            Else
                PrazniTugiSifri()
            End If
        Catch ex As Exception
            ' The exception is shown and not rethrown, so the load carries on and the remaining
            ' work in Smesti still runs.
            MsgBox(ex.Message & ex.Source & ex.GetBaseException.ToString)
        End Try

        ' Read outside the Try, so a missing Prisuten_TekMesec column is not caught here and
        ' reaches the caller.
        bPrisuten_TekMesec = Konv.ObjVoStr(sqlRead("Prisuten_TekMesec"))
    End Sub

    Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlCommand, ByRef pSifra_Rab As String)
        With MojCmd
            Sifrovnici.SifraAdj("RabMesta", pSifra_Rab)
            .CommandText = "pl_PodigniMatic"
            .Parameters.Clear()
            .Parameters.Add(New SqlParameter("@Sifra", pSifra_Rab))
            .Parameters.Add(New SqlParameter("@Tabela", "Rabotnik"))
            ' Must stay in step with the ImeBridanoSifra check in Smesti, which reads the Ime*
            ' columns only in this case.
            If ImeBridanoSifra Then .Parameters.Add(New SqlParameter("@ImeBridanoSifra", "D"))
        End With
    End Sub

    ''' <summary>
    ''' Sends one pl_ZacuvajJazik call for each non-empty entry, in array order. The key comes from
    ''' the Sifra_Rab property. Convert.ToInt16 turns "7" into 7. A non-numeric entry throws a
    ''' FormatException, and an entry outside the Int16 range throws an OverflowException, which
    ''' stops the remaining inserts.
    ''' </summary>
    Private Function ZacuvajJazik(ByVal MojCmd As SqlCommand) As Boolean
        With MojCmd
            .CommandType = CommandType.StoredProcedure
            .CommandText = "pl_ZacuvajJazik"
            Dim i As Integer
            For i = 0 To UBound(bSif_Jazik, 1)
                ' An empty entry is the placeholder that DrugoReset and SmestiJazici leave, so it
                ' is skipped without a call.
                If bSif_Jazik(i) = "" Then
                Else
                    .Parameters.Clear()
                    .Parameters.Add(New SqlParameter("@Sifra_Rab", Sifra_Rab))
                    .Parameters.Add(New SqlParameter("@Sif_Jazik", System.Convert.ToInt16(bSif_Jazik(i))))
                    .ExecuteNonQuery()
                End If

            Next
        End With
        Return True
    End Function
    ''' <summary>
    ''' Writes the photo only when bSlika holds bytes. The Image type is given explicitly so the
    ''' byte array is sent as binary image data, and the file name is always sent as DBNull.
    ''' </summary>
    Private Function ZacuvajSlika(ByVal MojCmd As SqlCommand) As Boolean

        If bSlika Is Nothing Then
            Return True
        End If

        With MojCmd
            .CommandType = CommandType.StoredProcedure
            .CommandText = "pl_ZacuvajRabSliki"
            .Parameters.Clear()
            .Parameters.Add(New SqlParameter("@Sifra_Rab", bSifra_Rab))
            .Parameters.Add(New SqlParameter("@SlikaRab", SqlDbType.Image))
            .Parameters("@SlikaRab").Value = bSlika
            .Parameters.Add(New SqlParameter("@ImeFile", DBNull.Value))


            .ExecuteNonQuery()
        End With
        Return True
    End Function
    Private Function BrisiRabSliki(ByVal MojCmd As SqlCommand, Optional ByVal Sekogas As Boolean = False) As Boolean
        ' bImaseSlika is True only after PodigniSlika actually read a row. Example: a photo is
        ' loaded, Slika is set to Nothing and the record is saved. This deletes the photo and
        ' ZacuvajSlika then writes nothing, so the employee ends up with no photo. If the photo
        ' was never loaded (DigniSlikaDali False), no delete runs here on an update.
        If bImaseSlika = False And Not Sekogas Then
            Return True
        End If


        With MojCmd
            .CommandType = CommandType.StoredProcedure
            .CommandText = "pl_BrisiRabSliki"
            .Parameters.Clear()
            ' The procedure takes the key under the name @Sif_Rabot and not @Sifra_Rab.
            .Parameters.Add(New SqlParameter("@Sif_Rabot", bSifra_Rab))
            .ExecuteNonQuery()
        End With
        Return True
    End Function
    ''' <summary>
    ''' Deletes every language row for the key, with no condition. Update and delete both rely on
    ''' this before ZacuvajJazik writes the current list.
    ''' </summary>
    Private Function BrisiJazici(ByVal MojCmd As SqlCommand) As Boolean
        With MojCmd
            .CommandType = CommandType.StoredProcedure
            .CommandText = "pl_BrisiJazici"
            .Parameters.Clear()
            .Parameters.Add(New SqlParameter("@Sif_Rabot", bSifra_Rab))
            .ExecuteNonQuery()
        End With
        Return True
    End Function
    ''' <summary>
    ''' bImaseSlika is reset first, so a flag from the previously loaded record never carries over,
    ''' even when the photo is skipped.
    ''' </summary>
    Private Function PodigniSlika(ByVal pSif_Rabot As String, ByVal cnTek As SqlConnection) As Boolean

        bImaseSlika = False

        If bDigniSlikaDali = False Then
            Return True
        End If

        ' A separate command on cnTek, so the caller's command and its parameters are left
        ' untouched.
        Dim sqlUpdate As New SqlCommand

        With sqlUpdate
            .Connection = cnTek
            .CommandType = CommandType.StoredProcedure
            .CommandText = "pl_PodigniRabSliki"
            .Parameters.Clear()
            .Parameters.Add(New SqlParameter("@Sif_Rabot", pSif_Rabot))
        End With

        Dim sqlRead As SqlDataReader
        Dim ex1, ex2 As Exception

        ' Any failure is swallowed. bImaseSlika then stays False, and bSlika may keep its old
        ' value. If ExecuteReader itself throws, sqlRead is Nothing, and the inner Try catches the
        ' error from Close.
        Try
            sqlRead = sqlUpdate.ExecuteReader
            ' Only the first row is used. No row means no photo, so bSlika is set to Nothing.
            If sqlRead.Read Then
                bSlika = sqlRead("SlikaRab")
                bImaseSlika = True
            Else
                bSlika = Nothing
            End If
            sqlRead.Close()
        Catch ex1
            Try
                sqlRead.Close()
            Catch ex2
            End Try
        End Try

        Return True
    End Function
    ''' <summary>
    ''' Unlike PodigniSlika, errors from ExecuteReader or from reading rows are not caught here and
    ''' reach the caller.
    ''' </summary>
    Private Function PodigniJazici(ByVal pSif_Rabot As String, ByVal cnTek As SqlConnection) As Boolean
        Dim br As Boolean
        Dim sqlUpdate As New SqlCommand
        Dim sqlReadbark As SqlDataReader

        With sqlUpdate
            .Connection = cnTek
            .CommandType = CommandType.StoredProcedure
            .CommandText = "pl_PodigniSJazici"
            .Parameters.Clear()
            .Parameters.Add(New SqlParameter("@Sif_Rabot", pSif_Rabot))
        End With

        sqlReadbark = sqlUpdate.ExecuteReader
        SmestiJazici(sqlReadbark)
        sqlReadbark.Close()
        Return br
    End Function
    ''' <summary>
    ''' Reads the rows into a buffer of 301 slots (0 to 300) and then trims it to the rows actually
    ''' read. Example: three rows leave i = 2, so the array keeps elements 0 to 2. No rows gives the
    ''' single "" placeholder. A 302nd row would throw an IndexOutOfRangeException.
    ''' </summary>
    Private Sub SmestiJazici(ByVal sqlReadbark As SqlDataReader)
        Dim i As Integer
        i = -1
        ReDim bSif_Jazik(300)

        Do While (sqlReadbark.Read)
            i = i + 1
            bSif_Jazik(i) = Convert.ToString(sqlReadbark("Sif_Jazik"))

        Loop

        If i < 0 Then
            ReDim bSif_Jazik(0) : bSif_Jazik(0) = ""
        Else
            ReDim Preserve bSif_Jazik(i)
        End If

    End Sub
    Public Shared Function ProveriDuplMaticen(ByVal bMatBr As String, ByVal Sifra_Rab As String, ByRef NajdenRab As Integer) As Boolean
        Dim myCmd As New SqlCommand
        myCmd.Connection = cn
        myCmd.CommandType = CommandType.StoredProcedure

        If bMatBr <> "" Then
            With myCmd
                .CommandText = "pl_ProvRabIstMatBr"
                .Parameters.Clear()
                .Parameters.Add(New SqlParameter("@MatBr", bMatBr))
                .Parameters.Add(New SqlParameter("@Sifra_RabTek", Konv.ObjVoInt(Sifra_Rab)))
                .Parameters.Add(New SqlParameter("@Sifra_Rab", SqlDbType.Int))
                .Parameters("@Sifra_Rab").Direction = ParameterDirection.Output
                .Parameters("@Sifra_Rab").Value = ""
                .ExecuteNonQuery()
                NajdenRab = Konv.ObjVoInt(.Parameters("@Sifra_Rab").Value)
            End With
            If NajdenRab <> 0 Then Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Works the same way as ProveriDuplMaticen, but for the full name. An empty name skips the
    ''' query and returns True.
    ''' </summary>
    Public Shared Function ProveriDuplImePrezime(ByVal bImePrezime As String, ByVal Sifra_Rab As String, ByRef NajdenRab As Integer) As Boolean
        Dim myCmd As New SqlCommand
        myCmd.Connection = cn
        myCmd.CommandType = CommandType.StoredProcedure

        If bImePrezime <> "" Then
            With myCmd
                .CommandText = "pl_ProvRabIstoImePrez"
                .Parameters.Clear()
                .Parameters.Add(New SqlParameter("@ImeRab", bImePrezime))
                .Parameters.Add(New SqlParameter("@Sifra_RabTek", Konv.ObjVoInt(Sifra_Rab)))
                .Parameters.Add(New SqlParameter("@Sifra_Rab", SqlDbType.Int))
                .Parameters("@Sifra_Rab").Direction = ParameterDirection.Output
                .Parameters("@Sifra_Rab").Value = ""
                .ExecuteNonQuery()
                NajdenRab = Konv.ObjVoInt(.Parameters("@Sifra_Rab").Value)
            End With
            If NajdenRab <> 0 Then Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Returns 0 for an empty or blank code. A failure of the procedure is passed on to the
    ''' caller.
    ''' </summary>
    Public Shared Function DenoviOdmorOdStaz(ByVal Sif_Rabot As String) As Integer
        Dim myCmd As New SqlCommand
        myCmd.Connection = cn
        myCmd.CommandType = CommandType.StoredProcedure
        Dim Odgovor As Integer = 0

        If Sif_Rabot.Trim <> "" Then
            Try
                With myCmd
                    .CommandText = "pl_DenoviOdmorOdStaz"
                    .Parameters.Clear()
                    .Parameters.Add(New SqlParameter("@Sif_Rabot", Sif_Rabot.Trim))
                    .Parameters.Add(New SqlParameter("@Denovi", SqlDbType.Int))
                    .Parameters("@Denovi").Direction = ParameterDirection.Output
                    .Parameters("@Denovi").Value = ""
                    .ExecuteNonQuery()
                    Odgovor = Konv.ObjVoInt(.Parameters("@Denovi").Value)
                End With
            Catch
                ' A bare Throw rethrows the original exception with its stack trace, so callers
                ' see the failure of the procedure unchanged.
                Throw
            End Try
        End If
        Return Odgovor
    End Function

    ''' <summary>
    ''' NajdenRab is cleared first, so it is "" whenever the result is True. The current code is
    ''' passed as a string, without the integer conversion the other two checks use. A non-empty
    ''' output means another employee has the account, and the function returns False.
    ''' </summary>
    Public Shared Function ProveriDuplSmetka(ByVal brSmetka As String, ByVal Sifra_Rab As String, ByRef NajdenRab As String) As Boolean
        Dim myCmd As New SqlCommand
        myCmd.Connection = cn
        myCmd.CommandType = CommandType.StoredProcedure
        NajdenRab = ""
        If brSmetka <> "" Then
            With myCmd
                .CommandText = "pl_ProvIstRabSmetka"
                .Parameters.Clear()
                .Parameters.Add(New SqlParameter("@Rab_Smetka", brSmetka))
                .Parameters.Add(New SqlParameter("@Sifra_RabTek", Sifra_Rab))
                .Parameters.Add(New SqlParameter("@Sifra_Rab", SqlDbType.Int))
                .Parameters("@Sifra_Rab").Direction = ParameterDirection.Output
                .Parameters("@Sifra_Rab").Value = ""
                .ExecuteNonQuery()
                NajdenRab = Konv.ObjVoStr(.Parameters("@Sifra_Rab").Value)
            End With
            If NajdenRab <> "" Then Return False
        End If
        Return True
    End Function

    '---------------------------Svojstva-Properties----------------------------------------------
#Region "Properties"
    ''' <summary>
    ''' Read-only. The key changes only through SmestiKluc, KlucReset or a load with DaliSifra.
    ''' </summary>
    ReadOnly Property Sifra_Rab() As String
        Get
            Sifra_Rab = bSifra_Rab
        End Get
    End Property
    ''' <summary>
    ''' The setter trims the value and calls ObrabCepnat(True) only when the trimmed value differs.
    ''' Example: setting "  Ana " when "Ana" is stored makes no call. Trim turns Nothing into "".
    ''' The trimmed string setters below follow the same pattern.
    ''' </summary>
    Public Property ImeRab() As String
        Get
            ImeRab = bImeRab
        End Get
        Set(ByVal Value As String)
            Dim nov As String
            nov = Trim(Value)
            If nov <> bImeRab Then
                bImeRab = nov
                ObrabCepnat(True)
            End If
        End Set
    End Property
    ''' <summary>
    ''' VoRed requires a non-empty value. ParamOpst sends "" as DBNull.
    ''' </summary>
    Public Property Sifra_Oe() As String
        Get
            Sifra_Oe = bSifra_Oe
        End Get
        Set(ByVal Value As String)
            Dim nov As String
            nov = Trim(Value)
            If nov <> bSifra_Oe Then
                bSifra_Oe = nov
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property Sifra_Firma() As String
        Get
            Sifra_Firma = bSifFirma
        End Get
        Set(ByVal Value As String)
            Dim nov As String
            nov = Trim(Value)
            If nov <> bSifFirma Then
                bSifFirma = nov
                ObrabCepnat(True)
            End If
        End Set
    End Property


    Public Property Sif_Opst_Rab() As String
        Get
            Sif_Opst_Rab = bSif_Opst_Rab
        End Get
        Set(ByVal Value As String)
            Dim nov As String
            nov = Trim(Value)
            If nov <> bSif_Opst_Rab Then
                bSif_Opst_Rab = nov
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Sif_Opst_Zivee() As String
        Get
            Sif_Opst_Zivee = bSif_Opst_Zivee
        End Get
        Set(ByVal Value As String)
            Dim nov As String
            nov = Trim(Value)
            If nov <> bSif_Opst_Zivee Then
                bSif_Opst_Zivee = nov
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property Sif_Progr() As String
        Get
            Sif_Progr = bSif_Progr
        End Get
        Set(ByVal Value As String)
            Dim nov As String
            nov = Trim(Value)
            If nov <> bSif_Progr Then
                bSif_Progr = nov
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property Sif_RabMesto() As String
        Get
            Sif_RabMesto = bSif_RabMesto
        End Get
        Set(ByVal Value As String)
            Dim nov As String
            nov = Trim(Value)
            If nov <> bSif_RabMesto Then
                bSif_RabMesto = nov
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property Sif_StrSprema() As String
        Get
            Sif_StrSprema = bSif_StrSprema
        End Get
        Set(ByVal Value As String)
            Dim nov As String
            nov = Trim(Value)
            If nov <> bSif_StrSprema Then
                bSif_StrSprema = nov
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Sif_Obraz() As String
        Get
            Sif_Obraz = bSif_Obraz
        End Get
        Set(ByVal Value As String)
            Dim nov As String
            nov = Trim(Value)
            If nov <> bSif_Obraz Then
                bSif_Obraz = nov
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property Sif_StsRabMesto() As String
        Get
            Sif_StsRabMesto = bSif_StsRabMesto
        End Get
        Set(ByVal Value As String)
            Dim nov As String
            nov = Trim(Value)
            If nov <> bSif_StsRabMesto Then
                bSif_StsRabMesto = nov
                ObrabCepnat(True)
            End If
        End Set
    End Property
    ''' <summary>
    ''' ParamOpst sends this as text even when it is empty. ProveriDuplMaticen skips its query for
    ''' "".
    ''' </summary>
    Public Property Mat_Br() As String
        Get
            Mat_Br = bMat_Br
        End Get
        Set(ByVal Value As String)
            Dim nov As String
            nov = Trim(Value)
            If nov <> bMat_Br Then
                bMat_Br = nov
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property Br_Obleka() As String
        Get
            Br_Obleka = bBr_Obleka
        End Get
        Set(ByVal Value As String)
            Dim nov As String
            nov = Trim(Value)
            If nov <> bBr_Obleka Then
                bBr_Obleka = nov
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Br_Cevli() As String
        Get
            Br_Cevli = bBr_Cevli
        End Get
        Set(ByVal Value As String)
            Dim nov As String
            nov = Trim(Value)
            If nov <> bBr_Cevli Then
                bBr_Cevli = nov
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Br_Kapa() As String
        Get
            Br_Kapa = bBr_Kapa
        End Get
        Set(ByVal Value As String)
            Dim nov As String
            nov = Trim(Value)
            If nov <> bBr_Kapa Then
                bBr_Kapa = nov
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Br_Dogovor_Rab() As String
        Get
            Br_Dogovor_Rab = bBr_Dogovor_Rab
        End Get
        Set(ByVal Value As String)
            Dim nov As String
            nov = Trim(Value)
            If nov <> bBr_Dogovor_Rab Then
                bBr_Dogovor_Rab = nov
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Bracen_Sts() As String
        Get
            Bracen_Sts = bBracen_Sts
        End Get
        Set(ByVal Value As String)
            Dim nov As String
            nov = Trim(Value)
            If nov <> bBracen_Sts Then
                bBracen_Sts = nov
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Krvna_Grupa() As String
        Get
            Krvna_Grupa = bKrvna_Grupa
        End Get
        Set(ByVal Value As String)
            Dim nov As String
            nov = Trim(Value)
            If nov <> bKrvna_Grupa Then
                bKrvna_Grupa = nov
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Adresa() As String
        Get
            Adresa = bAdresa
        End Get
        Set(ByVal Value As String)
            Dim nov As String
            nov = Trim(Value)
            If nov <> bAdresa Then
                bAdresa = nov
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Adresa2() As String
        Get
            Adresa2 = bAdresa2
        End Get
        Set(ByVal Value As String)
            Dim nov As String
            nov = Trim(Value)
            If nov <> bAdresa2 Then
                bAdresa2 = nov
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Telefon_Doma() As String
        Get
            Telefon_Doma = bTelefon_Doma
        End Get
        Set(ByVal Value As String)
            Dim nov As String
            nov = Trim(Value)
            If nov <> bTelefon_Doma Then
                bTelefon_Doma = nov
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property Telefon_Mob() As String
        Get
            Telefon_Mob = bTelefon_Mob
        End Get
        Set(ByVal Value As String)
            Dim nov As String
            nov = Trim(Value)
            If nov <> bTelefon_Mob Then
                bTelefon_Mob = nov
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property email_Adr() As String
        Get
            email_Adr = bemail_adr
        End Get
        Set(ByVal Value As String)
            Dim nov As String
            nov = Trim(Value)
            If nov <> bemail_adr Then
                bemail_adr = nov
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property Reg_Br() As String
        Get
            Reg_Br = bReg_Br
        End Get
        Set(ByVal Value As String)
            Dim nov As String
            nov = Trim(Value)
            If nov <> bReg_Br Then
                bReg_Br = nov
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Dali_Danok() As String
        Get
            Dali_Danok = bDali_Danok
        End Get
        Set(ByVal Value As String)
            Dim nov As String
            nov = Trim(Value)
            If nov <> bDali_Danok Then
                bDali_Danok = nov
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property RabMesto() As String
        Get
            RabMesto = bRabMesto
        End Get
        Set(ByVal Value As String)
            Dim nov As String
            nov = Trim(Value)
            If nov <> bRabMesto Then
                bRabMesto = nov
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Smeni_Rab() As String
        Get
            Smeni_Rab = bSmeni_Rab
        End Get
        Set(ByVal Value As String)
            Dim nov As String
            nov = Trim(Value)
            If nov <> bSmeni_Rab Then
                bSmeni_Rab = nov
                ObrabCepnat(True)
            End If
        End Set
    End Property
    ''' <summary>
    ''' DrugoReset sets the default "1", so a new record has a value here unless this setter changes
    ''' it.
    ''' </summary>
    Public Property Nacin_Ispl() As String
        Get
            Nacin_Ispl = bNacin_Ispl
        End Get
        Set(ByVal Value As String)
            Dim nov As String
            nov = Trim(Value)
            If nov <> bNacin_Ispl Then
                bNacin_Ispl = nov
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Sif_Banka() As String
        Get
            Sif_Banka = bSif_Banka
        End Get
        Set(ByVal Value As String)
            Dim nov As String
            nov = Trim(Value)
            If nov <> bSif_Banka Then
                bSif_Banka = nov
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Rab_Smetka() As String
        Get
            Rab_Smetka = bRab_Smetka
        End Get
        Set(ByVal Value As String)
            Dim nov As String
            nov = Trim(Value)
            If nov <> bRab_Smetka Then
                bRab_Smetka = nov
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Invalid() As String
        Get
            Invalid = bInvalid
        End Get
        Set(ByVal Value As String)
            Dim nov As String
            nov = Trim(Value)
            If nov <> bInvalid Then
                bInvalid = nov
                ObrabCepnat(True)
            End If
        End Set
    End Property

    ''' <summary>
    ''' From here on, setters store the value as given, without trimming or comparing. Those that
    ''' call ObrabCepnat(True) do so even when the value is the same.
    ''' </summary>
    Public Property Br_Boda() As Decimal
        Get
            Br_Boda = bBr_Boda
        End Get
        Set(ByVal Value As Decimal)
            bBr_Boda = Value
            ObrabCepnat(True)
        End Set
    End Property
    Public Property ClenVtorPenzStolb() As String
        Get
            ClenVtorPenzStolb = bClenVtorPenzStolb
        End Get
        Set(ByVal Value As String)
            bClenVtorPenzStolb = Value
            ObrabCepnat(True)
        End Set
    End Property
    Public Property Pov_Smetka() As String
        Get
            Pov_Smetka = bPov_Smetka
        End Get
        Set(ByVal Value As String)
            bPov_Smetka = Value
            ObrabCepnat(True)
        End Set
    End Property

    ''' <summary>
    ''' Any string is accepted here. ParamOpst maps "@" to "Z" and "" to "M", and sends every value
    ''' other than "M" or "Z" as "M".
    ''' </summary>
    Public Property Pol() As String
        Get
            Pol = bPol
        End Get
        Set(ByVal Value As String)
            bPol = Value
            ObrabCepnat(True)
        End Set
    End Property

    Public Property Vid_Staz() As String
        Get
            Vid_Staz = bVid_Staz
        End Get
        Set(ByVal Value As String)
            bVid_Staz = Value
            ObrabCepnat(True)
        End Set
    End Property

    Public Property Proc_0047() As Decimal
        Get
            Proc_0047 = bProc_0047
        End Get
        Set(ByVal Value As Decimal)
            bProc_0047 = Value
            ObrabCepnat(True)
        End Set
    End Property
    Public Property Proc_BenStaz() As Decimal
        Get
            Proc_BenStaz = bProc_BenStaz
        End Get
        Set(ByVal Value As Decimal)
            bProc_BenStaz = Value
            ObrabCepnat(True)
        End Set
    End Property

    ''' <summary>
    ''' Koef_Sloz, Staz_Vk, Mes_Prom_Staz and the properties from Dog_brutoplata onward, except
    ''' Slika and Jazici, store the value without calling ObrabCepnat.
    ''' </summary>
    Public Property Koef_Sloz() As Decimal
        Get
            Koef_Sloz = bKoef_Sloz
        End Get
        Set(ByVal Value As Decimal)
            bKoef_Sloz = Value
        End Set
    End Property
    Public Property Staz_Vk() As Integer
        Get
            Staz_Vk = bStaz_Vk
        End Get
        Set(ByVal Value As Integer)
            bStaz_Vk = Value
        End Set
    End Property
    Public Property Mes_Prom_Staz() As Integer
        Get
            Mes_Prom_Staz = bMes_Prom_Staz
        End Get
        Set(ByVal Value As Integer)
            bMes_Prom_Staz = Value
        End Set
    End Property
    ''' <summary>
    ''' Filled only when the record was loaded with ImeBridanoSifra; otherwise "". The same applies to
    ''' the other Ime* read-only properties.
    ''' </summary>
    ReadOnly Property ImeOrg() As String
        Get
            ImeOrg = tImeOrg
        End Get

    End Property
    ReadOnly Property ImeOpstRab() As String
        Get
            ImeOpstRab = tImeOpstRab
        End Get

    End Property
    ReadOnly Property ImeOpstZivee() As String
        Get
            ImeOpstZivee = tImeOpstZivee
        End Get

    End Property
    ReadOnly Property ImeBanka() As String
        Get
            ImeBanka = tImeBanka
        End Get

    End Property


    ReadOnly Property ImeFirma() As String
        Get
            ImeFirma = tImeFirma
        End Get

    End Property



    ReadOnly Property ImeProgr() As String
        Get
            ImeProgr = tIme_Progr
        End Get

    End Property

    ReadOnly Property ImeRabMesto() As String
        Get
            ImeRabMesto = tIme_RabMesto
        End Get

    End Property

    ReadOnly Property ImeStrSprema() As String
        Get
            ImeStrSprema = tIme_StrSprema

        End Get
    End Property
    ReadOnly Property ImeObraz() As String
        Get
            ImeObraz = tIme_Obraz

        End Get
    End Property

    ReadOnly Property ImeStsRabMesto() As String
        Get
            ImeStsRabMesto = tIme_StsRabMesto

        End Get
    End Property
    Public Property Dog_brutoplata() As Decimal
        Get
            Dog_brutoplata = bDog_brutoplata

        End Get
        Set(ByVal Value As Decimal)
            bDog_brutoplata = Value
        End Set
    End Property


    ''' <summary>
    ''' Must be set before loading. PodigniSlika reads the photo only when this is True, and
    ''' DrugoReset does not change it.
    ''' </summary>
    Public Property DigniSlikaDali() As Boolean
        Get
            DigniSlikaDali = bDigniSlikaDali

        End Get
        Set(ByVal Value As Boolean)
            bDigniSlikaDali = Value

        End Set
    End Property
    ''' <summary>
    ''' Setting Nothing after a photo was loaded makes the next update delete the stored photo and
    ''' write none. Setting bytes makes DodatnoNov write them.
    ''' </summary>
    Public Property Slika() As Byte()
        Get
            Slika = bSlika
        End Get
        Set(ByVal Value() As Byte)
            bSlika = Value
            ObrabCepnat(True)
        End Set
    End Property
    Public Property DatumRag() As Date
        Get
            DatumRag = bDatumRag
        End Get
        Set(ByVal Value As Date)
            bDatumRag = Value

        End Set
    End Property
    Public Property MestoRag() As String
        Get
            MestoRag = bMestoRag
        End Get
        Set(ByVal Value As String)
            bMestoRag = Value

        End Set
    End Property
    Public Property Br_ZdrLeg() As String
        Get
            Br_ZdrLeg = bBr_ZdrLeg

        End Get
        Set(ByVal Value As String)
            bBr_ZdrLeg = Value

        End Set
    End Property

    Public Property IdCard() As String
        Get
            IdCard = bId_Card

        End Get
        Set(ByVal Value As String)
            bId_Card = Value

        End Set
    End Property

    Public Property Voz_Dozvol() As String
        Get
            Voz_Dozvol = bVoz_Dozvol

        End Get
        Set(ByVal Value As String)
            bVoz_Dozvol = Value

        End Set
    End Property
    Public Property Vero_Isp() As String
        Get
            Vero_Isp = bVero_Isp

        End Get
        Set(ByVal Value As String)
            bVero_Isp = Value

        End Set
    End Property

    Public Property Opis() As String
        Get
            Opis = bOpis

        End Get
        Set(ByVal Value As String)
            bOpis = Value

        End Set
    End Property
    Public Property KonfFile() As String
        Get
            KonfFile = bKonfFile

        End Get
        Set(ByVal Value As String)
            bKonfFile = Value

        End Set
    End Property
    Public Property Stepen_Zgol() As Integer
        Get
            Stepen_Zgol = bStepen_Zgol

        End Get
        Set(ByVal Value As Integer)
            bStepen_Zgol = Value

        End Set
    End Property

    ''' <summary>
    ''' The getter returns the internal array itself, so changes made to it in place skip the
    ''' setter. Passing the same array back then finds equal lengths and equal entries and makes no
    ''' call. The setter copies Value, then compares each new entry with the stored one and keeps
    ''' the trimmed form.
    ''' </summary>
    Public Property Jazici() As String()
        Get
            Jazici = bSif_Jazik
        End Get
        Set(ByVal Value() As String)
            Dim J As Integer
            Dim i As Integer
            J = UBound(Value)
            Dim ArTmp(J) As String
            Array.Copy(Value, ArTmp, J + 1)
            ' On a length change, ObrabCepnat is called only if the old list held a real code.
            ' ReDim without Preserve then empties the array, so every element is compared again.
            ' Example: {""} replaced by {"3","5"} makes no call here, and then one call for each
            ' new code.
            If ArTmp.Length <> bSif_Jazik.Length Then
                If Join(bSif_Jazik, "") <> "" Then ObrabCepnat(True)
                ReDim bSif_Jazik(J)
            End If
            For i = 0 To J
                If ArTmp(i) <> bSif_Jazik(i) Then
                    ' The untrimmed input is compared with the stored trimmed value. An entry with
                    ' spaces, such as " 3", counts as a change each time it is set.
                    bSif_Jazik(i) = ArTmp(i).Trim
                    ObrabCepnat(True)
                End If
            Next i
        End Set
    End Property

    ''' <summary>
    ''' Stored as given. ParamOpst sends "" as DBNull and any other value through Konv.ObjVoInt.
    ''' </summary>
    Public Property Sif_Zarab() As String
        Get
            Sif_Zarab = bSif_Zarab

        End Get
        Set(ByVal Value As String)
            bSif_Zarab = Value

        End Set
    End Property

    Public Property SatiPrekuvremeni() As Integer
        Get
            SatiPrekuvremeni = bSatiPrekuvremeni

        End Get
        Set(ByVal Value As Integer)
            bSatiPrekuvremeni = Value

        End Set
    End Property


    Public Property Bonovi() As Integer
        Get
            Bonovi = bBonovi

        End Get
        Set(ByVal Value As Integer)
            bBonovi = Value

        End Set
    End Property


    Public Property Prevoz() As Integer
        Get
            Prevoz = bPrevoz

        End Get
        Set(ByVal Value As Integer)
            bPrevoz = Value

        End Set
    End Property

    Public Property Redosled() As Integer
        Get
            Redosled = bRedosled
        End Get
        Set(ByVal Value As Integer)
            bRedosled = Value
        End Set
    End Property

    ''' <summary>
    ''' DrugoReset does not clear this. It keeps its value across resets until Smesti or this setter
    ''' changes it.
    ''' </summary>
    Public Property Prisuten_TekMesec() As String
        Get
            Return bPrisuten_TekMesec
        End Get
        Set(ByVal Value As String)
            bPrisuten_TekMesec = Value
        End Set
    End Property

    Public Property DaliRakov() As String
        Get
            Return bDaliRakov
        End Get
        Set(ByVal Value As String)
            bDaliRakov = Value
        End Set
    End Property

#End Region
End Class
