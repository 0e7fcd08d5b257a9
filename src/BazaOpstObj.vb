' Base class for records that are loaded, inserted, updated and deleted through SQL Server stored
' procedures, while it tracks a state (undefined, new, loaded from the database) and a changed
' flag. The Podigni overloads run a single-row lookup. Whether a row comes back, together with the
' PodigniOpcii option, decides whether the object becomes loaded or new. The Zacuvaj overloads
' validate with VoRed and then route to an insert or an update, and the Brisi overloads run the
' delete. Each database path builds one SqlCommand, calls subclass hooks in a fixed order and
' reads each procedure's return value through @Greska, where only 0 counts as success. With no
' outer transaction a path checks that none is open, then owns, commits or rolls back its own;
' state changes are announced through NovaSostojba, and finished loads and resets through
' Podignav.
Option Strict On
Option Explicit On 

''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
#Region "Klasa BaseObj, site podatoci ima sostojba prazen, nov i od baza & cepnat sposobnost"
''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
'' <Summary> Klasa BaseObj, site podatoci ima sostojba prazen, nov
'' i od baza & cepnat sposobnost </Summary>
Public MustInherit Class BazaOpstObj

    ''' <summary>
    ''' Handlers receive the current state and changed flag. MojRaise raises it after loads,
    ''' successful saves, resets through Odnovo, the Postavi... setters and changes made through
    ''' ObrabCepnat.
    ''' </summary>
    Public Delegate Sub NovaSostojbaEventHandler(ByVal Sostojba As SostDataObj, _
                                                 ByVal DaliCepnat As Boolean)
    Public Event NovaSostojba As NovaSostojbaEventHandler

    Public Delegate Sub CepnatEventHandler(ByVal Sostojba As SostDataObj, _
                                                 ByVal DaliCepnat As Boolean)
    Public Event Cepnat As CepnatEventHandler

    ''' <summary>
    ''' Raised by PodignavRaise after Podigni loads a row or turns a missing key into a new record,
    ''' but not on the bForsNov shortcut. Odnovo also raises it, once the key and other fields are
    ''' cleared.
    ''' </summary>
    Public Delegate Sub PodignavEventHandler(ByVal Sostojba As SostDataObj)
    Public Event Podignav As PodignavEventHandler

    ''' <summary>
    ''' Used by FiksiranaSostojba. NeFiksiran imposes no limit. Nov makes Podigni refuse an existing
    ''' row and OdBaza makes it refuse a missing one. Either fixed value lets Podigni run only while
    ''' the state is still Nedefiniran, and marks its result as changed.
    ''' </summary>
    Public Enum FiksiraniSostojbi
        NeFiksiran
        Nov
        OdBaza
    End Enum
    ''' <summary>
    ''' Return value of the insert procedure that NovZacuvaj treats as success even when executing
    ''' it threw; the insert is then finished and committed instead of rolled back.
    ''' </summary>
    Public Const GreskaPovekeObidiSepakUspesno As Integer = 55500
    Public Const GreskaNasaPriGreska As Integer = 55590

    ''' <summary>
    ''' Reset to Nedefiniran by SebesiReset and set to DefiniranOdBaza after every successful
    ''' CistoZacuvaj.
    ''' </summary>
    Protected eSostojba As SostDataObj
    ''' <summary>
    ''' Cleared by reset, by a database load without a fixed state and by a successful save; set
    ''' through ObrabCepnat or the Postavi... setters.
    ''' </summary>
    Protected eCepnat As Boolean
    ''' <summary>
    ''' eBeseSostojba and eBeseCepnat are the snapshot taken just before a successful save rewrites
    ''' the state, and after a successful delete; VratiPrethSostojba copies them back.
    ''' </summary>
    Protected eBeseSostojba As SostDataObj
    Protected eBeseCepnat As Boolean
    ''' <summary>
    ''' Holds the VoRed message of the last failed save; cleared at the start of each save and
    ''' delete and by SebesiReset.
    ''' </summary>
    Private bPrvaGreska As Greski
    ''' <summary>
    ''' Used by the Podigni overloads that take no connection, which fall back to cn when this is
    ''' Nothing. The Zacuvaj and Brisi overloads without a connection use cn regardless, and
    ''' SebesiReset sets this back to Nothing.
    ''' </summary>
    Public KonekcijaOpc As SqlClient.SqlConnection
    'New/Modify Data

    Protected bForsNov As Boolean = False
    Protected bIzbrisan As Boolean = False

    ''' <summary>
    ''' When True, Podigni clears the other fields through DrugoReset before making a new record for
    ''' a key that has no row; when False, values set before the lookup are kept.
    ''' </summary>
    Public bResetirajDrugoPriNov As Boolean = True

    Private bFiksiranaSostojba As FiksiraniSostojbi = FiksiraniSostojbi.NeFiksiran
    ''' <summary>
    ''' When True, CistoZacuvaj takes the update path even for a DefiniranNov object.
    ''' </summary>
    Protected bForsIzmPriAzur As Boolean = False
    Private bImeBridanoSifra As Boolean = False


    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Sub New()
        ' DodatnoNew and the reset run inside the base constructor, before the subclass's field
        ' initializers and constructor body. Overrides of DodatnoNew, KlucReset and DrugoReset
        ' therefore must not rely on anything set there. No events are raised during construction.
        DodatnoNew()
        SebesiReset(False)
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public MustOverride Sub DrugoReset()

    Public Sub Odnovo()
        ' Same reset as construction but with events: NovaSostojba fires with the undefined state
        ' before the key and fields are cleared, and Podignav fires after.
        SebesiReset(True)
    End Sub
    '-----------------------------------------
    Public Overridable Sub NaknadniObr(ByVal BeseSostojba As SostDataObj)
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Protected Sub MojRaise()
        RaiseEvent NovaSostojba(eSostojba, eCepnat)
    End Sub
    Protected Sub PodignavRaise()
        RaiseEvent Podignav(eSostojba)
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Protected Sub SebesiReset(ByVal DaliRaise As Boolean)
        ' The state and flag are cleared before any event, so NovaSostojba handlers already see
        ' Nedefiniran and an unchanged flag.
        eSostojba = SostDataObj.Nedefiniran
        eCepnat = False
        bPrvaGreska.Poraka = ""
        ' Dropping KonekcijaOpc makes later Podigni calls without a connection fall back to cn.
        KonekcijaOpc = Nothing
        If DaliRaise Then MojRaise()
        KlucReset()
        DrugoReset()
        ' Podignav comes after KlucReset and DrugoReset, so its handlers see the emptied key and
        ' fields.
        If DaliRaise Then PodignavRaise()
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public ReadOnly Property SostObj() As SostDataObj
        Get
            Return eSostojba
        End Get
    End Property
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Sub PostaviSostojbaKogaVekeMoras(ByVal NovaSostojba As SostDataObj)
        ' Sets the state directly, bypassing the checks in Podigni and the save paths, and raises
        ' NovaSostojba even when the value does not change.
        eSostojba = NovaSostojba
        MojRaise()
    End Sub
    '-----------------------------------------
    Public Sub PostaviCepnatKogaVekeMoras(ByVal NovCepnat As Boolean)
        eCepnat = NovCepnat
        MojRaise()
    End Sub
    '-----------------------------------------
    Public Sub PostaviSostojbaICepnatKogaVekeMoras(ByVal NovaSostojba As SostDataObj, ByVal NovCepnat As Boolean)
        eSostojba = NovaSostojba
        eCepnat = NovCepnat
        MojRaise()
    End Sub
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public ReadOnly Property CepnatObj() As Boolean
        Get
            Return eCepnat
        End Get
    End Property
    '-----------------------------------------
    Public Property ForsNov() As Boolean
        Get
            Return bForsNov
        End Get
        Set(ByVal Value As Boolean)
            bForsNov = Value
        End Set
    End Property
    '-----------------------------------------
    Public Property Izbrisan() As Boolean
        Get
            Return bIzbrisan
        End Get
        Set(ByVal Value As Boolean)
            bIzbrisan = Value
        End Set
    End Property
    '-----------------------------------------
    Public Property FiksiranaSostojba() As FiksiraniSostojbi
        Get
            Return bFiksiranaSostojba
        End Get
        Set(ByVal Value As FiksiraniSostojbi)
            bFiksiranaSostojba = Value
        End Set
    End Property
    '-----------------------------------------
    Public Property ForsIzmPriAzur() As Boolean
        Get
            Return bForsIzmPriAzur
        End Get
        Set(ByVal Value As Boolean)
            bForsIzmPriAzur = Value
        End Set
    End Property
    '-----------------------------------------
    Public Property PrvaGreska() As Greski
        Get
            Return bPrvaGreska
        End Get
        Set(ByVal Value As Greski)
            bPrvaGreska = Value
        End Set
    End Property
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Protected Sub ObrabCepnat(ByVal Cepnat As Boolean)
        ' Unlike the Postavi... setters, this raises NovaSostojba only when the flag actually
        ' changes, so repeated edits do not notify handlers again.
        If Cepnat = eCepnat Then Exit Sub
        eCepnat = Cepnat
        MojRaise()
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Function Zacuvaj(ByRef NasaGreska As Greski, _
            ByVal GolTrans As SqlClient.SqlTransaction) As Boolean
        ' Overloads without a connection argument save on the shared cn, not on KonekcijaOpc.
        Return CistoZacuvaj(NasaGreska, GolTrans, cn)
        '-------------Ima objekti koi ne mora da go koristat ova----------
    End Function
    '--
    Public Function Zacuvaj(ByRef NasaGreska As Greski) As Boolean
        Return CistoZacuvaj(NasaGreska, Nothing, cn)
    End Function
    '--
    Public Function Zacuvaj(ByRef NasaGreska As Greski, ByVal GolTrans As SqlClient.SqlTransaction, ByVal cnTek As SqlClient.SqlConnection) As Boolean
        Return CistoZacuvaj(NasaGreska, GolTrans, cnTek)
    End Function

    Public Function Zacuvaj(ByRef NasaGreska As Greski, ByVal cnTek As SqlClient.SqlConnection) As Boolean
        Return CistoZacuvaj(NasaGreska, Nothing, cnTek)
    End Function

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Function CistoZacuvaj(ByRef NasaGreska As Greski, _
            ByVal GolTrans As SqlClient.SqlTransaction, ByVal cnTek As SqlClient.SqlConnection) As Boolean
        Dim RezTran As Boolean
        ' Cleared first so that PrvaGreska holds only this save's validation failure.
        bPrvaGreska.Poraka = ""
        ' VoRed validates before any database work; on failure its message is copied to PrvaGreska
        ' and nothing is opened or changed.
        If Not VoRed(NasaGreska, cnTek) Then
            bPrvaGreska.Poraka = NasaGreska.Poraka
            Return False
        End If


        ' A loaded object, or any object when ForsIzmPriAzur is set, is updated; a DefiniranNov
        ' object is inserted; Nedefiniran fails. For example, DefiniranNov with ForsIzmPriAzur
        ' True goes to IzmZacuvaj.
        If eSostojba = SostDataObj.DefiniranOdBaza OrElse bForsIzmPriAzur Then
            RezTran = IzmZacuvaj(NasaGreska, GolTrans, cnTek)

        ElseIf eSostojba = SostDataObj.DefiniranNov Then
            RezTran = NovZacuvaj(NasaGreska, GolTrans, cnTek)

        Else
            RezTran = False
            NasaGreska.Poraka = "Nedefiniran objekt"
        End If
        If RezTran Then
            ' On success the previous state is kept for VratiPrethSostojba, and the object then
            ' counts as saved: DefiniranOdBaza and unchanged.
            eBeseSostojba = eSostojba
            eBeseCepnat = eCepnat
            eSostojba = SostDataObj.DefiniranOdBaza
            eCepnat = False
            MojRaise()
        End If
        Return RezTran
    End Function
    '-----------------------------------------
    Private Function NovZacuvaj(ByRef NasaGreska As Greski, _
        ByVal GolTrans As SqlClient.SqlTransaction, ByVal cnTek As SqlClient.SqlConnection) As Boolean
        ' Runs the insert procedure, DodatnoNov, the optional parallel insert with
        ' DodatnoNovParal, then ZacuvajExtraDodatno, stopping at the first False. Any failing step
        ' rolls back only a transaction opened here.
        Dim Greska As Integer
        Dim SqlKomanda As New SqlClient.SqlCommand

        If Not ImaKon() Then Return False
        Dim RezultatTrans As Boolean
        Dim GolemTrans As SqlClient.SqlTransaction
        ''''''''
        Dim NemaZasebnaTrans As Boolean

        ' With no outer transaction the insert checks that none is open and then owns one on
        ' cnTek. With an outer one it only enlists and leaves commit and rollback to the caller;
        ' that is what NemaZasebnaTrans = True means.
        If GolTrans Is Nothing Then
            If Not SlobodnoTransakcija() Then Return False
            GolemTrans = cnTek.BeginTransaction
            NemaZasebnaTrans = False
        Else
            GolemTrans = GolTrans
            NemaZasebnaTrans = True
            ''''''''''''''''''
        End If
        ''''''''
        Try
            With SqlKomanda
                .Connection = cnTek
                .CommandTimeout = TekParam.DefTimeOut
                .Transaction = GolemTrans
                .CommandType = CommandType.StoredProcedure
                ' ParamNov supplies the procedure and its parameters; @Greska is appended after it
                ' to receive the procedure's return value.
                ParamNov(SqlKomanda)
                .Parameters.Add(New SqlClient.SqlParameter("@Greska", SqlDbType.Int))
                .Parameters("@Greska").Direction = ParameterDirection.ReturnValue
                .ExecuteNonQuery()
                Greska = Convert.ToInt32(.Parameters("@Greska").Value)
                ' SmestiID runs even when the return value is non-zero, letting the subclass read
                ' output values from the command before the result is judged.
                SmestiID(SqlKomanda, False)
                If Greska = 0 Then
                    RezultatTrans = True
                Else
                    RezultatTrans = False
                End If
                ' Each later step runs only while RezultatTrans is still True, so the first False
                ' skips the rest and leads to the rollback below.
                If RezultatTrans Then RezultatTrans = DodatnoNov(SqlKomanda)
                If RezultatTrans AndAlso ImaParalDok() Then
                    ' The parallel insert reuses SqlKomanda with whatever ParamNovParal leaves on
                    ' it, plus another @Greska return parameter.
                    ParamNovParal(SqlKomanda, True)
                    .Parameters.Add(New SqlClient.SqlParameter("@Greska", SqlDbType.Int))
                    .Parameters("@Greska").Direction = ParameterDirection.ReturnValue
                    .ExecuteNonQuery()
                    Greska = Convert.ToInt32(.Parameters("@Greska").Value)
                    SmestiID(SqlKomanda, True)
                    If Greska = 0 Then
                        RezultatTrans = True
                    Else
                        RezultatTrans = False
                    End If
                    If RezultatTrans Then RezultatTrans = DodatnoNovParal(SqlKomanda, True)
                End If

                If RezultatTrans Then RezultatTrans = ZacuvajExtraDodatno(SqlKomanda)
                '-------------
                If RezultatTrans = False Then
                    ' Rollback errors are swallowed so that the original False result is what the
                    ' caller sees.
                    If Not NemaZasebnaTrans Then
                        Try
                            GolemTrans.Rollback()
                        Catch
                        End Try
                    End If
                    Return RezultatTrans
                End If
                ''''
                If Not NemaZasebnaTrans Then
                    ' Commit happens only for a transaction begun here; an outer transaction stays
                    ' open for its owner.
                    GolemTrans.Commit()
                End If
            End With
            '---------------------------
        Catch ex As Exception
            Try
                ' The return value is read again to decide what the exception means. If it cannot
                ' be read, for instance because the exception came before @Greska was added,
                ' GreskaNasaPriGreska is used.
                Greska = Convert.ToInt32(SqlKomanda.Parameters("@Greska").Value)
            Catch exInter As Exception
                Greska = GreskaNasaPriGreska
            End Try

            ' GreskaPovekeObidiSepakUspesno means the insert went through despite the exception.
            ' The remaining steps of the normal path are therefore repeated here: SmestiID,
            ' DodatnoNov, the parallel insert, ZacuvajExtraDodatno and commit.
            If Greska = GreskaPovekeObidiSepakUspesno Then
                Try
                    SmestiID(SqlKomanda, False)
                    RezultatTrans = DodatnoNov(SqlKomanda)
                    If RezultatTrans AndAlso ImaParalDok() Then
                        ParamNovParal(SqlKomanda, True)
                        SqlKomanda.Parameters.Add(New SqlClient.SqlParameter("@Greska", SqlDbType.Int))
                        SqlKomanda.Parameters("@Greska").Direction = ParameterDirection.ReturnValue
                        SqlKomanda.ExecuteNonQuery()
                        Greska = Convert.ToInt32(SqlKomanda.Parameters("@Greska").Value)
                        SmestiID(SqlKomanda, True)
                        If Greska = 0 Then
                            RezultatTrans = True
                        Else
                            RezultatTrans = False
                        End If
                        If RezultatTrans Then RezultatTrans = DodatnoNovParal(SqlKomanda, True)
                    End If
                    If RezultatTrans Then RezultatTrans = ZacuvajExtraDodatno(SqlKomanda)
                    '-------------
                    If RezultatTrans = False Then
                        If Not NemaZasebnaTrans Then
                            Try
                                GolemTrans.Rollback()
                            Catch
                            End Try
                        End If
                        Return RezultatTrans
                    End If
                    ''''
                    If Not NemaZasebnaTrans Then
                        GolemTrans.Commit()
                    End If
                Catch exInt As Exception
                    ' A failure during that recovery rolls back an owned transaction and is
                    ' reported as Greska-B; any other return value ends as Greska-A below.
                    If Not NemaZasebnaTrans Then
                        Try
                            GolemTrans.Rollback()
                        Catch
                        End Try
                    End If
                    RezultatTrans = False
                    MessageBox.Show("Greska-B: " & Greska.ToString & " " & exInt.Message)
                End Try
            Else
                If Not NemaZasebnaTrans Then
                    Try
                        GolemTrans.Rollback()
                    Catch
                    End Try
                End If
                RezultatTrans = False
                MessageBox.Show("Greska-A: " & Greska.ToString & " " & ex.Message)
            End If
        End Try
        ' ZasebnaTransDodatnoNov runs only after a successful insert in a transaction owned here,
        ' so after its commit. A False from it becomes the result but does not undo the committed
        ' insert.
        If RezultatTrans AndAlso GolTrans Is Nothing Then
            RezultatTrans = Me.ZasebnaTransDodatnoNov
        End If
        Return RezultatTrans
    End Function
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Function IzmZacuvaj(ByRef NasaGreska As Greski, _
        ByVal GolTrans As SqlClient.SqlTransaction, ByVal cnTek As SqlClient.SqlConnection) As Boolean
        ' The update runs StaroDodatnoBrisi and its parallel form, then the main update procedure,
        ' DodatnoIzm, the optional parallel update with DodatnoIzmParal, and IzmeniExtraDodatno.
        ' Each step runs only while every earlier one succeeded.
        Dim SqlKomanda As New SqlClient.SqlCommand
        If Not ImaKon() Then Return False

        Dim RezultatTrans As Boolean
        Dim GolemTrans As SqlClient.SqlTransaction
        Dim NemaZasebnaTrans As Boolean

        ' Transaction ownership follows the same rule as in NovZacuvaj.
        If GolTrans Is Nothing Then
            If Not SlobodnoTransakcija() Then Return False
            GolemTrans = cnTek.BeginTransaction
            NemaZasebnaTrans = False
        Else
            GolemTrans = GolTrans
            NemaZasebnaTrans = True
        End If
        ''''''''
        Try
            With SqlKomanda
                .Connection = cnTek
                .CommandTimeout = TekParam.DefTimeOut
                .Transaction = GolemTrans
                .CommandType = CommandType.StoredProcedure
                ' StaroDodatnoBrisi runs before the main update in the same transaction, so if it
                ' returns False the update is never executed and an owned transaction is rolled
                ' back.
                RezultatTrans = StaroDodatnoBrisi(SqlKomanda)
                If RezultatTrans AndAlso ImaParalDok() Then RezultatTrans = StaroDodatnoBrisiParal(SqlKomanda, True)
                If RezultatTrans Then
                    ParamIzm(SqlKomanda)
                    .Parameters.Add(New SqlClient.SqlParameter("@Greska", SqlDbType.Int))
                    .Parameters("@Greska").Direction = ParameterDirection.ReturnValue
                    .ExecuteNonQuery()
                    ' No SmestiID call follows an update; a non-zero return value simply fails it.
                    Dim Greska As Integer = Convert.ToInt32(.Parameters("@Greska").Value)
                    If Greska = 0 Then
                        RezultatTrans = True
                    Else
                        RezultatTrans = False
                    End If
                End If
                If RezultatTrans Then RezultatTrans = DodatnoIzm(SqlKomanda)
                If RezultatTrans AndAlso ImaParalDok() Then
                    ParamIzmParal(SqlKomanda, True)
                    .Parameters.Add(New SqlClient.SqlParameter("@Greska", SqlDbType.Int))
                    .Parameters("@Greska").Direction = ParameterDirection.ReturnValue
                    .ExecuteNonQuery()
                    Dim Greska As Integer = Convert.ToInt32(.Parameters("@Greska").Value)
                    If Greska = 0 Then
                        RezultatTrans = True
                    Else
                        RezultatTrans = False
                    End If
                    If RezultatTrans Then RezultatTrans = DodatnoIzmParal(SqlKomanda, True)
                End If

                If RezultatTrans Then RezultatTrans = IzmeniExtraDodatno(SqlKomanda)
                '-------------
                If RezultatTrans = False Then
                    If Not NemaZasebnaTrans Then
                        Try
                            GolemTrans.Rollback()
                        Catch
                        End Try
                    End If
                    Return RezultatTrans
                End If
                ''''
                If Not NemaZasebnaTrans Then
                    GolemTrans.Commit()
                End If

            End With
            '---------------------------
        Catch ex As Exception
            ' Any exception, whatever the return value, rolls back an owned transaction and is
            ' shown to the user instead of being rethrown.
            If Not NemaZasebnaTrans Then
                Try
                    GolemTrans.Rollback()
                Catch
                End Try
            End If
            RezultatTrans = False
            MsgBox(ex.Message)
        End Try
        ' As with inserts, ZasebnaTransDodatnoIzm runs after the commit and only when the
        ' transaction was owned here.
        If RezultatTrans AndAlso GolTrans Is Nothing Then
            RezultatTrans = Me.ZasebnaTransDodatnoIzm
        End If
        Return RezultatTrans
    End Function
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Function Brisi(ByRef NasaGreska As Greski, _
            ByVal GolTrans As SqlClient.SqlTransaction) As Boolean
        ' Overloads without a connection delete on cn, like Zacuvaj.
        Return CistoBrisi(NasaGreska, GolTrans, cn)
    End Function
    '--
    Public Function Brisi(ByRef NasaGreska As Greski) As Boolean
        Return CistoBrisi(NasaGreska, Nothing, cn)
    End Function
    '--
    Public Function Brisi(ByRef NasaGreska As Greski, ByVal GolTrans As SqlClient.SqlTransaction, ByVal cnTek As SqlClient.SqlConnection) As Boolean
        Return CistoBrisi(NasaGreska, GolTrans, cnTek)
    End Function

    Public Function Brisi(ByRef NasaGreska As Greski, ByVal cnTek As SqlClient.SqlConnection) As Boolean
        Return CistoBrisi(NasaGreska, Nothing, cnTek)
    End Function
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Function CistoBrisi(ByRef NasaGreska As Greski, ByVal GolTrans As SqlClient.SqlTransaction, ByVal cnTek As SqlClient.SqlConnection) As Boolean
        ' Deletion never calls VoRed. BrisiExtraDodatnoNajprvo and DodatnoBrisi run before the
        ' main delete procedure, then the parallel document's DodatnoBrisiParal and delete run,
        ' and BrisiExtraDodatno runs last.
        Dim SqlKomanda As New SqlClient.SqlCommand

        Dim SqlEx As SqlClient.SqlException
        bPrvaGreska.Poraka = ""
        If Not ImaKon() Then Return False

        Dim GolemTrans As SqlClient.SqlTransaction
        Dim NemaZasebnaTrans As Boolean
        Dim RezultatTrans As Boolean

        If GolTrans Is Nothing Then
            If Not SlobodnoTransakcija() Then Return False
            GolemTrans = cnTek.BeginTransaction
            NemaZasebnaTrans = False
        Else
            GolemTrans = GolTrans
            NemaZasebnaTrans = True
        End If
        ''''''''
        Try
            With SqlKomanda
                .Connection = cnTek
                .CommandTimeout = TekParam.DefTimeOut
                .Transaction = GolemTrans
                .CommandType = CommandType.StoredProcedure
                RezultatTrans = BrisiExtraDodatnoNajprvo(SqlKomanda)
                If RezultatTrans Then RezultatTrans = DodatnoBrisi(SqlKomanda)

                If RezultatTrans Then
                    ParamBrisi(SqlKomanda)
                    .Parameters.Add(New SqlClient.SqlParameter("@Greska", SqlDbType.Int))
                    .Parameters("@Greska").Direction = ParameterDirection.ReturnValue
                    .ExecuteNonQuery()
                    Dim Greska As Integer = Convert.ToInt32(.Parameters("@Greska").Value)
                    If Greska = 0 Then
                        RezultatTrans = True
                    Else
                        RezultatTrans = False
                    End If
                    ' For the parallel document the hook again runs before its delete procedure,
                    ' matching the order used for the main row.
                    If RezultatTrans AndAlso Me.ImaParalDok Then
                        RezultatTrans = DodatnoBrisiParal(SqlKomanda, True)
                        If RezultatTrans Then
                            ParamBrisiParal(SqlKomanda, True)
                            .Parameters.Add(New SqlClient.SqlParameter("@Greska", SqlDbType.Int))
                            .Parameters("@Greska").Direction = ParameterDirection.ReturnValue
                            .ExecuteNonQuery()
                            Greska = Convert.ToInt32(.Parameters("@Greska").Value)
                            If Greska = 0 Then
                                RezultatTrans = True
                            Else
                                RezultatTrans = False
                            End If
                        End If
                    End If
                End If

                If RezultatTrans Then RezultatTrans = BrisiExtraDodatno(SqlKomanda)
                '-------------
                If RezultatTrans = False Then
                    If Not NemaZasebnaTrans Then
                        Try
                            GolemTrans.Rollback()
                        Catch
                        End Try
                    End If
                    Return RezultatTrans
                End If

                ''''
                If Not NemaZasebnaTrans Then
                    GolemTrans.Commit()
                End If

            End With
            '---------------------------
        Catch ex As SqlClient.SqlException
            ' SQL errors roll back an owned transaction, are shown and become a False result;
            ' other exceptions roll back and are rethrown below.
            SqlEx = ex

            If Not NemaZasebnaTrans Then
                Try
                    GolemTrans.Rollback()
                Catch
                End Try
            End If
            RezultatTrans = False
            Dim Poraka As String
            ' SQL Server error 547 is a constraint conflict, so the message adds that other tables
            ' use the record. For other numbers Poraka stays Nothing, which concatenates as empty
            ' text.
            If SqlEx.Number = 547 Then
                Poraka = "PODATOKOT NE MOZE DA BIDE IZBRISAN BIDEJKI GO KORISTAT DRUGI TABELI" & vbCr & vbCr
            End If
            MessageBox.Show("Server:       " & SqlEx.Server & vbCr & _
                            "Greska Broj:  " & SqlEx.Number & vbCr & _
                            "Greska Tekst: " & Poraka & SqlEx.Message)
        Catch ex As Exception
            If Not NemaZasebnaTrans Then
                Try
                    GolemTrans.Rollback()
                Catch
                End Try
            End If
            ' A bare Throw keeps the original stack trace for the caller.
            Throw
        End Try
        ' ZasebnaTransDodatnoBrisi runs after the commit, only for a transaction owned here.
        If RezultatTrans AndAlso GolTrans Is Nothing Then
            RezultatTrans = Me.ZasebnaTransDodatnoBrisi
        End If
        ' A successful delete snapshots the state for VratiPrethSostojba but leaves eSostojba and
        ' eCepnat unchanged; resetting the object is up to the caller.
        If RezultatTrans Then
            eBeseSostojba = eSostojba
            eBeseCepnat = eCepnat
        End If
        Return RezultatTrans
    End Function
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public MustOverride Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlClient.SqlConnection) As Boolean
    '---------------------------------------------
    Public MustOverride Function InternoIme() As String
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Function Podigni(ByRef Sifra As String, _
        Optional ByVal OpcPostoi As PodigniOpcii = PodigniOpcii.Postoecki, _
        Optional ByRef NasaGreska As Greski = Nothing) As Boolean
        ' Loads use KonekcijaOpc when it is set, otherwise cn.
        If Me.KonekcijaOpc Is Nothing Then
            Return Podigni(Sifra, OpcPostoi, NasaGreska, cn)
        Else
            Return Podigni(Sifra, OpcPostoi, NasaGreska, KonekcijaOpc)
        End If
    End Function

    Public Function Podigni(ByRef Sifra As String, _
        ByVal OpcPostoi As PodigniOpcii, _
        ByRef NasaGreska As Greski, _
        ByVal cnTek As SqlClient.SqlConnection) As Boolean
        Dim SqlKomanda As New SqlClient.SqlCommand
        Dim SqlCit As SqlClient.SqlDataReader = Nothing

        If Not ImaKon() Then Return False

        Dim RezTran As Boolean

        Try
            ' An empty key fails at once with Prazna sifra, before any state check.
            If Sifra = "" Then
                NasaGreska.Poraka = "Prazna sifra"
                Return False
            End If
            ' With a fixed state the object can be loaded only once from Nedefiniran; a second
            ' Podigni fails until Odnovo resets it.
            If bFiksiranaSostojba <> FiksiraniSostojbi.NeFiksiran Then
                If eSostojba <> SostDataObj.Nedefiniran Then
                    RezTran = False
                    NasaGreska.Poraka = "Ne moze da se menuva sostojbata"
                    Return RezTran
                End If
            End If
            ' ForsNov skips the database. With an option that allows a missing row, the object
            ' becomes a new record for Sifra and raises NovaSostojba but not Podignav; with
            ' Postoecki the call fails with Ne postoi.
            If bForsNov Then
                If OpcPostoi = PodigniOpcii.PostoiNepostoi OrElse OpcPostoi = PodigniOpcii.Nepostoecki Then
                    DrugoReset()
                    RezTran = True
                    eSostojba = SostDataObj.DefiniranNov

                    SmestiKluc(Sifra)
                    MojRaise()
                Else
                    RezTran = False
                    NasaGreska.Poraka = "Ne postoi"
                End If
                Return RezTran
            End If

            With SqlKomanda
                .Connection = cnTek
                .CommandTimeout = TekParam.DefTimeOut
                .CommandType = CommandType.StoredProcedure
                ' The reader is opened with SingleRow, so at most the first row of the lookup is
                ' used.
                ParamPodigni(SqlKomanda, Sifra)
                .Parameters.Add(New SqlClient.SqlParameter("@Greska", SqlDbType.Int))
                .Parameters("@Greska").Direction = ParameterDirection.ReturnValue
                '''''''''''''''''''''''
            End With

            SqlCit = SqlKomanda.ExecuteReader(CommandBehavior.SingleRow)

            ' The reader is closed before @Greska is read, because a command's return value only
            ' becomes available once its data reader is closed.
            If Not SqlCit.Read Then
                SqlCit.Close()
                ' A non-zero return value fails without setting any message.
                If Convert.ToInt32(SqlKomanda.Parameters("@Greska").Value) <> 0 Then
                    RezTran = False
                    Return RezTran
                End If
                ' No row was found. PostoiNepostoi and Nepostoecki turn the key into a new record,
                ' unless the object is a loaded record that has been changed; that case is refused
                ' with Ne postoi-A so its edits are not replaced.
                If OpcPostoi = PodigniOpcii.PostoiNepostoi OrElse OpcPostoi = PodigniOpcii.Nepostoecki Then
                    If eSostojba = SostDataObj.DefiniranOdBaza And eCepnat Then
                        RezTran = False
                        NasaGreska.Poraka = "Ne postoi-A"
                    Else
                        ' DrugoReset runs only here, so a loaded record with unsaved changes
                        ' keeps its other fields.
                        If bResetirajDrugoPriNov Then DrugoReset()
                        ' This check comes after DrugoReset, so when bResetirajDrugoPriNov is True
                        ' a refused call has already cleared the other fields.
                        If Me.bFiksiranaSostojba = FiksiraniSostojbi.OdBaza Then
                            RezTran = False
                            NasaGreska.Poraka = "Ne e dozvolen NOV podatok"
                            Return RezTran
                        End If
                        RezTran = True
                        ' eCepnat is not cleared here, so an unfixed Nedefiniran object with
                        ' eCepnat False becomes DefiniranNov with eCepnat False, and one with True
                        ' stays True.
                        eSostojba = SostDataObj.DefiniranNov

                        SmestiKluc(Sifra)

                        If bFiksiranaSostojba <> FiksiraniSostojbi.NeFiksiran Then
                            eCepnat = True
                        End If
                        MojRaise()
                        PodignavRaise()
                    End If
                Else
                    RezTran = False
                    NasaGreska.Poraka = "Ne postoi"
                End If
            Else
                ' A row was found. The key is stored before the option checks, so even a refused
                ' call leaves Sifra in the key fields.
                SmestiKluc(Sifra)
                If OpcPostoi = PodigniOpcii.PostoiNepostoi OrElse OpcPostoi = PodigniOpcii.Postoecki Then
                    ' A changed new record is not overwritten by the existing row; the caller gets
                    ' the resource string postoi.
                    If eSostojba = SostDataObj.DefiniranNov And eCepnat Then
                        SqlCit.Close()
                        RezTran = False
                        NasaGreska.Poraka = resTek.GetString("postoi")
                    Else
                        If Me.bFiksiranaSostojba = FiksiraniSostojbi.Nov Then
                            RezTran = False
                            NasaGreska.Poraka = "Ne e dozvolena IZMENA na podatok"
                            SqlCit.Close()
                            Return RezTran
                        End If
                        RezTran = True
                        eSostojba = SostDataObj.DefiniranOdBaza
                        eCepnat = False
                        If bFiksiranaSostojba <> FiksiraniSostojbi.NeFiksiran Then
                            eCepnat = True
                        End If
                        ' Smesti must read the row while the reader is open. The reader is closed
                        ' before PodigniDodatno receives cnTek, because without multiple active
                        ' result sets a SqlConnection allows only one open reader.
                        Smesti(SqlCit, False)
                        SqlCit.Close()
                        PodigniDodatno(Sifra, cnTek)
                        DodatnoRaise()
                        MojRaise()
                        PodignavRaise()
                    End If
                Else
                    ' Nepostoecki with an existing row fails, because the key is already taken.
                    SqlCit.Close()
                    RezTran = False
                    NasaGreska.Poraka = resTek.GetString("postoi")
                End If
            End If
        Catch ex As Exception
            ' Any exception sets NasaGreska.ImaException, closes the reader if it is still open
            ' and shows the base exception. State changes made before the exception are not
            ' undone.
            RezTran = False
            NasaGreska.ImaException = True
            If Not SqlCit Is Nothing AndAlso Not SqlCit.IsClosed Then SqlCit.Close()

            MessageBox.Show(ex.GetBaseException().ToString & " " & ex.Message)
        End Try
        Return RezTran
    End Function
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Protected MustOverride Sub Smesti(ByVal sqlRead As SqlClient.SqlDataReader, _
        ByVal DaliSifra As Boolean)
    ''' <summary>
    ''' Called from SebesiReset just before DrugoReset, including during construction.
    ''' </summary>
    Protected MustOverride Sub KlucReset()

    ''' <summary>
    ''' Called after a successful database load, before NovaSostojba and Podignav.
    ''' </summary>
    Protected MustOverride Sub DodatnoRaise()
    Protected MustOverride Sub ParamNov(ByVal SqlKomanda As SqlClient.SqlCommand)
    Protected MustOverride Sub ParamIzm(ByVal SqlKomanda As SqlClient.SqlCommand)
    Protected MustOverride Sub ParamBrisi(ByVal SqlKomanda As SqlClient.SqlCommand)

    ''' <summary>
    ''' The parallel-document hooks do nothing or return True by default, and none of them runs
    ''' unless ImaParalDok is overridden to return True.
    ''' </summary>
    Protected Overridable Sub ParamNovParal(ByVal SqlKomanda As SqlClient.SqlCommand, _
          ByVal ParalDok As Boolean)
    End Sub

    Protected Overridable Sub ParamIzmParal(ByVal SqlKomanda As SqlClient.SqlCommand, _
      ByVal ParalDok As Boolean)
    End Sub

    Protected Overridable Sub ParamBrisiParal(ByVal SqlKomanda As SqlClient.SqlCommand, _
       ByVal ParalDok As Boolean)
    End Sub

    ''' <summary>
    ''' The default False makes every KompletenKluc check in Podigni(Boolean) fail until a subclass
    ''' overrides it.
    ''' </summary>
    Public Overridable Function KompletenKluc(ByVal GledajBroj As Boolean) As Boolean
        Return False
    End Function


    ''' <summary>
    ''' Gates every parallel-document step in the insert, update and delete paths.
    ''' </summary>
    Public Overridable Function ImaParalDok() As Boolean
        Return False
    End Function

    ' ''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Protected Overridable Function DodatnoNovParal(ByVal SqlKomanda As SqlClient.SqlCommand, _
                                                   ByVal ParalDok As Boolean) As Boolean
        Return True
    End Function
    ' ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Protected Overridable Function DodatnoIzmParal(ByVal SqlKomanda As SqlClient.SqlCommand, _
                                                       ByVal ParalDok As Boolean) As Boolean
        Return True
    End Function

    ' ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Protected Overridable Function DodatnoBrisiParal(ByVal SqlKomanda As SqlClient.SqlCommand, _
                                                       ByVal ParalDok As Boolean) As Boolean
        Return True
    End Function

    Protected Overridable Function StaroDodatnoBrisiParal(ByVal SqlKomanda As SqlClient.SqlCommand, _
                                                          ByVal ParalDok As Boolean) As Boolean
        Return True
    End Function

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Protected Overridable Function DodatnoNov(ByVal SqlKomanda As SqlClient.SqlCommand) As Boolean
        ' The default hooks return True so the insert, update and delete chains pass straight
        ' through. An override that returns False stops its chain and rolls back a transaction
        ' owned by the base class.
        Return True
    End Function
    ''' <summary>
    ''' The ZasebnaTrans hooks run only after a successful commit of a transaction begun here, never
    ''' inside an outer transaction.
    ''' </summary>
    Protected Overridable Function ZasebnaTransDodatnoNov() As Boolean
        Return True
    End Function
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Protected Overridable Function DodatnoIzm(ByVal SqlKomanda As SqlClient.SqlCommand) As Boolean
        Return True
    End Function
    Protected Overridable Function ZasebnaTransDodatnoIzm() As Boolean
        Return True
    End Function
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Protected Overridable Function DodatnoBrisi(ByVal SqlKomanda As SqlClient.SqlCommand) As Boolean
        Return True
    End Function
    Protected Overridable Function ZasebnaTransDodatnoBrisi() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Runs first in an update, before ParamIzm and the main update procedure.
    ''' </summary>
    Protected Overridable Function StaroDodatnoBrisi(ByVal SqlKomanda As SqlClient.SqlCommand) As Boolean
        Return True
    End Function
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Protected Overridable Sub ParamPodigni(ByVal SqlKomanda As SqlClient.SqlCommand, _
        ByRef Sifra As String)
    End Sub

    Protected Overridable Sub ParamPodigni(ByVal SqlKomanda As SqlClient.SqlCommand, _
        ByRef intSifra As Integer)
    End Sub
    Protected Overridable Sub ParamPodigni(ByVal SqlKomanda As SqlClient.SqlCommand, _
                                           ByVal SebePodigni As Boolean)
    End Sub
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Protected Overridable Sub PodigniDodatno(ByVal cnTek As SqlClient.SqlConnection)
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''
    Protected Overridable Sub PodigniDodatno(ByVal Sifra As String, ByVal cnTek As SqlClient.SqlConnection)
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''
    Protected Overridable Sub PodigniDodatno(ByVal intSifra As Integer, ByVal cnTek As SqlClient.SqlConnection)
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''
    Protected Overridable Sub PodigniExtraDodatno(ByVal cnTek As SqlClient.SqlConnection)
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''
    Protected Overridable Sub PodigniVoPodKlasaDodatno(ByVal cnTek As SqlClient.SqlConnection)
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''
    Protected Overridable Function ZacuvajExtraDodatno(ByVal SqlKomanda As SqlClient.SqlCommand) As Boolean
        Return True
    End Function

    Protected Overridable Function IzmeniExtraDodatno(ByVal SqlKomanda As SqlClient.SqlCommand) As Boolean
        Return True
    End Function

    Protected Overridable Function BrisiExtraDodatno(ByVal SqlKomanda As SqlClient.SqlCommand) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Runs at the very start of a delete, before DodatnoBrisi and the main delete procedure.
    ''' </summary>
    Protected Overridable Function BrisiExtraDodatnoNajprvo(ByVal SqlKomanda As SqlClient.SqlCommand) As Boolean
        Return True
    End Function
    ''''''''''''''''''''''''''''''''''''''''''''''''''''
    Protected Overridable Sub SmestiKluc(ByVal Sifra As String)
    End Sub
    Protected Overridable Sub SmestiKluc(ByVal intSifra As Integer)
    End Sub
    Protected Overridable Sub SmestiKluc(ByVal MnoguKlucevi As PolinjaZaKluc)
    End Sub

    ''' <summary>
    ''' Called after each insert procedure while the command still holds its parameters; ParalDok is
    ''' True for the parallel insert.
    ''' </summary>
    Protected Overridable Sub SmestiID(ByVal NovCmd As SqlClient.SqlCommand, ByVal ParalDok As Boolean)
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''
    Protected Overridable Sub DodatnoNew()
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Function Podigni(ByVal SebePodigni As Boolean, _
       ByVal OpcPostoi As PodigniOpcii, _
       ByRef NasaGreska As Greski) As Boolean
        ' Same connection choice as the overload that takes a Sifra.
        If Me.KonekcijaOpc Is Nothing Then
            Return Podigni(SebePodigni, OpcPostoi, NasaGreska, cn)
        Else
            Return Podigni(SebePodigni, OpcPostoi, NasaGreska, KonekcijaOpc)
        End If
    End Function
    '-
    Public Function Podigni(ByVal SebePodigni As Boolean, _
        ByVal OpcPostoi As PodigniOpcii, _
        ByRef NasaGreska As Greski, _
        ByVal cnTek As SqlClient.SqlConnection) As Boolean
        ' Same flow as the lookup by Sifra, but the key comes from the object's own fields and is
        ' checked with KompletenKluc(True), and no SmestiKluc call is made.
        Dim SqlKomanda As New SqlClient.SqlCommand
        Dim SqlCit As SqlClient.SqlDataReader = Nothing

        If Not ImaKon() Then Return False

        Dim RezTran As Boolean

        Try
            If SebePodigni Then
                ' Checked only when SebePodigni is True. Because KompletenKluc returns False by
                ' default, a subclass that does not override it always fails here with Prazna
                ' sifra.
                If Not KompletenKluc(True) Then
                    NasaGreska.Poraka = "Prazna sifra"
                    Return False
                End If
            End If

            If bFiksiranaSostojba <> FiksiraniSostojbi.NeFiksiran Then
                If eSostojba <> SostDataObj.Nedefiniran Then
                    RezTran = False
                    NasaGreska.Poraka = "Ne moze da se menuva sostojbata"
                    Return RezTran
                End If
            End If

            If bForsNov Then
                ' The ForsNov shortcut checks the key whatever SebePodigni is.
                If Not KompletenKluc(True) Then
                    NasaGreska.Poraka = "Prazna sifra"
                    Return False
                End If

                If OpcPostoi = PodigniOpcii.PostoiNepostoi OrElse OpcPostoi = PodigniOpcii.Nepostoecki Then
                    DrugoReset()
                    RezTran = True
                    eSostojba = SostDataObj.DefiniranNov

                    MojRaise()
                Else
                    RezTran = False
                    NasaGreska.Poraka = "Ne postoi"
                End If
                Return RezTran
            End If


            With SqlKomanda
                .Connection = cnTek
                .CommandTimeout = TekParam.DefTimeOut
                .CommandType = CommandType.StoredProcedure
                ' ParamPodigni(Boolean) receives SebePodigni and builds the lookup accordingly.
                ParamPodigni(SqlKomanda, SebePodigni)
                .Parameters.Add(New SqlClient.SqlParameter("@Greska", SqlDbType.Int))
                .Parameters("@Greska").Direction = ParameterDirection.ReturnValue
                '''''''''''''''''''''''
            End With

            SqlCit = SqlKomanda.ExecuteReader(CommandBehavior.SingleRow)

            If Not SqlCit.Read Then
                SqlCit.Close()
                If Convert.ToInt32(SqlKomanda.Parameters("@Greska").Value) <> 0 Then
                    RezTran = False
                    Return RezTran
                End If
                If OpcPostoi = PodigniOpcii.PostoiNepostoi OrElse OpcPostoi = PodigniOpcii.Nepostoecki Then
                    If eSostojba = SostDataObj.DefiniranOdBaza And eCepnat Then
                        RezTran = False
                        NasaGreska.Poraka = "Ne postoi-A"
                    Else
                        If bResetirajDrugoPriNov Then DrugoReset()
                        If Me.bFiksiranaSostojba = FiksiraniSostojbi.OdBaza Then
                            RezTran = False
                            NasaGreska.Poraka = "Ne e dozvolen NOV podatok"
                            Return RezTran
                        End If
                        RezTran = True
                        eSostojba = SostDataObj.DefiniranNov
                        If bFiksiranaSostojba <> FiksiraniSostojbi.NeFiksiran Then
                            eCepnat = True
                        End If
                        MojRaise()
                        PodignavRaise()
                    End If
                Else
                    RezTran = False
                    NasaGreska.Poraka = "Ne postoi"
                End If
            Else
                If OpcPostoi = PodigniOpcii.PostoiNepostoi OrElse OpcPostoi = PodigniOpcii.Postoecki Then
                    If eSostojba = SostDataObj.DefiniranNov And eCepnat Then
                        SqlCit.Close()
                        RezTran = False
                        NasaGreska.Poraka = resTek.GetString("postoi")
                    Else
                        If Me.bFiksiranaSostojba = FiksiraniSostojbi.Nov Then
                            RezTran = False
                            NasaGreska.Poraka = "Ne e dozvolena IZMENA na podatok"
                            SqlCit.Close()
                            Return RezTran
                        End If
                        RezTran = True

                        '''''
                        eSostojba = SostDataObj.DefiniranOdBaza
                        eCepnat = False
                        If bFiksiranaSostojba <> FiksiraniSostojbi.NeFiksiran Then
                            eCepnat = True
                        End If
                        ' Smesti receives Not SebePodigni, so the flag that chose the lookup also
                        ' chooses how the row is stored.
                        Smesti(SqlCit, Not SebePodigni)
                        SqlCit.Close()
                        ' Three load hooks follow in fixed order after the reader is closed, all
                        ' on cnTek; the Sifra overload calls only PodigniDodatno(Sifra, cnTek).
                        PodigniDodatno(cnTek)
                        PodigniExtraDodatno(cnTek)
                        PodigniVoPodKlasaDodatno(cnTek)
                        DodatnoRaise()
                        MojRaise()
                        PodignavRaise()
                    End If
                Else
                    SqlCit.Close()
                    RezTran = False
                    NasaGreska.Poraka = resTek.GetString("postoi")
                End If
            End If
        Catch ex As Exception
            RezTran = False
            NasaGreska.ImaException = True
            If Not SqlCit Is Nothing AndAlso Not SqlCit.IsClosed Then SqlCit.Close()
            MessageBox.Show(ex.GetBaseException().ToString & " " & ex.Message)
        End Try
        Return RezTran
    End Function

    ' ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Shared Function SlobodnoTransakcija() As Boolean
        ' Refuses to start a transaction when the count check fails or reports one or more open
        ' transactions; for example, a count of 1 shows a message and returns False. The check
        ' always runs on cn, whichever connection the transaction will use.
        Dim BrojOpenTran As Integer
        If Not ProveriBrojAktivniTransakcii(BrojOpenTran) Then
            MsgBox("Greska -- proverka na aktivni transkacii")
            Return False
        End If
        If BrojOpenTran >= 1 Then
            MsgBox("Greska -- ima " & BrojOpenTran.ToString & " aktivni transakcii")
            Return False
        End If
        Return True
    End Function
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Shared Function ProveriBrojAktivniTransakcii(ByRef KolkuOtvoreniTransakcii As Integer) As Boolean
        ' Runs SP_TranCount on cn and returns the count through its output parameter. The count is
        ' written only when the return value is 0, and any exception returns False with the
        ' argument unchanged.
        Dim SqlKomanda As SqlClient.SqlCommand
        Dim ImeSPstoreproc As String

        Try
            SqlKomanda = New SqlClient.SqlCommand
            ImeSPstoreproc = "SP_TranCount"
            With SqlKomanda
                .CommandType = CommandType.StoredProcedure
                .CommandText = ImeSPstoreproc
                .Connection = cn
                .Parameters.Clear()
                .Parameters.Add(New SqlClient.SqlParameter("@AktivniTransakcii", _
                        SqlDbType.Int))
                .Parameters("@AktivniTransakcii").Direction = _
                        ParameterDirection.Output
                .Parameters.Add(New SqlClient.SqlParameter("@Greska", SqlDbType.Int))
                .Parameters("@Greska").Direction = ParameterDirection.ReturnValue
                .ExecuteNonQuery()
                Dim Greska As Integer = Convert.ToInt32(.Parameters("@Greska").Value)
                If Greska = 0 Then
                    KolkuOtvoreniTransakcii = Konv.ObjVoInt(SqlKomanda.Parameters("@AktivniTransakcii").Value)
                    '---------
                    Return True
                    '-----------
                Else
                    Return False
                End If
            End With
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Sub VratiPrethSostojba()
        ' Restores the snapshot taken by the last successful save or delete; before any such call
        ' both snapshot fields hold their type defaults.
        eSostojba = eBeseSostojba
        eCepnat = eBeseCepnat
        MojRaise()
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Property ImeBridanoSifra() As Boolean
        Get
            Return bImeBridanoSifra
        End Get
        Set(ByVal Value As Boolean)
            bImeBridanoSifra = Value
        End Set
    End Property
End Class
#End Region
