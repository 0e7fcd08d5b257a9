''' <summary>
''' Holds one row of the Firmi table in private fields and fills the hooks that the base class
''' BazaOpstObj uses to load, insert, update, delete and validate that row. A load runs ParamPodigni
''' to set up the pl_PodigniMatic command and then Smesti to copy the reader's columns into the
''' fields. A save runs ParamNov or ParamIzm, which pick the procedure and let ParamOpst bind every
''' saved field. The public properties trim strings and call ObrabCepnat(True) only when a value
''' really changes. DrugoReset and DodatnoRaise both raise DodeliOdObj so that handlers can read the
''' current values back.
''' </summary>
Public Class BazaFirmi
    Inherits BazaOpstObj

    ''' <summary>
    ''' Raised with no arguments, from DrugoReset after every field has been blanked and from
    ''' DodatnoRaise; handlers read the new state through the properties.
    ''' </summary>
    Public Event DodeliOdObj()

    ''' <summary>
    ''' Primary key of the row. Only KlucReset, SmestiKluc and Smesti (when DaliSifra is True) write
    ''' it, and the public Sifra_Firma property is read-only, which is why DrugoReset leaves it
    ''' untouched.
    ''' </summary>
    Private bSifra_Firma As String
    Private bImeFirma As String
    Private bAdresa As String
    Private bBroj As String
    Private bMesto As String
    Private bOpstina As String
    Private bPosta As String
    Private bKod_Opstina As String
    Private bPov_Br_Tel As String
    Private bTelefon As String
    Private bFax As String
    Private bKontakt_Lice As String
    Private bTel_Kontakt As String
    Private bE_Mail As String
    Private bDejnost As String
    Private bVid_Obvrznik As String
    Private bDanocen As String
    Private bMat_Br As String
    Private bReg_Br As String
    Private bSmetka As String
    ''' <summary>
    ''' An empty value means no code: ParamOpst sends it as SQL NULL instead of an empty string, and
    ''' bSif_ZarabStaz follows the same rule.
    ''' </summary>
    Private bSifra_Ban As String
    Private bNac_Pres_Staz As String
    Private bIme_Dr_Komora As String
    Private bKartNsl1Kol As String
    Private bKartNsl2Kol As String
    Private bKartNsl3Kol As String
    Private bKartNsl4Kol As String
    Private bKartNsl5Kol As String
    Private bKartDopNsl1Kol As String
    Private bKartDopNsl2Kol As String
    Private bKartDopNsl3Kol As String
    Private bTek_GodMes_Pres As String
    Private bPatekaExport As String
    Private bSif_ZarabStaz As String
    Private bPresm_OdNeto As String

    ''' <summary>
    ''' The decimal fields go back to 0D in DrugoReset and are read through Konv.ObjVoDec in Smesti,
    ''' so they are never trimmed or compared as text.
    ''' </summary>
    Private bProc_Staz As Decimal
    Private bMaxProc_Staz As Decimal

    Private bBod_Smena1 As Decimal
    Private bBod_Smena2 As Decimal
    Private bBod_Smena3 As Decimal
    Private bBod_Smena4 As Decimal
    Private bBod_Smena5 As Decimal
    Private bPros_SatiMes As Decimal

    ''' <summary>
    ''' The t-prefixed fields hold display names from other tables. They are filled only when a load
    ''' runs with ImeBridanoSifra set, are read-only from outside, and are never sent back on save.
    ''' </summary>
    Private tImeBanka As String
    Private tIme_Zarab As String

    ''' <summary>
    ''' These five fields are read in Smesti with Konv.ObjVoStr rather than
    ''' Convert.ToString(...).Trim like the older string fields, so what a load leaves in them
    ''' depends on that helper.
    ''' </summary>
    Private bSmetka_Zadolz As String
    Private bPodSmetka_Zadolz As String
    Private bOzn_Firma As String
    Private bKonto_Zadolz As String
    Private bPrograma As String

    Public Overrides Function InternoIme() As String
        Return "Firmi"
    End Function

    ''' <summary>
    ''' Clears only the key. DrugoReset clears the data fields, so the key and the data can be reset
    ''' independently.
    ''' </summary>
    Protected Overrides Sub KlucReset()
        bSifra_Firma = ""
    End Sub
    ''' <summary>
    ''' Stores the key exactly as given, with no trim. Smesti trims the key it reads, so a key set
    ''' here with surrounding spaces would not match the same key loaded from the database.
    ''' </summary>
    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        bSifra_Firma = Sifra
    End Sub
    ''' <summary>
    ''' Blanks every data field: strings to empty, decimals to 0D, and the display names through
    ''' PrazniTugiSifri. The event is raised last so that handlers never see a half-cleared object.
    ''' A new field must be reset here too, or it would carry the previous record's value across a
    ''' reset.
    ''' </summary>
    Public Overrides Sub DrugoReset()
        bImeFirma = "" : bAdresa = "" : bBroj = ""
        bMesto = "" : bOpstina = "" : bPosta = ""
        bKod_Opstina = "" : bPov_Br_Tel = ""
        bTelefon = "" : bFax = "" : bKontakt_Lice = "" : bTel_Kontakt = ""
        bE_Mail = "" : bDejnost = "" : bVid_Obvrznik = "" : bDanocen = ""
        bMat_Br = "" : bReg_Br = "" : bSmetka = "" : bSifra_Ban = ""
        bNac_Pres_Staz = "" : bIme_Dr_Komora = ""
        bKartNsl1Kol = "" : bKartNsl2Kol = "" : bKartNsl3Kol = ""
        bKartNsl4Kol = "" : bKartNsl5Kol = ""
        bKartDopNsl1Kol = "" : bKartDopNsl2Kol = "" : bKartDopNsl3Kol = ""
        bSif_ZarabStaz = "" : bTek_GodMes_Pres = ""

        bProc_Staz = 0D
        bMaxProc_Staz = 0D
        bBod_Smena1 = 0D
        bBod_Smena2 = 0D
        bBod_Smena3 = 0D
        bBod_Smena4 = 0D
        bBod_Smena5 = 0D

        bPatekaExport = ""
        bPresm_OdNeto = ""

        bPros_SatiMes = 0D

        bSmetka_Zadolz = ""
        bPodSmetka_Zadolz = ""
        bOzn_Firma = ""
        bKonto_Zadolz = ""
        bPrograma = ""

        PrazniTugiSifri()
        RaiseEvent DodeliOdObj()
    End Sub
    ''' <summary>
    ''' Kept as its own method because Smesti also calls it when a load runs without
    ''' ImeBridanoSifra.
    ''' </summary>
    Private Sub PrazniTugiSifri()
        tImeBanka = ""
        tIme_Zarab = ""
    End Sub
    ''' <summary>
    ''' Raises the same event as DrugoReset without changing any field.
    ''' </summary>
    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub
    ''' <summary>
    ''' Prepares the load command: the procedure name, the key, the table name and, only when names
    ''' are wanted, the name flag.
    ''' </summary>
    Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlClient.SqlCommand, ByRef pSifra_Firma As String)
        With MojCmd
            ' Runs before the parameter is built. Because pSifra_Firma is ByRef here, any change
            ' this call makes to it is both sent as @Sifra and returned to the caller.
            Sifrovnici.SifraAdj("Firmi", pSifra_Firma)

            .CommandText = "pl_PodigniMatic"
            ' Clearing after CommandText is set and before anything is added keeps parameters from
            ' an earlier use of the same command out of the load.
            .Parameters.Clear()
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra", pSifra_Firma))
            .Parameters.Add(New SqlClient.SqlParameter("@Tabela", "Firmi"))
            ' The parameter is added only when names are wanted. Smesti reads the ImeBanka and
            ' Ime_Zarab columns under the same flag, so both places must test ImeBridanoSifra the
            ' same way.
            If ImeBridanoSifra Then
                .Parameters.Add(New SqlClient.SqlParameter("@ImeBridanoSifra", "D"))
            End If
        End With
    End Sub
    Protected Overrides Sub ParamNov(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajFirmi"

            ParamOpst(MojCmd)
        End With
    End Sub
    Protected Overrides Sub ParamIzm(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_IzmeniFirmi"

            ParamOpst(MojCmd)
        End With
    End Sub
    Protected Sub ParamOpst(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            ' Clearing first means that calling this twice on one command does not add the same
            ' parameter names twice.
            .Parameters.Clear()
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", bSifra_Firma))
            .Parameters.Add(New SqlClient.SqlParameter("@ImeFirma", bImeFirma))
            .Parameters.Add(New SqlClient.SqlParameter("@Adresa", bAdresa))
            .Parameters.Add(New SqlClient.SqlParameter("@Broj", bBroj))
            .Parameters.Add(New SqlClient.SqlParameter("@Mesto", bMesto))
            .Parameters.Add(New SqlClient.SqlParameter("@Opstina", bOpstina))
            .Parameters.Add(New SqlClient.SqlParameter("@Posta", bPosta))
            .Parameters.Add(New SqlClient.SqlParameter("@Kod_Opstina", bKod_Opstina))
            .Parameters.Add(New SqlClient.SqlParameter("@Pov_Br_Tel", bPov_Br_Tel))
            .Parameters.Add(New SqlClient.SqlParameter("@Telefon", bTelefon))
            .Parameters.Add(New SqlClient.SqlParameter("@Fax", bFax))
            .Parameters.Add(New SqlClient.SqlParameter("@Kontakt_Lice", bKontakt_Lice))
            .Parameters.Add(New SqlClient.SqlParameter("@Tel_Kontakt", bTel_Kontakt))
            .Parameters.Add(New SqlClient.SqlParameter("@E_Mail", bE_Mail))
            .Parameters.Add(New SqlClient.SqlParameter("@Dejnost", bDejnost))
            .Parameters.Add(New SqlClient.SqlParameter("@Vid_Obvrznik", bVid_Obvrznik))
            .Parameters.Add(New SqlClient.SqlParameter("@Danocen", bDanocen))
            .Parameters.Add(New SqlClient.SqlParameter("@Mat_Br", bMat_Br))
            .Parameters.Add(New SqlClient.SqlParameter("@Reg_Br", bReg_Br))
            .Parameters.Add(New SqlClient.SqlParameter("@Smetka", bSmetka))
            ' IIf turns an empty code into DBNull.Value, so the database receives NULL. For
            ' example, bSifra_Ban "" is sent as NULL and "12" is sent as "12".
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Ban", IIf(bSifra_Ban = "", DBNull.Value, bSifra_Ban)))
            ' Decimals are passed as Decimal objects, so the SqlParameter infers a decimal SQL
            ' type from the value.
            .Parameters.Add(New SqlClient.SqlParameter("@Proc_Staz", bProc_Staz))
            .Parameters.Add(New SqlClient.SqlParameter("@MaxProc_Staz", bMaxProc_Staz))
            .Parameters.Add(New SqlClient.SqlParameter("@Nac_Pres_Staz", bNac_Pres_Staz))
            .Parameters.Add(New SqlClient.SqlParameter("@Ime_Dr_Komora", bIme_Dr_Komora))

            .Parameters.Add(New SqlClient.SqlParameter("@Bod_Smena1", bBod_Smena1))
            .Parameters.Add(New SqlClient.SqlParameter("@Bod_Smena2", bBod_Smena2))
            .Parameters.Add(New SqlClient.SqlParameter("@Bod_Smena3", bBod_Smena3))
            .Parameters.Add(New SqlClient.SqlParameter("@Bod_Smena4", bBod_Smena4))
            .Parameters.Add(New SqlClient.SqlParameter("@Bod_Smena5", bBod_Smena5))

            .Parameters.Add(New SqlClient.SqlParameter("@KartNsl1Kol", bKartNsl1Kol))
            .Parameters.Add(New SqlClient.SqlParameter("@KartNsl2Kol", bKartNsl2Kol))
            .Parameters.Add(New SqlClient.SqlParameter("@KartNsl3Kol", bKartNsl3Kol))
            .Parameters.Add(New SqlClient.SqlParameter("@KartNsl4Kol", bKartNsl4Kol))
            .Parameters.Add(New SqlClient.SqlParameter("@KartNsl5Kol", bKartNsl5Kol))
            .Parameters.Add(New SqlClient.SqlParameter("@KartDopNsl1Kol", bKartDopNsl1Kol))
            .Parameters.Add(New SqlClient.SqlParameter("@KartDopNsl2Kol", bKartDopNsl2Kol))
            .Parameters.Add(New SqlClient.SqlParameter("@KartDopNsl3Kol", bKartDopNsl3Kol))

            .Parameters.Add(New SqlClient.SqlParameter("@PatekaExport", bPatekaExport))
            ' Same empty-to-NULL rule as @Sifra_Ban, applied to the second code field.
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_ZarabStaz", IIf(bSif_ZarabStaz = "", DBNull.Value, bSif_ZarabStaz)))
            .Parameters.Add(New SqlClient.SqlParameter("@Pros_SatiMes", bPros_SatiMes))
            .Parameters.Add(New SqlClient.SqlParameter("@Presm_OdNeto", bPresm_OdNeto))

            .Parameters.Add(New SqlClient.SqlParameter("@Smetka_Zadolz", bSmetka_Zadolz))
            .Parameters.Add(New SqlClient.SqlParameter("@PodSmetka_Zadolz", bPodSmetka_Zadolz))
            .Parameters.Add(New SqlClient.SqlParameter("@Ozn_Firma", bOzn_Firma))
            .Parameters.Add(New SqlClient.SqlParameter("@Konto_Zadolz", bKonto_Zadolz))
            .Parameters.Add(New SqlClient.SqlParameter("@Programa", bPrograma))

        End With
    End Sub
    ''' <summary>
    ''' Deletes by key through pl_BrisiMatic with the table name, using bSifra_Firma as it stands,
    ''' with no SifraAdj call as in ParamPodigni.
    ''' </summary>
    Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_BrisiMatic"
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra", bSifra_Firma))
            .Parameters.Add(New SqlClient.SqlParameter("@Tabela", "Firmi"))
        End With
    End Sub
    ''' <summary>
    ''' Returns True only when the object is defined, has a non-empty name and, for a new record
    ''' under a positive limit, the table still has room. The first two failures put the text into
    ''' NasaGreska.Poraka. The limit failure shows the NadminatBrFirmi message through Msg.Por
    ''' instead and leaves NasaGreska as it was.
    ''' </summary>
    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlClient.SqlConnection) As Boolean
        ' The message is SGre, then sPol, then the field text, joined with no separator, so any
        ' spacing between them has to come from the resource strings.
        Dim SGre = resTek.GetString("nevneseno") : Dim sPol = resTek.GetString("pole")
        Dim rGreska As String = ""
        ' Checked first, so an undefined object fails before any field is examined. Poraka then
        ' gets the fixed text "Nedefiniran", not a resource string.
        If eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = "Nedefiniran"
            Return False
        End If

        ' ImeFirma is the only required field. Both the setter and Smesti trim it, so a name made
        ' only of spaces arrives here as empty and fails.
        If bImeFirma = "" Then rGreska = resTek.GetString("m-imefirma")
        If rGreska <> "" Then
            NasaGreska.Poraka = SGre & sPol & rGreska
            Return False
        End If

        ' The limit applies only to inserts and only when KolkuFirmiMoze is above zero; zero or
        ' less turns the check off. Example: with a limit of 3 and 2 rows, 2 < 3 passes; with 3
        ' rows, 3 >= 3 is refused. Edits of existing rows never run the count.
        If TekParam.KolkuFirmiMoze > 0 AndAlso eSostojba = SostDataObj.DefiniranNov Then
            Dim Broj As Integer
            ' Counts all rows of Firmi on the cn connection. ExecuteScalar needs that connection
            ' to be open at this point.
            Dim cmd As New SqlClient.SqlCommand("SELECT Count(*) FROM Firmi", cn)
            Broj = Konv.ObjVoInt(cmd.ExecuteScalar)
            If Broj >= TekParam.KolkuFirmiMoze Then
                Msg.Por("NadminatBrFirmi")
                Return False
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' Copies the current row of the reader into the fields, so the reader must already be
    ''' positioned on a row. The older string columns go through Convert.ToString, which turns
    ''' DBNull into an empty string, and are then trimmed. DaliSifra False leaves the key as it was.
    ''' An exception stops the copy part way, and the fields after the failing column keep their old
    ''' values.
    ''' </summary>
    Protected Overrides Sub Smesti(ByVal sqlRead As SqlClient.SqlDataReader, ByVal DaliSifra As Boolean)
        Try
            If DaliSifra Then
                bSifra_Firma = Convert.ToString(sqlRead("Sifra_Firma")).Trim
            End If
            bImeFirma = Convert.ToString(sqlRead("ImeFirma")).Trim
            bAdresa = Convert.ToString(sqlRead("Adresa")).Trim
            bBroj = Convert.ToString(sqlRead("Broj")).Trim

            bMesto = Convert.ToString(sqlRead("Mesto")).Trim
            bOpstina = Convert.ToString(sqlRead("Opstina")).Trim
            bPosta = Convert.ToString(sqlRead("Posta")).Trim

            bKod_Opstina = Convert.ToString(sqlRead("Kod_Opstina")).Trim
            bPov_Br_Tel = Convert.ToString(sqlRead("Pov_Br_Tel")).Trim
            bTelefon = Convert.ToString(sqlRead("Telefon")).Trim
            bFax = Convert.ToString(sqlRead("Fax")).Trim

            bKontakt_Lice = Convert.ToString(sqlRead("Kontakt_Lice")).Trim
            bTel_Kontakt = Convert.ToString(sqlRead("Tel_Kontakt")).Trim
            bE_Mail = Convert.ToString(sqlRead("E_Mail")).Trim

            bDejnost = Convert.ToString(sqlRead("Dejnost")).Trim
            bVid_Obvrznik = Convert.ToString(sqlRead("Vid_Obvrznik")).Trim

            bDanocen = Convert.ToString(sqlRead("Danocen")).Trim
            bMat_Br = Convert.ToString(sqlRead("Mat_Br")).Trim
            bReg_Br = Convert.ToString(sqlRead("Reg_Br")).Trim
            bSmetka = Convert.ToString(sqlRead("Smetka")).Trim
            bSifra_Ban = Convert.ToString(sqlRead("Sifra_Ban")).Trim

            bProc_Staz = Konv.ObjVoDec(sqlRead("Proc_Staz"))
            bMaxProc_Staz = Konv.ObjVoDec(sqlRead("MaxProc_Staz"))

            bNac_Pres_Staz = Convert.ToString(sqlRead("Nac_Pres_Staz")).Trim
            bIme_Dr_Komora = Convert.ToString(sqlRead("Ime_Dr_Komora")).Trim

            bBod_Smena1 = Konv.ObjVoDec(sqlRead("Bod_Smena1"))
            bBod_Smena2 = Konv.ObjVoDec(sqlRead("Bod_Smena2"))
            bBod_Smena3 = Konv.ObjVoDec(sqlRead("Bod_Smena3"))
            bBod_Smena4 = Konv.ObjVoDec(sqlRead("Bod_Smena4"))
            bBod_Smena5 = Konv.ObjVoDec(sqlRead("Bod_Smena5"))

            bKartNsl1Kol = Convert.ToString(sqlRead("KartNsl1Kol")).Trim
            bKartNsl2Kol = Convert.ToString(sqlRead("KartNsl2Kol")).Trim
            bKartNsl3Kol = Convert.ToString(sqlRead("KartNsl3Kol")).Trim
            bKartNsl4Kol = Convert.ToString(sqlRead("KartNsl4Kol")).Trim
            bKartNsl5Kol = Convert.ToString(sqlRead("KartNsl5Kol")).Trim
            bKartDopNsl1Kol = Convert.ToString(sqlRead("KartDopNsl1Kol")).Trim
            bKartDopNsl2Kol = Convert.ToString(sqlRead("KartDopNsl2Kol")).Trim
            bKartDopNsl3Kol = Convert.ToString(sqlRead("KartDopNsl3Kol")).Trim

            bTek_GodMes_Pres = Convert.ToString(sqlRead("Tek_GodMes_Pres")).Trim

            bPatekaExport = Convert.ToString(sqlRead("PatekaExport")).Trim
            bSif_ZarabStaz = Convert.ToString(sqlRead("Sif_ZarabStaz")).Trim

            bPros_SatiMes = Konv.ObjVoDec(sqlRead("Pros_SatiMes"))

            bSmetka_Zadolz = Konv.ObjVoStr(sqlRead("Smetka_Zadolz"))
            bPodSmetka_Zadolz = Konv.ObjVoStr(sqlRead("PodSmetka_Zadolz"))
            bOzn_Firma = Konv.ObjVoStr(sqlRead("Ozn_Firma"))
            bKonto_Zadolz = Konv.ObjVoStr(sqlRead("Konto_Zadolz"))
            bPrograma = Konv.ObjVoStr(sqlRead("Programa"))
            ' This column is read in its own Try. If the read throws, the exception is swallowed,
            ' bPresm_OdNeto keeps its earlier value, and the remaining columns are still read.
            Try
                bPresm_OdNeto = Konv.ObjVoStr(sqlRead("Presm_OdNeto"))
            Catch exc As Exception
            End Try

            ' These columns exist only when @ImeBridanoSifra was sent in ParamPodigni. Without the
            ' flag, the names are cleared so they cannot belong to an earlier record.
            If ImeBridanoSifra Then
                tImeBanka = Konv.ObjVoStr(sqlRead("ImeBanka"))
                tIme_Zarab = Konv.ObjVoStr(sqlRead("Ime_Zarab"))
            Else
                PrazniTugiSifri()
            End If

        Catch exc As Exception
            ' Reports the error to the user and returns normally, so no exception reaches the
            ' caller.
            MsgBox(exc.Message + exc.Source + exc.GetBaseException.ToString)
        End Try
    End Sub
    Private Sub SmestiBarKodovi(ByVal sqlReadbark As SqlClient.SqlDataReader)

    End Sub

    ''' <summary>
    ''' Read-only from outside. The key changes only through SmestiKluc, KlucReset or a load with
    ''' DaliSifra True.
    ''' </summary>
    Public ReadOnly Property Sifra_Firma() As String
        Get
            Return bSifra_Firma
        End Get
    End Property
    ''' <summary>
    ''' Every string setter in this class follows one pattern: trim, compare with the stored value,
    ''' and only on a real change store it and call ObrabCepnat(True). Example: with bImeFirma
    ''' "Alfa", assigning "  Alfa " trims to "Alfa", matches, and flags nothing; assigning "Beta"
    ''' stores it and flags the change. Trim turns Nothing into an empty string.
    ''' </summary>
    Public Property ImeFirma() As String
        Get
            Return bImeFirma
        End Get
        Set(ByVal Vrednost As String)
            Dim NovaVred = Trim(Vrednost)
            If NovaVred <> bImeFirma Then
                bImeFirma = NovaVred
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Adresa() As String
        Get
            Return bAdresa
        End Get
        Set(ByVal Vrednost As String)
            Dim NovaVred = Trim(Vrednost)
            If NovaVred <> bAdresa Then
                bAdresa = NovaVred
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Broj() As String
        Get
            Return bBroj
        End Get
        Set(ByVal Vrednost As String)
            Dim NovaVred = Trim(Vrednost)
            If NovaVred <> bBroj Then
                bBroj = NovaVred
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Mesto() As String
        Get
            Return bMesto
        End Get
        Set(ByVal Vrednost As String)
            Dim NovaVred = Trim(Vrednost)
            If NovaVred <> bMesto Then
                bMesto = NovaVred
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Opstina() As String
        Get
            Return bOpstina
        End Get
        Set(ByVal Vrednost As String)
            Dim NovaVred = Trim(Vrednost)
            If NovaVred <> bOpstina Then
                bOpstina = NovaVred
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Posta() As String
        Get
            Return bPosta
        End Get
        Set(ByVal Vrednost As String)
            Dim NovaVred = Trim(Vrednost)
            If NovaVred <> bPosta Then
                bPosta = NovaVred
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Kod_Opstina() As String
        Get
            Return bKod_Opstina
        End Get
        Set(ByVal Vrednost As String)
            Dim NovaVred = Trim(Vrednost)
            If NovaVred <> bKod_Opstina Then
                bKod_Opstina = NovaVred
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Pov_Br_Tel() As String
        Get
            Return bPov_Br_Tel
        End Get
        Set(ByVal Vrednost As String)
            Dim NovaVred = Trim(Vrednost)
            If NovaVred <> bPov_Br_Tel Then
                bPov_Br_Tel = NovaVred
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Telefon() As String
        Get
            Return bTelefon
        End Get
        Set(ByVal Vrednost As String)
            Dim NovaVred = Trim(Vrednost)
            If NovaVred <> bTelefon Then
                bTelefon = NovaVred
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Fax() As String
        Get
            Return bFax
        End Get
        Set(ByVal Vrednost As String)
            Dim NovaVred = Trim(Vrednost)
            If NovaVred <> bFax Then
                bFax = NovaVred
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Kontakt_lice() As String
        Get
            Return bKontakt_Lice
        End Get
        Set(ByVal Vrednost As String)
            Dim NovaVred = Trim(Vrednost)
            If NovaVred <> bKontakt_Lice Then
                bKontakt_Lice = NovaVred
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Tel_Kontakt() As String
        Get
            Return bTel_Kontakt
        End Get
        Set(ByVal Vrednost As String)
            Dim NovaVred = Trim(Vrednost)
            If NovaVred <> bTel_Kontakt Then
                bTel_Kontakt = NovaVred
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property E_Mail() As String
        Get
            Return bE_Mail
        End Get
        Set(ByVal Vrednost As String)
            Dim NovaVred = Trim(Vrednost)
            If NovaVred <> bE_Mail Then
                bE_Mail = NovaVred
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Dejnost() As String
        Get
            Return bDejnost
        End Get
        Set(ByVal Vrednost As String)
            Dim NovaVred = Trim(Vrednost)
            If NovaVred <> bDejnost Then
                bDejnost = NovaVred
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Vid_Obvrznik() As String
        Get
            Return bVid_Obvrznik
        End Get
        Set(ByVal Vrednost As String)
            Dim NovaVred = Trim(Vrednost)
            If NovaVred <> bVid_Obvrznik Then
                bVid_Obvrznik = NovaVred
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Danocen() As String
        Get
            Return bDanocen
        End Get
        Set(ByVal Vrednost As String)
            Dim NovaVred = Trim(Vrednost)
            If NovaVred <> bDanocen Then
                bDanocen = NovaVred
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Mat_Br() As String
        Get
            Return bMat_Br
        End Get
        Set(ByVal Vrednost As String)
            Dim NovaVred = Trim(Vrednost)
            If NovaVred <> bMat_Br Then
                bMat_Br = NovaVred
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Reg_Br() As String
        Get
            Return bReg_Br
        End Get
        Set(ByVal Vrednost As String)
            Dim NovaVred = Trim(Vrednost)
            If NovaVred <> bReg_Br Then
                bReg_Br = NovaVred
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Smetka() As String
        Get
            Return bSmetka
        End Get
        Set(ByVal Vrednost As String)
            Dim NovaVred = Trim(Vrednost)
            If NovaVred <> bSmetka Then
                bSmetka = NovaVred
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Sifra_Ban() As String
        Get
            Return bSifra_Ban
        End Get
        Set(ByVal Vrednost As String)
            Dim NovaVred = Trim(Vrednost)
            If NovaVred <> bSifra_Ban Then
                bSifra_Ban = NovaVred
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Sif_ZarabStaz() As String
        Get
            Return bSif_ZarabStaz
        End Get
        Set(ByVal Vrednost As String)
            Dim NovaVred = Trim(Vrednost)
            If NovaVred <> bSif_ZarabStaz Then
                bSif_ZarabStaz = NovaVred
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property Nac_Pres_Staz() As String
        Get
            Return bNac_Pres_Staz
        End Get
        Set(ByVal Vrednost As String)
            Dim NovaVred = Trim(Vrednost)
            If NovaVred <> bNac_Pres_Staz Then
                bNac_Pres_Staz = NovaVred
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Ime_Dr_Komora() As String
        Get
            Return bIme_Dr_Komora
        End Get
        Set(ByVal Vrednost As String)
            Dim NovaVred = Trim(Vrednost)
            If NovaVred <> bIme_Dr_Komora Then
                bIme_Dr_Komora = NovaVred
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property KartNsl1Kol() As String
        Get
            Return bKartNsl1Kol
        End Get
        Set(ByVal Vrednost As String)
            Dim NovaVred = Trim(Vrednost)
            If NovaVred <> bKartNsl1Kol Then
                bKartNsl1Kol = NovaVred
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property KartNsl2Kol() As String
        Get
            Return bKartNsl2Kol
        End Get
        Set(ByVal Vrednost As String)
            Dim NovaVred = Trim(Vrednost)
            If NovaVred <> bKartNsl2Kol Then
                bKartNsl2Kol = NovaVred
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property KartNsl3Kol() As String
        Get
            Return bKartNsl3Kol
        End Get
        Set(ByVal Vrednost As String)
            Dim NovaVred = Trim(Vrednost)
            If NovaVred <> bKartNsl3Kol Then
                bKartNsl3Kol = NovaVred
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property KartNsl4Kol() As String
        Get
            Return bKartNsl4Kol
        End Get
        Set(ByVal Vrednost As String)
            Dim NovaVred = Trim(Vrednost)
            If NovaVred <> bKartNsl4Kol Then
                bKartNsl4Kol = NovaVred
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property KartNsl5Kol() As String
        Get
            Return bKartNsl5Kol
        End Get
        Set(ByVal Vrednost As String)
            Dim NovaVred = Trim(Vrednost)
            If NovaVred <> bKartNsl5Kol Then
                bKartNsl5Kol = NovaVred
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property KartDopNsl1Kol() As String
        Get
            Return bKartDopNsl1Kol
        End Get
        Set(ByVal Vrednost As String)
            Dim NovaVred = Trim(Vrednost)
            If NovaVred <> bKartDopNsl1Kol Then
                bKartDopNsl1Kol = NovaVred
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property KartDopNsl2Kol() As String
        Get
            Return bKartDopNsl2Kol
        End Get
        Set(ByVal Vrednost As String)
            Dim NovaVred = Trim(Vrednost)
            If NovaVred <> bKartDopNsl2Kol Then
                bKartDopNsl2Kol = NovaVred
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property KartDopNsl3Kol() As String
        Get
            Return bKartDopNsl3Kol
        End Get
        Set(ByVal Vrednost As String)
            Dim NovaVred = Trim(Vrednost)
            If NovaVred <> bKartDopNsl3Kol Then
                bKartDopNsl3Kol = NovaVred
                ObrabCepnat(True)
            End If
        End Set
    End Property


    ''' <summary>
    ''' A change here is flagged through ObrabCepnat, but ParamOpst has no parameter for this field,
    ''' so neither the insert nor the update procedure receives the new value.
    ''' </summary>
    Public Property Tek_GodMes_Pres() As String
        Get
            Return bTek_GodMes_Pres
        End Get
        Set(ByVal Vrednost As String)
            Dim NovaVred = Trim(Vrednost)
            If NovaVred <> bTek_GodMes_Pres Then
                bTek_GodMes_Pres = NovaVred
                ObrabCepnat(True)
            End If
        End Set
    End Property

    ''' <summary>
    ''' The decimal setters skip the trim and compare by number, so 5 and 5.00 are equal and do not
    ''' flag a change.
    ''' </summary>
    Public Property Proc_Staz() As Decimal
        Get
            Return bProc_Staz
        End Get
        Set(ByVal Vrednost As Decimal)
            If Vrednost <> bProc_Staz Then
                bProc_Staz = Vrednost
                ObrabCepnat(True)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Stored as given. No setter or VoRed check compares it with Proc_Staz or limits its range.
    ''' </summary>
    Public Property MaxProc_Staz() As Decimal
        Get
            Return bMaxProc_Staz
        End Get
        Set(ByVal Vrednost As Decimal)
            If Vrednost <> bMaxProc_Staz Then
                bMaxProc_Staz = Vrednost
                ObrabCepnat(True)
            End If
        End Set
    End Property


    ''' <summary>
    ''' The five Bod_Smena values are independent of each other. Each is sent as its own parameter,
    ''' and VoRed validates none of them.
    ''' </summary>
    Public Property Bod_Smena1() As Decimal
        Get
            Return bBod_Smena1
        End Get
        Set(ByVal Vrednost As Decimal)
            If Vrednost <> bBod_Smena1 Then
                bBod_Smena1 = Vrednost
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Bod_Smena2() As Decimal
        Get
            Return bBod_Smena2
        End Get
        Set(ByVal Vrednost As Decimal)
            If Vrednost <> bBod_Smena2 Then
                bBod_Smena2 = Vrednost
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Bod_Smena3() As Decimal
        Get
            Return bBod_Smena3
        End Get
        Set(ByVal Vrednost As Decimal)
            If Vrednost <> bBod_Smena3 Then
                bBod_Smena3 = Vrednost
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Bod_Smena4() As Decimal
        Get
            Return bBod_Smena4
        End Get
        Set(ByVal Vrednost As Decimal)
            If Vrednost <> bBod_Smena4 Then
                bBod_Smena4 = Vrednost
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Bod_Smena5() As Decimal
        Get
            Return bBod_Smena5
        End Get
        Set(ByVal Vrednost As Decimal)
            If Vrednost <> bBod_Smena5 Then
                bBod_Smena5 = Vrednost
                ObrabCepnat(True)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stored trimmed like the other strings. The setter does not check whether the path exists.
    ''' </summary>
    Public Property PatekaExport() As String
        Get
            Return bPatekaExport
        End Get
        Set(ByVal Vrednost As String)
            Dim NovaVred = Trim(Vrednost)
            If NovaVred <> bPatekaExport Then
                bPatekaExport = NovaVred
                ObrabCepnat(True)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Empty unless the last load ran with ImeBridanoSifra set. It is also cleared by DrugoReset.
    ''' </summary>
    Public ReadOnly Property ImeBanka() As String
        Get
            Return tImeBanka
        End Get
    End Property
    ''' <summary>
    ''' Same rule as ImeBanka: empty unless the last load ran with ImeBridanoSifra set.
    ''' </summary>
    Public ReadOnly Property Ime_Zarab() As String
        Get
            Return tIme_Zarab
        End Get
    End Property

    ''' <summary>
    ''' This is the only value Smesti reads under its own guard, so after a failed read this
    ''' property can still show the previous record's value.
    ''' </summary>
    Public Property Presm_OdNeto() As String
        Get
            Return bPresm_OdNeto
        End Get
        Set(ByVal Vrednost As String)
            Dim NovaVred = Trim(Vrednost)
            If NovaVred <> bPresm_OdNeto Then
                bPresm_OdNeto = NovaVred
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property Pros_SatiMes() As Decimal
        Get
            Return bPros_SatiMes
        End Get
        Set(ByVal Vrednost As Decimal)
            If Vrednost <> bPros_SatiMes Then
                bPros_SatiMes = Vrednost
                ObrabCepnat(True)
            End If
        End Set
    End Property

    ''' <summary>
    ''' This setter and the four after it store trimmed text. Smesti fills the same fields through
    ''' Konv.ObjVoStr, so a loaded value is whatever that helper returns and may not be trimmed.
    ''' </summary>
    Public Property Smetka_Zadolz() As String
        Get
            Return bSmetka_Zadolz
        End Get
        Set(ByVal Vrednost As String)
            Dim NovaVred = Trim(Vrednost)
            If NovaVred <> bSmetka_Zadolz Then
                bSmetka_Zadolz = NovaVred
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property PodSmetka_Zadolz() As String
        Get
            Return bPodSmetka_Zadolz
        End Get
        Set(ByVal Vrednost As String)
            Dim NovaVred = Trim(Vrednost)
            If NovaVred <> bPodSmetka_Zadolz Then
                bPodSmetka_Zadolz = NovaVred
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property Ozn_Firma() As String
        Get
            Return bOzn_Firma
        End Get
        Set(ByVal Vrednost As String)
            Dim NovaVred = Trim(Vrednost)
            If NovaVred <> bOzn_Firma Then
                bOzn_Firma = NovaVred
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Konto_Zadolz() As String
        Get
            Return bKonto_Zadolz
        End Get
        Set(ByVal Vrednost As String)
            Dim NovaVred = Trim(Vrednost)
            If NovaVred <> bKonto_Zadolz Then
                bKonto_Zadolz = NovaVred
                ObrabCepnat(True)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Programa is the last field bound by ParamOpst. For a new property to round-trip, it needs a
    ''' field, a reset in DrugoReset, a read in Smesti and a parameter in ParamOpst.
    ''' </summary>
    Public Property Programa() As String
        Get
            Return bPrograma
        End Get
        Set(ByVal Vrednost As String)
            Dim NovaVred = Trim(Vrednost)
            If NovaVred <> bPrograma Then
                bPrograma = NovaVred
                ObrabCepnat(True)
            End If
        End Set
    End Property
End Class
