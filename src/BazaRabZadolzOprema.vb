''' <summary>
''' Holds one equipment assignment keyed by a worker code and a handover date, together with its
''' list of StaOprema rows, and moves it to and from SQL Server through stored procedures. Setting
''' Sif_Rabot or Datum_Od reloads the record as soon as the worker code is non-empty, and
''' PodigniDodatno then fills bStaOprema from pl_PodigniRabZadolzOprema. On save, the header command
''' is a parameterless procedure and CistoDodatnoNov writes the rows with one call per item. An edit
''' or delete first removes every row for the key through DodBrs. ParamKluc supplies the same two
''' key parameters to every procedure, so all of them need bSif_Rabot to hold integer text.
''' </summary>
Public Class BazaRabZadolzOprema
    Inherits BazaOpstObj

    Public Event DodeliOdObj()


    ''' <summary>
    ''' Converted with Convert.ToInt32 in ParamKluc, so it must hold integer text before any
    ''' database call; the Sif_Rabot setter stores either an empty string or an integer's text.
    ''' </summary>
    Private bSif_Rabot As String
    'Vo smislata na izveshtai
    Private bImeRab As String = ""
    Private bDatum_Od As Date
    ''' <summary>
    ''' Item rows for the current key; Nothing means no rows were loaded or set, which
    ''' CistoDodatnoNov treats as nothing to insert.
    ''' </summary>
    Private bStaOprema() As StaOprema
    Private pSif_Rabot As String

    Private bPovekeObidi As Boolean = True

    Public Overrides Function InternoIme() As String
        Return "Zadolzuvawe so oprema"
    End Function


    Protected Overrides Sub KlucReset()
        bSif_Rabot = ""
        bDatum_Od = Date.Today()
    End Sub

    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        bSif_Rabot = Sifra
    End Sub

    'Samo kaj ripanje, i kaj SmestiKluc
    Public Overrides Sub DrugoReset()
        'Mora da se postapi ova za vo slucaj nekoi stavki zavisat od kluc
        bStaOprema = Nothing

        bPovekeObidi = 0
        ' Raised after the items are cleared, so handlers see no item list for the new key.
        RaiseEvent DodeliOdObj()

    End Sub

    ''' <summary>
    ''' Adds the two key parameters shared by every procedure here; Convert.ToInt32 throws
    ''' FormatException when bSif_Rabot is empty or not numeric, so callers need a complete key
    ''' first.
    ''' </summary>
    Private Sub ParamKluc(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Rabot", Convert.ToInt32(bSif_Rabot)))
            .Parameters.Add(New SqlClient.SqlParameter("@DatumPredavanje", bDatum_Od))
        End With
    End Sub

    ''' <summary>
    ''' Loads the header through the same procedure PodigniDodatno uses for the rows; the
    ''' SebePodigni argument is ignored and the key alone selects the record.
    ''' </summary>
    Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlClient.SqlCommand, ByVal SebePodigni As Boolean)
        With MojCmd
            .CommandText = "pl_PodigniRabZadolzOprema"
            .Parameters.Clear()
            ParamKluc(MojCmd)
        End With
    End Sub

    'Baza site obicno treba da raisat ova
    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()

    End Sub

    Public Sub ForsCepnat()
        ObrabCepnat(1)
    End Sub

    ''' <summary>
    ''' Header save sends no columns at all; the rows themselves are written by CistoDodatnoNov.
    ''' </summary>
    Protected Overrides Sub ParamNov(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "sp_ZacuvajNisto"
            .Parameters.Clear()
        End With
    End Sub

    Protected Overrides Sub ParamIzm(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "sp_ZacuvajNisto"
            .Parameters.Clear()
        End With
    End Sub

    ''' <summary>
    ''' Inserts one row per item through pl_ZacuvajRabZadolzOprema, reusing the caller's command for
    ''' every call; returns True without any call when there are no items.
    ''' </summary>
    Private Function CistoDodatnoNov(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        If bStaOprema Is Nothing Then Return True

        Dim Stavka As Integer

        With MojCmd
            .CommandText = "pl_ZacuvajRabZadolzOprema"
            For Stavka = 0 To UBound(bStaOprema)
                ' Items with an empty equipment code are skipped and never reach the database.
                If Me.bStaOprema(Stavka).Sif_Oprema <> "" Then
                    ' Cleared on each pass because the same command still carries the previous
                    ' item's parameters.
                    .Parameters.Clear()
                    ParamKluc(MojCmd)
                    .Parameters.Add(New SqlClient.SqlParameter("@Sif_Oprema", bStaOprema(Stavka).Sif_Oprema))
                    .Parameters.Add(New SqlClient.SqlParameter("@Kolicina", bStaOprema(Stavka).Kolicina))
                    .Parameters.Add(New SqlClient.SqlParameter("@Broj", bStaOprema(Stavka).Broj))
                    .Parameters.Add(New SqlClient.SqlParameter("@Cena", bStaOprema(Stavka).Cena))
                    .Parameters.Add(New SqlClient.SqlParameter("@DatumProcenka", bStaOprema(Stavka).DatumProcenka))
                    .ExecuteNonQuery()
                End If
            Next

        End With

        Return 1

    End Function

    Protected Overrides Function DodatnoNov(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        Return CistoDodatnoNov(MojCmd)
    End Function

    Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_BrisiRabZadolzOprema"
            .Parameters.Clear()
            ParamKluc(MojCmd)
        End With

    End Sub

    ''' <summary>
    ''' Deletes every row for the key and reports success only when the procedure's return value is
    ''' 0; any exception, including a failed key conversion, leaves the result False.
    ''' </summary>
    Protected Function DodBrs(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        Dim Greska As Integer
        Dim Resultat As Boolean = 0
        Try
            With MojCmd
                .CommandText = "pl_BrisiRabZadolzOprema"
                .Parameters.Clear()
                ParamKluc(MojCmd)
                .Parameters.Add(New SqlClient.SqlParameter("@Greska", SqlDbType.Int))
                .Parameters("@Greska").Direction = ParameterDirection.ReturnValue
                .ExecuteNonQuery()

                Greska = Convert.ToInt32(.Parameters("@Greska").Value)

                If Greska = 0 Then Resultat = 1 Else Resultat = 0
            End With

        Catch ex As Exception

        End Try
        Return Resultat
    End Function

    ''' <summary>
    ''' An edit is a delete followed by a full re-insert of bStaOprema; if the delete fails nothing
    ''' is inserted and False is returned.
    ''' </summary>
    Protected Overrides Function DodatnoIzm(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        If DodBrs(MojCmd) Then
            If DodatnoNovIzm(MojCmd) = 0 Then Return 0
        Else
            Return 0
        End If


        Return 1
    End Function

    ''' <summary>
    ''' Goes through DodBrs so that a nonzero procedure return value fails the delete.
    ''' </summary>
    Protected Overrides Function DodatnoBrisi(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        If DodBrs(MojCmd) = 0 Then Return 0
        Return 1

    End Function

    ''' <summary>
    ''' Only an undefined state is rejected, with the message text Nedefiniran; every other state
    ''' passes.
    ''' </summary>
    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlClient.SqlConnection) As Boolean
        Dim GNevPole As String = resTek.GetStrRob("nevneseno")
        Dim GPole As String = resTek.GetStrRob("pole")

        Dim GShemaIme As String = ""

        If eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = "Nedefiniran"
            Return 0

        End If

        If GShemaIme <> "" Then
            NasaGreska.Poraka = GNevPole & GPole & GShemaIme
            Return 0
        End If

        Return 1
    End Function

    ''' <summary>
    ''' Only the two key columns are read, and only when DaliSifra is set; read errors are shown in
    ''' a message box and not rethrown, which can leave the key partly set.
    ''' </summary>
    Protected Overrides Sub Smesti(ByVal sqlRead As SqlClient.SqlDataReader, ByVal DaliSifra As Boolean)
        Try
            If DaliSifra Then
                bSif_Rabot = ObjVoStr(sqlRead("Sif_Rabot"))
                bDatum_Od = ObjVoDate(sqlRead("DatumPredavanje"))
            End If

        Catch ex As Exception
            MsgBox(ex.Message & ex.Source & ex.GetBaseException.ToString)
        End Try


    End Sub

    ''' <summary>
    ''' Reads item rows into bStaOprema on its own command over cnTek. Example: with 25 rows the
    ''' array starts at bound 20 (21 slots), the 22nd row makes Stavka 21 and raises the bound to
    ''' 120, and the final ReDim trims it to 24. With no rows Stavka stays -1 and the array ends
    ''' with zero length, not Nothing.
    ''' </summary>
    Protected Overrides Sub PodigniDodatno(ByVal cnTek As SqlClient.SqlConnection)
        Dim cmdPod As New SqlClient.SqlCommand

        Dim Stavka As Integer = -1
        Dim GornaGranica As Integer = 20

        ReDim bStaOprema(GornaGranica)

        With cmdPod
            .Connection = cnTek
            .CommandType = CommandType.StoredProcedure
            .CommandText = "pl_PodigniRabZadolzOprema"
            .Parameters.Clear()

            ParamKluc(cmdPod)
        End With

        Dim rsPodStavki As SqlClient.SqlDataReader = cmdPod.ExecuteReader()
        Dim MoeOprema As BazaOprema

        While rsPodStavki.Read()
            Stavka = Stavka + 1

            If Stavka > GornaGranica Then
                GornaGranica = GornaGranica + 100
                ReDim Preserve bStaOprema(GornaGranica)
            End If

            MoeOprema = New BazaOprema
            With bStaOprema(Stavka)

                .Sif_Oprema = ObjVoStr(rsPodStavki("Sif_Oprema"))
                .Ime_Oprema = ObjVoStr(rsPodStavki("Ime"))
                .Kolicina = ObjVoDec(rsPodStavki("Kolicina"))
                .Broj = ObjVoStr(rsPodStavki("Broj"))
                .Cena = ObjVoDec(rsPodStavki("Cena"))
                .DatumProcenka = ObjVoDate(rsPodStavki("DatumProcenka"))

            End With

        End While

        ' Closed before the trim so the connection is free for further commands.
        rsPodStavki.Close()

        ReDim Preserve bStaOprema(Stavka)

    End Sub

    Protected Function DodatnoNovIzm(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        Return CistoDodatnoNov(MojCmd)
    End Function

    ''' <summary>
    ''' Only the worker code decides completeness; GledajBroj is not used and the date always has a
    ''' value.
    ''' </summary>
    Public Overrides Function KompletenKluc(ByVal GledajBroj As Boolean) As Boolean
        If bSif_Rabot = "" Then Return 0
        Return 1
    End Function

    Private Function SebePodigni() As Boolean
        Dim izlez As Boolean
        Dim dummi As Greski

        ' The error details from Podigni are discarded; only the success flag is returned.
        izlez = Podigni(True, PodigniOpcii.PostoiNepostoi, dummi)
        Return izlez

    End Function

    Public Property Sif_Rabot() As String
        Get
            Return bSif_Rabot
        End Get
        Set(ByVal Value As String)
            ' Normalises the code through TxtVoInt: a result of 0 stores an empty key, otherwise
            ' the integer's own text, so inputs that convert to the same integer give the same
            ' key; a complete key reloads the record at once.
            Dim NovaVrednost As String
            Dim NovInt As Integer

            NovaVrednost = Trim(Value)
            NovInt = TxtVoInt(NovaVrednost)

            If NovInt = 0 Then
                NovaVrednost = ""

            Else
                NovaVrednost = NovInt.ToString

            End If

            bSif_Rabot = NovaVrednost

            If KompletenKluc(1) Then SebePodigni()

        End Set
    End Property

    Public Property Datum_Od() As Date
        Get
            Return bDatum_Od
        End Get
        Set(ByVal Value As Date)
            bDatum_Od = Value

            ' Changing the date also reloads, so setting Sif_Rabot and then Datum_Od loads twice,
            ' the first time with the old date.
            If KompletenKluc(1) Then SebePodigni()
        End Set
    End Property

    Public Property Stavki() As StaOprema()
        Get
            Return bStaOprema
        End Get

        Set(ByVal Value As StaOprema())
            Dim St As Integer

            If Value Is Nothing Then
                bStaOprema = Nothing
            Else
                Dim StaOprGorGr As Integer = UBound(Value)

                ' The array is reused when the bounds match. Since StaOprema is a structure, each
                ' element is copied by value, so later edits to the caller's array do not reach
                ' this object.
                If bStaOprema Is Nothing OrElse UBound(Value) <> UBound(bStaOprema) Then ReDim bStaOprema(StaOprGorGr)
                For St = 0 To StaOprGorGr
                    bStaOprema(St) = Value(St)
                Next
            End If
        End Set
    End Property

    ''' <summary>
    ''' Only stores the flag; within this class it is changed only by DrugoReset, which clears it.
    ''' </summary>
    Public Property PovekeObidi() As Boolean
        'Ako odi na cekor, ne treba pak da se obidi da se podigne.
        Get
            Return bPovekeObidi
        End Get

        Set(ByVal Value As Boolean)
            bPovekeObidi = Value
        End Set
    End Property

    ''' <summary>
    ''' One equipment row. An empty Sif_Oprema marks a row that CistoDodatnoNov skips, and
    ''' Ime_Oprema is loaded but not sent on save.
    ''' </summary>
    Public Structure StaOprema

        Dim Sif_Oprema As String
        Dim Ime_Oprema As String
        Dim Kolicina As Decimal

        Dim Broj As String
        Dim Cena As Decimal
        Dim DatumProcenka As Date

    End Structure


End Class
