' Holds one earnings-type record keyed by a code, with its attributes and a list of related base
' codes, and moves it to and from SQL Server through stored procedures. The BazaOpstObj overrides
' split the work: key handling, filling parameters for load, insert, update and delete, copying a
' reader row into fields in Smesti, and checking required fields in VoRed. The base-code list is
' read by PodigniDodatno through SmestiZarOsn and written by the Dodatno* overrides as separate
' rows, one per non-empty code. Setters store a value and call ObrabCepnat(True), and DodeliOdObj
' is raised after a reset or from DodatnoRaise.
Imports System.Data.SqlClient
Imports System.Data

Public Class BazaZarab
    Inherits BazaOpstObj

    'Pozajmena shema:
    Dim bSifZarab As String
    Dim bImeZarab As String
    Dim bSif_NacPresZ As String
    Dim bOsn_Izved As String
    Dim bVid_Sati As String
    Dim bProcent As Decimal
    Dim bPrik_PriVnes As String
    Dim bOsn_Danok As String
    Dim bOsn_ProcZadr As String
    Dim bVo_MesFondSati As String
    Dim bZa_Prosek_Bol As String
    Dim bZa_Prosek_Odmor As String
    Dim bZa_HranaPrevoz As String
    Dim bValuta As String
    Dim bSif_Staz As String
    Dim bSif_Nadomest As String
    Dim bKolonaVoKartica As Integer

    ''' <summary>
    ''' Base codes tied to this record; after a reset or an empty load it holds one "" element, so
    ''' loops over it see "no codes" rather than an unallocated array.
    ''' </summary>
    Dim bSifZarabOsn() As String

    Dim pSifZarab As String

    'Noe... moeme i vo SPECIFICEN DEL vo BazaOpstObj. No vo nasiot primer se reflektira i do Grid-ot.
    'Zosto ne go napravivme vo opstoto? Sepak odgovor e teza... vo primerot, ne se pravi modif na vece nastanata 
    'Matic ili Khart, tuku se APENDira nov red.
    Dim bKol_Sati_Oz As String
    Dim bKol_Izn_Oz As Decimal

    ''' <summary>
    ''' Kept as "" in memory but sent to the database as DBNull.Value by ParamZaednicki.
    ''' </summary>
    Dim bSif_GrupaZarab As String

    ''' <summary>
    ''' Raised at the end of DrugoReset and from DodatnoRaise, after the fields hold their new
    ''' values.
    ''' </summary>
    Event DodeliOdObj()

    Public Sub New()
    End Sub

    Public Overrides Function InternoIme() As String
        Return "Zarab"
    End Function

    Protected Overrides Sub KlucReset()
        bSifZarab = ""
    End Sub

    ''' <summary>
    ''' Sifra must not be Nothing, since Trim is called on it; surrounding spaces never reach the
    ''' key.
    ''' </summary>
    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        bSifZarab = Sifra.Trim
    End Sub

    Public Overrides Sub DrugoReset()
        bImeZarab = ""
        bSif_NacPresZ = ""
        bOsn_Izved = ""
        ' Assigning Nothing to a Decimal gives 0, so a reset record sends Procent 0 rather than a
        ' null.
        bProcent = Nothing
        bPrik_PriVnes = ""
        bOsn_Danok = ""
        bOsn_ProcZadr = ""
        bVo_MesFondSati = ""
        bZa_Prosek_Bol = ""
        bZa_Prosek_Odmor = ""
        bZa_HranaPrevoz = ""
        bValuta = ""
        bSif_Staz = ""
        bSif_Nadomest = ""
        bVid_Sati = ""
        ' Nothing on an Integer gives 0.
        bKolonaVoKartica = Nothing

        bKol_Sati_Oz = ""
        bKol_Izn_Oz = Nothing
        bSif_GrupaZarab = ""

        ' One empty element, not a zero-length array, so UBound is 0 and DodatnoNov and
        ' DajNizaZarabOsn skip it as empty.
        ReDim bSifZarabOsn(0)
        bSifZarabOsn(0) = ""

        RaiseEvent DodeliOdObj()
    End Sub

    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub

    '###########################################################################
    'Dodatoci neshta:
    '###########################################################################

    Protected Overrides Function DodatnoNov(ByVal MojCmd As SqlCommand) As Boolean
        ' Runs the save procedure once per non-empty code on the same command, clearing the
        ' parameters each pass so only the current pair is sent.
        With MojCmd
            .CommandType = CommandType.StoredProcedure
            .CommandText = "pl_ZacuvajZarIzvedOsnovici"

            Dim i As Integer

            For i = 0 To UBound(bSifZarabOsn)
                If bSifZarabOsn(i) <> "" Then
                    .Parameters.Clear()
                    .Parameters.Add(New SqlParameter("@Sif_ZarabIzv", bSifZarab))
                    ' Each code must parse as Int16: "12" is sent as 12, while text such as "A1"
                    ' or a value above 32767 throws and stops the loop part-way.
                    .Parameters.Add(New SqlParameter("@Sif_ZarabOsn", Convert.ToInt16(bSifZarabOsn(i))))
                    .ExecuteNonQuery()
                End If
            Next
        End With
        ' True is returned whatever was written; failures surface only as exceptions.
        Return True
    End Function


    ''' <summary>
    ''' Update replaces the whole set: the delete procedure runs for this key first, then every
    ''' non-empty code is inserted again, so the rows match the array as it is now.
    ''' </summary>
    Protected Overrides Function DodatnoIzm(ByVal MojCmd As SqlCommand) As Boolean
        DodatnoBrisi(MojCmd)
        DodatnoNov(MojCmd)
        Return True
    End Function

    ''' <summary>
    ''' Passes the key with table name ZARIZVEDOSNOVICI to the shared delete procedure; ParamBrisi
    ''' uses the same procedure with ZARAB for the main row.
    ''' </summary>
    Protected Overrides Function DodatnoBrisi(ByVal MojCmd As SqlCommand) As Boolean
        With MojCmd
            .CommandType = CommandType.StoredProcedure
            .CommandText = "pl_BrisiMatic"
            .Parameters.Clear()
            .Parameters.Add(New SqlParameter("@Sifra", bSifZarab))
            .Parameters.Add(New SqlParameter("@Tabela", "ZARIZVEDOSNOVICI"))
            .ExecuteNonQuery()
        End With
        Return True
    End Function

    ''' <summary>
    ''' Loads the base codes for the key passed in, not for bSifZarab, and overwrites the whole
    ''' array through SmestiZarOsn.
    ''' </summary>
    Protected Overrides Sub PodigniDodatno(ByVal pSifZarab As String, ByVal cnTek As SqlConnection)
        Dim sqlCmd As New SqlCommand
        Dim sqlRead As SqlDataReader

        With sqlCmd
            .Connection = cnTek
            .CommandType = CommandType.StoredProcedure
            .CommandText = "pl_lkpZarIzvedOsnovici"
            .Parameters.Clear()
            .Parameters.Add(New SqlParameter("@Sif_ZarabIzv", pSifZarab))

        End With
        ' The reader stays open until SmestiZarOsn has read every row, and is closed before the
        ' connection is used again.
        sqlRead = sqlCmd.ExecuteReader

        SmestiZarOsn(sqlRead)

        sqlRead.Close()

    End Sub

    ''' <summary>
    ''' CommandType is not set here, so it keeps whatever the caller put on the command.
    ''' </summary>
    Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlCommand, ByRef pSifZarab As String)
        With MojCmd
            pSifZarab = pSifZarab
            .CommandText = "pl_PodigniMatic"
            .Parameters.Clear()
            .Parameters.Add(New SqlParameter("@Sifra", pSifZarab))
            .Parameters.Add(New SqlParameter("@Tabela", "ZARAB"))
        End With
    End Sub

    ''' <summary>
    ''' Adds the parameters shared by insert and update without clearing first, so ParamNov and
    ''' ParamIzm clear before calling it; names must match both procedures.
    ''' </summary>
    Private Sub ParamZaednicki(ByVal MojCmd As SqlCommand)
        With MojCmd
            .Parameters.Add(New SqlParameter("@Sif_Zarab", bSifZarab))
            .Parameters.Add(New SqlParameter("@Ime_Zarab", bImeZarab))
            .Parameters.Add(New SqlParameter("@Sif_NacPresZ", bSif_NacPresZ))
            ' A Decimal field cannot be null here, so an unset percentage goes out as 0.
            .Parameters.Add(New SqlParameter("@Procent", bProcent))
            .Parameters.Add(New SqlParameter("@Osn_Izved", bOsn_Izved))
            .Parameters.Add(New SqlParameter("@Prik_PriVnes", bPrik_PriVnes))
            .Parameters.Add(New SqlParameter("@Osn_Danok", bOsn_Danok))
            .Parameters.Add(New SqlParameter("@Osn_ProcZadr", bOsn_ProcZadr))
            .Parameters.Add(New SqlParameter("@Vo_MesFondSati", bVo_MesFondSati))
            .Parameters.Add(New SqlParameter("@Za_Prosek_Bol", bZa_Prosek_Bol))
            .Parameters.Add(New SqlParameter("@Za_Prosek_Odmor", bZa_Prosek_Odmor))
            .Parameters.Add(New SqlParameter("@Za_HranaPrevoz", bZa_HranaPrevoz))
            .Parameters.Add(New SqlParameter("@KolonaVoKartica", bKolonaVoKartica))
            .Parameters.Add(New SqlParameter("@Valuta", bValuta))
            .Parameters.Add(New SqlParameter("@Sif_Staz", bSif_Staz))
            .Parameters.Add(New SqlParameter("@Sif_Nadomest", bSif_Nadomest))
            .Parameters.Add(New SqlParameter("@Vid_Sati", bVid_Sati))

            .Parameters.Add(New SqlParameter("@Kol_Sati_Oz", bKol_Sati_Oz))
            .Parameters.Add(New SqlParameter("@Kol_Izn_Oz", bKol_Izn_Oz))

            'Vnimanie: Go primam kako EMPTY no treba da go isprakja kako DBNull.Value
            .Parameters.Add(New SqlParameter("@Sif_GrupaZarab", IIf(bSif_GrupaZarab = "", DBNull.Value, bSif_GrupaZarab)))

        End With
    End Sub

    ''' <summary>
    ''' Like ParamIzm, it relies on the caller for CommandType, while ParamBrisi sets it itself.
    ''' </summary>
    Protected Overrides Sub ParamNov(ByVal MojCmd As SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajZarab"
            .Parameters.Clear()
            ParamZaednicki(MojCmd)
        End With
    End Sub

    Protected Overrides Sub ParamIzm(ByVal MojCmd As SqlCommand)
        With MojCmd
            .CommandText = "pl_IzmeniZarab"
            .Parameters.Clear()
            ParamZaednicki(MojCmd)
        End With
    End Sub

    Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlCommand)
        With MojCmd
            .CommandType = CommandType.StoredProcedure
            .CommandText = "pl_BrisiMatic"
            .Parameters.Clear()
            .Parameters.Add(New SqlParameter("@Sifra", bSifZarab))
            .Parameters.Add(New SqlParameter("@Tabela", "ZARAB"))
        End With

    End Sub

    ''' <summary>
    ''' Checks in a fixed order and stops at the first failure: undefined state, then missing key,
    ''' then missing name; only a True result means the record passes these checks.
    ''' </summary>
    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlConnection) As Boolean
        Dim pole As String

        Dim nevneseno As String = resTek.GetString("nevneseno")
        Dim pl As String = resTek.GetString("pole")
        pole = ""

        If eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = "Nedefiniran"
            Return False
        End If

        If bSifZarab = "" Then
            ' The message is two resource texts joined by a space.
            NasaGreska.Poraka = resTek.GetString("neokpole") & " " & resTek.GetString("p-gr_orged")
            Return False
        End If

        If bImeZarab = "" Then
            pole = resTek.GetString("Ime")
        End If

        If pole <> "" Then
            ' Resource texts are joined without spaces, e.g. with an empty name the message is
            ' nevneseno, then the pole text, then the Ime text.
            NasaGreska.Poraka = nevneseno & pl & pole
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' DaliSifra decides whether the key is also taken from the row; with False the current key is
    ''' kept and only the other fields are replaced.
    ''' </summary>
    Protected Overrides Sub Smesti(ByVal sqlRead As SqlDataReader, ByVal DaliSifra As Boolean)
        Try
            ' Convert.ToString turns DBNull into "", so null columns read this way become empty
            ' strings.
            If DaliSifra = True Then bSifZarab = Convert.ToString(sqlRead("sif_zarab")).Trim
            bImeZarab = Convert.ToString(sqlRead("ime_Zarab")).Trim
            ' Only the key, name, Prik_PriVnes, Vo_MesFondSati and Sif_Staz are trimmed; other
            ' text columns keep padding from the database.
            bSif_NacPresZ = Convert.ToString(sqlRead("Sif_NacPresZ"))

            bOsn_Izved = Konv.ObjVoStr(sqlRead("Osn_Izved"))
            bProcent = Konv.ObjVoDec(sqlRead("Procent"))
            bPrik_PriVnes = Convert.ToString(sqlRead("Prik_PriVnes")).Trim
            bOsn_Danok = Convert.ToString(sqlRead("Osn_Danok"))
            bOsn_ProcZadr = Konv.ObjVoStr(sqlRead("Osn_ProcZadr"))

            bVo_MesFondSati = Convert.ToString(sqlRead("Vo_MesFondSati")).Trim
            bZa_Prosek_Bol = Convert.ToString(sqlRead("Za_Prosek_Bol"))
            bZa_Prosek_Odmor = Konv.ObjVoStr(sqlRead("Za_Prosek_Odmor"))

            bValuta = Konv.ObjVoStr(sqlRead("Valuta"))
            bSif_Staz = Convert.ToString(sqlRead("Sif_Staz")).Trim

            bSif_Nadomest = Convert.ToString(sqlRead("Sif_Nadomest"))

            bZa_HranaPrevoz = Konv.ObjVoStr(sqlRead("Za_HranaPrevoz"))
            bKolonaVoKartica = Konv.ObjVoInt(sqlRead("KolonaVoKartica"))

            bVid_Sati = Konv.ObjVoStr(sqlRead("Vid_Sati"))

            bKol_Sati_Oz = Konv.ObjVoStr(sqlRead("Kol_Sati_Oz"))
            bKol_Izn_Oz = Konv.ObjVoDec(sqlRead("Kol_Izn_Oz"))

            bSif_GrupaZarab = Konv.ObjVoStr(sqlRead("Sif_GrupaZarab"))

        Catch exc As Exception
            ' Shows the error and rethrows, so the caller still sees it; fields assigned before
            ' the failing column keep their new values, later ones keep their old ones.
            MsgBox(exc.Message() & exc.Source() & exc.GetBaseException.ToString)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Fills the base-code array from a reader that must return a Sif_ZarabOsn column, one code per
    ''' row.
    ''' </summary>
    Private Sub SmestiZarOsn(ByVal sqlReadZ As SqlDataReader)

        Dim Cnt As Integer = -1

        ' The buffer starts with 51 rows (indices 0 to 50) and grows when more are read. It is
        ' then cut to the rows read, so 3 rows leave indices 0 to 2.
        ReDim bSifZarabOsn(50)
        Do While sqlReadZ.Read()
            Cnt += 1
            ' With 51 rows already held (indices 0 to 50), row 52 gives Cnt 51, so the upper bound
            ' grows to 102 and the next 51 rows need no resize.
            If Cnt > UBound(bSifZarabOsn) Then ReDim Preserve bSifZarabOsn(Cnt * 2)
            bSifZarabOsn(Cnt) = Convert.ToString(sqlReadZ("Sif_ZarabOsn"))
        Loop
        ' No rows: same single-"" shape as after DrugoReset.
        If Cnt < 0 Then
            ReDim bSifZarabOsn(0)
            bSifZarabOsn(0) = ""
        Else
            ReDim Preserve bSifZarabOsn(Cnt)
        End If

    End Sub

    ''' <summary>
    ''' Read-only; the key changes only through SmestiKluc or Smesti.
    ''' </summary>
    Public ReadOnly Property Sif_Zarab() As String
        Get
            Return bSifZarab
        End Get
    End Property

    Public Property Ime_Zarab() As String
        Get
            Return bImeZarab
        End Get
        Set(ByVal Value As String)
            ' Trimmed before comparing, so setting "  Plata " over a stored "Plata" changes
            ' nothing and does not call ObrabCepnat.
            Dim NovaImeZarab As String = Trim(Value)
            If NovaImeZarab <> bImeZarab Then
                bImeZarab = NovaImeZarab
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property Sif_NacPresZ() As String
        Get
            Return bSif_NacPresZ
        End Get
        Set(ByVal Value As String)
            If Value <> bSif_NacPresZ Then
                bSif_NacPresZ = Value
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property Osn_Izved() As String
        Get
            Return bOsn_Izved
        End Get
        Set(ByVal Value As String)
            ' The raw value is compared with the stored uppercase one: with "X" stored, setting
            ' "x" differs, so "X" is stored again and ObrabCepnat still runs.
            If Value <> bOsn_Izved Then
                bOsn_Izved = UCase(Value)
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property Prik_PriVnes() As String
        Get
            Return bPrik_PriVnes
        End Get
        Set(ByVal Value As String)
            If Value <> bPrik_PriVnes Then
                bPrik_PriVnes = UCase(Value)
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property Vid_Sati() As String
        Get
            Return bVid_Sati
        End Get
        Set(ByVal Value As String)
            If Value <> bVid_Sati Then
                bVid_Sati = UCase(Value)
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property Procent() As Decimal
        Get
            Return bProcent
        End Get
        Set(ByVal Value As Decimal)
            ' Unlike the text setters above, this and the setters down to Kol_Izn_Oz (except
            ' Kol_Sati_Oz) call ObrabCepnat even when the value is unchanged.
            bProcent = Value
            ObrabCepnat(True)
        End Set
    End Property

    Public Property Osn_Danok() As String
        Get
            Return bOsn_Danok
        End Get
        Set(ByVal Value As String)
            bOsn_Danok = Value
            ObrabCepnat(True)
        End Set
    End Property

    Public Property Osn_ProcZadr() As String
        Get
            Return bOsn_ProcZadr
        End Get
        Set(ByVal Value As String)
            bOsn_ProcZadr = Value
            ObrabCepnat(True)
        End Set
    End Property

    Public Property Vo_MesFondSati() As String
        Get
            Return bVo_MesFondSati
        End Get
        Set(ByVal Value As String)
            bVo_MesFondSati = Value
            ObrabCepnat(True)
        End Set
    End Property

    Public Property Za_Prosek_Bol() As String
        Get
            Return bZa_Prosek_Bol
        End Get
        Set(ByVal Value As String)
            bZa_Prosek_Bol = Value
            ObrabCepnat(True)
        End Set
    End Property

    Public Property Za_Prosek_Odmor() As String
        Get
            Return bZa_Prosek_Odmor
        End Get
        Set(ByVal Value As String)
            bZa_Prosek_Odmor = Value
            ObrabCepnat(True)
        End Set
    End Property

    Public Property Za_HranaPrevoz() As String
        Get
            Return bZa_HranaPrevoz
        End Get
        Set(ByVal Value As String)
            bZa_HranaPrevoz = Value
            ObrabCepnat(True)
        End Set
    End Property

    Public Property Valuta() As String
        Get
            Return bValuta
        End Get
        Set(ByVal Value As String)
            bValuta = Value
            ObrabCepnat(True)
        End Set
    End Property

    Public Property Sif_Staz() As String
        Get
            Return bSif_Staz
        End Get
        Set(ByVal Value As String)
            bSif_Staz = Value
            ObrabCepnat(True)
        End Set
    End Property

    Public Property Sif_Nadomest() As String
        Get
            Return bSif_Nadomest
        End Get
        Set(ByVal Value As String)
            bSif_Nadomest = Value
            ObrabCepnat(True)
        End Set
    End Property

    Public Property KolonaVoKartica() As Integer
        Get
            Return bKolonaVoKartica
        End Get
        Set(ByVal Value As Integer)
            bKolonaVoKartica = Value
            ObrabCepnat(True)
        End Set
    End Property

    Public Property Kol_Sati_Oz() As String
        Get
            Return bKol_Sati_Oz
        End Get
        Set(ByVal Value As String)
            If Value <> bKol_Sati_Oz Then
                bKol_Sati_Oz = UCase(Value)
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property Kol_Izn_Oz() As Decimal
        Get
            Return bKol_Izn_Oz
        End Get
        Set(ByVal Value As Decimal)
            bKol_Izn_Oz = Value
            ObrabCepnat(True)
        End Set
    End Property

    Public Property Sif_GrupaZarab() As String
        Get
            Return bSif_GrupaZarab
        End Get
        Set(ByVal Value As String)
            If Value <> bSif_GrupaZarab Then
                bSif_GrupaZarab = UCase(Value)
                ObrabCepnat(True)
            End If
        End Set
    End Property

    ''' <summary>
    ''' The getter returns the internal array itself, so edits to it by a caller bypass the setter
    ''' and ObrabCepnat.
    ''' </summary>
    Public Property Zarab_Osn() As String()

        Get
            Return bSifZarabOsn
        End Get
        Set(ByVal Value() As String)

            'Verojatno potreba Clone na contents, zosto inaku se zakacuvam vo prakjanje reference
            Dim ggg As Integer = UBound(Value)
            ' Copies the input so later changes to the caller's array do not reach this object;
            ' Value must not be Nothing, since UBound needs an array.
            Dim pvB(ggg) As String
            Dim i As Integer

            Array.Copy(Value, pvB, ggg + 1)

            ' On a length change ObrabCepnat runs only if codes were already present, and the
            ' array is reallocated with Nothing elements so each incoming code differs and is
            ' stored.
            If pvB.Length <> bSifZarabOsn.Length Then
                If DajNizaZarabOsn <> "" Then ObrabCepnat(True)
                ReDim bSifZarabOsn(ggg)
            End If

            For i = 0 To ggg
                ' With the same length, only differing slots are written: {"1","2"} set to
                ' {"1","5"} stores "5" at index 1 alone, trimmed after the comparison.
                If pvB(i) <> bSifZarabOsn(i) Then
                    bSifZarabOsn(i) = pvB(i).Trim
                    ObrabCepnat(True)
                End If
            Next

        End Set
    End Property

    ''' <summary>
    ''' Joins the non-empty codes with ", ": {"1","","3"} gives "1, 3", and an all-empty array gives
    ''' "".
    ''' </summary>
    Public ReadOnly Property DajNizaZarabOsn() As String
        Get
            Dim NizaA As String = ""
            Dim i As Integer

            For i = 0 To UBound(bSifZarabOsn)
                If bSifZarabOsn(i) <> "" Then
                    If NizaA <> "" Then NizaA &= ", "
                    NizaA &= bSifZarabOsn(i)
                End If
            Next

            Return NizaA

        End Get
    End Property

End Class
