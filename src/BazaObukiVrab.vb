' Keeps one ObukiVrab record, keyed by the integer bSif_Obuka, plus a child list of StaObuki rows
' in bStaObuki, and gives BazaOpstObj the commands to load, insert, update and delete them. Header
' fields are bound by ParamOpst. Child rows are written one command per row by CistoDodatnoNov,
' all removed at once by DodBrs, and read back by PodigniDodatno. An update of children deletes
' every child row for the key and then reinserts the current array. Loading by key starts either
' from the public Podigni overload, which first stores the key in pSif_Obuka, or from the
' Sif_Obuka setter, which reloads from the object's own key.
Option Strict On
Option Explicit On
Public Class BazaObukiVrab
    Inherits BazaOpstObj
    Public Event DodeliOdObj()
    Public Structure StaObuki
        Public Sif_Rabot As String
        Public Ime_Rabot As String
        Public Ocena As String
        Public Komentar As String
    End Structure
    ''' <summary>
    ''' This flag starts True but DrugoReset sets it False, and it is otherwise touched only through
    ''' PovekeObidi.
    ''' </summary>
    Private bPovekeObidi As Boolean = True
    Dim bSif_Obuka As Int32
    Dim bIme_Obuka As String
    Dim bTip_Obuka As String
    Dim bDatum_Od As Date
    Dim bDatum_Do As Date
    Dim bVrsel_Obuka As String
    Dim bOpis As String
    Dim bMesto As String
    ''' <summary>
    ''' Nothing means no child rows have been set; after a load that returns no rows it is a
    ''' zero-length array, and both cases write nothing.
    ''' </summary>
    Dim bStaObuki() As StaObuki
    Dim bEksInt As String
    'Tugi Sifri
    Dim bSif_TipObuka As String
    Public Overrides Function InternoIme() As String
        Return "ObukiVrab"
    End Function
    Protected Overrides Sub KlucReset()
        bSif_Obuka = 0
    End Sub
    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        ' The key arrives as a string and is kept as an integer through ObjVoInt.
        bSif_Obuka = ObjVoInt(Sifra)
    End Sub
    Public Overrides Sub DrugoReset()
        bIme_Obuka = ""
        bTip_Obuka = ""
        bDatum_Od = Date.Today
        bDatum_Do = Date.Today
        bVrsel_Obuka = ""
        bOpis = ""
        bMesto = ""
        bEksInt = ""
        bSif_TipObuka = ""
        ' After a reset, an insert writes no child rows until Stavki is assigned.
        bStaObuki = Nothing
        bPovekeObidi = False
        PrazniTugiSifri()
    End Sub
    Private Sub PrazniTugiSifri()
        tIme_TipObuka = ""
    End Sub
    ''' <summary>
    ''' ParamKluc binds the object's current key, and ParamKluc_OdParam binds pSif_Obuka, the key
    ''' handed to the public Podigni before the base load runs.
    ''' </summary>
    Private Sub ParamKluc(ByVal MojCmd As System.Data.SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Sif_Obuka", bSif_Obuka))
        End With
    End Sub
    Private Sub ParamKluc_OdParam(ByVal MojCmd As System.Data.SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Sif_Obuka", pSif_Obuka))
        End With
    End Sub
    Protected Overrides Sub ParamPodigni(ByVal MojCmd As System.Data.SqlClient.SqlCommand, _
                    ByVal SebePodigni As Boolean)
        With MojCmd
            .CommandText = "pl_PodigniObukiVrab"
            .Parameters.Clear()
            ' The flag picks which of the two keys is bound, so a load can target a record other
            ' than the one held.
            If SebePodigni Then
                ParamKluc(MojCmd)
            Else
                ParamKluc_OdParam(MojCmd)
            End If
        End With
    End Sub
    Protected Overrides Sub ParamPodigni(ByVal MojCmd As System.Data.SqlClient.SqlCommand, _
                    ByRef Sifra As String)
        With MojCmd
            .CommandText = "pl_PodigniObukiVrab"
            .Parameters.Clear()
            ' The string overload converts Sifra with ObjVoInt.
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Sif_Obuka", ObjVoInt(Sifra)))
        End With
    End Sub
    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub
    Protected Overrides Sub ParamNov(ByVal MojCmd As System.Data.SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajObukiVrab"
            ParamOpst(MojCmd)
        End With
    End Sub
    Protected Overrides Sub ParamIzm(ByVal MojCmd As System.Data.SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_IzmeniObukiVrab"
            ParamOpst(MojCmd)
        End With
    End Sub
    Protected Sub ParamOpst(ByVal MojCmd As System.Data.SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Clear()
            ParamKluc(MojCmd)
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Ime_Obuka", bIme_Obuka))
            ' The type is always sent as "O"; bTip_Obuka is filled from the database but is not
            ' written back by insert or update.
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Tip_Obuka", "O"))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Datum_Od", bDatum_Od))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Datum_Do", bDatum_Do))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Vrsel_Obuka", bVrsel_Obuka))
            ' Empty optional strings go in as DBNull.Value, so the column gets NULL and not an
            ' empty string.
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Opis", IIf(bOpis = "", _
                                                                System.DBNull.Value, bOpis)))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Mesto", IIf(bMesto = "", _
                                    System.DBNull.Value, bMesto)))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@EksInt", IIf(bEksInt = "", _
                                                                System.DBNull.Value, bEksInt)))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Sif_TipObuka", IIf(bSif_TipObuka = "", _
                System.DBNull.Value, bSif_TipObuka)))
        End With
    End Sub
    ''' <summary>
    ''' Ako e Nov, tuka se zacuvuvat site dodatni rabotni mesta 
    ''' (brisenje ne postoi tuka zatoa sto se napravi nov obj 
    '''  ama brisenje u3e nema smisla)
    ''' </summary>
    ''' <remarks></remarks>
    Private Function CistoDodatnoNov(ByVal MojCmd As System.Data.SqlClient.SqlCommand) As Boolean
        If bStaObuki Is Nothing Then Return (True)
        Dim II As Int32
        With MojCmd
            ' All rows share this command text, so it is set once before the loop.
            .CommandText = "pl_ZacuvajObukaVrabSta"
            ' A row with an empty Sif_Rabot is skipped, and every other row clears the parameters,
            ' rebinds the key and runs on its own; with three rows and the middle code empty, two
            ' inserts run.
            For II = 0 To UBound(bStaObuki)
                If bStaObuki(II).Sif_Rabot <> "" Then
                    .Parameters.Clear()
                    ParamKluc(MojCmd)
                    .Parameters.Add(New _
                        System.Data.SqlClient.SqlParameter( _
                            "@Sif_Rabot", bStaObuki(II).Sif_Rabot))
                    .Parameters.Add(New _
                        System.Data.SqlClient.SqlParameter( _
                            "@Ocena", bStaObuki(II).Ocena))
                    .Parameters.Add(New _
                        System.Data.SqlClient.SqlParameter( _
                            "@Komentar", IIf(bStaObuki(II).Komentar = "", System.DBNull.Value, _
                                                                    bStaObuki(II).Komentar)))
                    ' An exception here is not caught, so it leaves the method and earlier rows
                    ' stay written.
                    .ExecuteNonQuery()
                End If
            Next
        End With
        Return (True)
    End Function
    Protected Overrides Function DodatnoNov(ByVal MojCmd As System.Data.SqlClient.SqlCommand) As Boolean
        Return (CistoDodatnoNov(MojCmd))
    End Function
    Protected Overrides Sub ParamBrisi(ByVal MojCmd As System.Data.SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_BrisiObukiVrab"
            .Parameters.Clear()
            ParamKluc(MojCmd)
        End With
    End Sub
    Protected Function DodBrs(ByVal MojCmd As System.Data.SqlClient.SqlCommand, _
                            ByVal ParalDok As Boolean) As Boolean
        ' BrGr receives the procedure's return code through the ReturnValue parameter.
        Dim BrGr As Int32
        Dim Uspeh As Boolean = False
        Try
            With MojCmd
                .CommandText = "pl_BrisiObukiVrabSta"
                .Parameters.Clear()
                ParamKluc(MojCmd)
                .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Greska", Data.SqlDbType.Int))
                ' With ReturnValue direction the parameter catches the procedure's RETURN code and
                ' sends nothing in.
                .Parameters("@Greska").Direction = Data.ParameterDirection.ReturnValue
                .ExecuteNonQuery()

                BrGr = CInt(.Parameters("@Greska").Value)
                ' Zero means success; any other code, or any exception swallowed below, makes the
                ' result False.
                If BrGr = 0 Then
                    Uspeh = True
                Else
                    Uspeh = False
                End If
            End With
        Catch ex As Exception
        End Try
        Return (Uspeh)
    End Function
    Protected Overrides Function DodatnoIzm(ByVal MojCmd As System.Data.SqlClient.SqlCommand) As Boolean
        ' AndAlso stops the reinsert when the delete fails, so a return code of 1 gives False and
        ' writes no rows. On success every current array row is written again, so the child rows
        ' end up matching the array.
        Return (DodBrs(MojCmd, False) AndAlso DodatnoNov(MojCmd))
    End Function
    Protected Overrides Function DodatnoBrisi(ByVal MojCmd As System.Data.SqlClient.SqlCommand) As Boolean
        ' Deleting the header also removes its child rows through the same call.
        Return (DodBrs(MojCmd, False))
    End Function
    Public Overrides Function VoRed( _
                            ByRef NasaGreska As Greski, _
                            ByVal cnTek As SqlClient.SqlConnection) As Boolean
        ' These parts build the message only if nt is set, and nothing between here and the check
        ' sets it, so the only failure is a Nedefiniran state.
        Dim m As String = resTek.GetStrRob("nevneseno")
        Dim p As String = resTek.GetStrRob("pole")
        Dim nt As String = ""

        If eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = "Nedefiniran"
            Return False
        End If

        If nt <> "" Then
            NasaGreska.Poraka = m + p + nt
            Return (False)
        End If
        Return (True)
    End Function
    Protected Overrides Sub Smesti( _
                            ByVal sqlRead As System.Data.SqlClient.SqlDataReader, _
                            ByVal DaliSifra As Boolean)
        Try
            If DaliSifra Then
                ' The key is overwritten only when DaliSifra is set; otherwise the held key stays.
                bSif_Obuka = ObjVoInt(sqlRead.Item("Sif_Obuka"))
            End If
            bIme_Obuka = CStr(sqlRead.Item("Ime_Obuka")).Trim
            bTip_Obuka = ObjVoStr(sqlRead.Item("Tip_Obuka")).Trim
            bDatum_Od = ObjVoDate(sqlRead.Item("Datum_Od"))
            bDatum_Do = ObjVoDate(sqlRead.Item("Datum_Do"))
            bVrsel_Obuka = ObjVoStr(sqlRead.Item("Vrsel_Obuka")).Trim
            bOpis = ObjVoStr(sqlRead.Item("Opis")).Trim
            bMesto = ObjVoStr(sqlRead.Item("Mesto")).Trim
            bEksInt = ObjVoStr(sqlRead.Item("EksInt")).Trim
            bSif_TipObuka = ObjVoStr(sqlRead.Item("Sif_TipObuka")).Trim
            ' The type name is read only when ImeBridanoSifra is set. Otherwise it is cleared, so a
            ' name from an earlier record does not remain.
            If ImeBridanoSifra Then
                tIme_TipObuka = ObjVoStr(sqlRead.Item("Ime_TipObuka"))
            Else
                PrazniTugiSifri()
            End If
        Catch ex As Exception
            ' The error is shown and swallowed, so fields read before the failing column keep
            ' their new values.
            MsgBox("Smesti: " + ex.Message + ex.Source + ex.GetBaseException.ToString)
        End Try
    End Sub
    Protected Overrides Sub PodigniDodatno(ByVal cnTek As SqlClient.SqlConnection)
        Dim NovComm As New SqlClient.SqlCommand
        Dim Citac As SqlClient.SqlDataReader = Nothing
        Dim Uspeh As Boolean

        Dim BrGr As Int32
        Try
            ' A key of 0, the value KlucReset leaves, stops the child load with a message before
            ' any command runs.
            If bSif_Obuka = 0 Then
                MsgBox("Greska -- bSif_Obuka")
                Exit Sub
            End If
            With NovComm
                .Connection = cnTek
                ' Unlike the base-driven commands, this one builds its own command on the given
                ' connection and marks it as a stored procedure.
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_PodigniObukiVrabSta"
                .Parameters.Clear()
                ParamKluc(NovComm)
                .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Greska", Data.SqlDbType.Int))
                .Parameters("@Greska").Direction = Data.ParameterDirection.ReturnValue
            End With
            ' The child rows are stored before the return code is checked.
            Citac = NovComm.ExecuteReader(Data.CommandBehavior.Default)
            DodeliStavkiOdReader(Citac)
            ' ADO.NET fills the return parameter only after the reader is closed, so Close must
            ' come before reading @Greska.
            Citac.Close()
            BrGr = CInt(NovComm.Parameters("@Greska").Value)
            ' On a nonzero code bStaObuki already holds the rows read, and only a message is
            ' shown.
            If BrGr <> 0 Then
                MsgBox("Greska - Dodaj ")
                Exit Sub
            End If

        Catch er As Exception
            Uspeh = False

            MessageBox.Show(er.GetBaseException.ToString + " " + er.Message)
            ' On failure the reader is closed if it was opened, so the connection is not left busy
            ' with an open reader.
            If Citac IsNot Nothing AndAlso Not Citac.IsClosed Then
                Citac.Close()
            End If
        End Try
    End Sub
    Private Sub DodeliStavkiOdReader(ByVal sqlRead As SqlClient.SqlDataReader)
        ' Starting at -1 puts the first row at index 0, and ReDim to -1 gives an empty array
        ' rather than Nothing. Each row grows the array by one, so three rows fill indexes 0 to 2.
        Dim brojac As Int32 = -1
        ReDim bStaObuki(-1)
        While sqlRead.Read
            brojac += 1
            ReDim Preserve bStaObuki(brojac)
            With bStaObuki(brojac)
                .Sif_Rabot = ObjVoStr(sqlRead.Item("Sif_Rabot"))
                ' The ImeRab column fills Ime_Rabot, which is only for display and is not sent
                ' back by CistoDodatnoNov.
                .Ime_Rabot = ObjVoStr(sqlRead.Item("ImeRab"))
                .Ocena = ObjVoStr(sqlRead.Item("Ocena"))
                .Komentar = ObjVoStr(sqlRead.Item("Komentar"))
            End With
        End While
    End Sub
    ''' <summary>
    ''' pSif_Obuka is set only by the public Podigni and read only by ParamKluc_OdParam.
    ''' </summary>
    Dim pSif_Obuka As Int32
    Public Overloads Function Podigni(ByVal Sif_Obuka As Int32, _
                                      ByVal OpcPostoi As PodigniOpcii, _
                                      ByRef NasaGreska As Greski) As Boolean
        ' The key must be stored before the base load so that ParamKluc_OdParam can bind it.
        pSif_Obuka = Sif_Obuka
        Podigni = MyBase.Podigni(False, OpcPostoi, NasaGreska)
        ' The event is raised after the load, whatever its result.
        RaiseEvent DodeliOdObj()
    End Function
    Public Overrides Function KompletenKluc(ByVal GledajBroj As Boolean) As Boolean
        ' Only a positive key counts as complete.
        If bSif_Obuka <= 0 Then Return False
        Return (True)
    End Function
    Private Function SebePodigni() As Boolean
        Dim NG As New Greski
        ' The errors from this load go into a local Greski and are discarded.
        SebePodigni = MyBase.Podigni(True, PodigniOpcii.PostoiNepostoi, NG)
        RaiseEvent DodeliOdObj()
    End Function
    'Holotopni
    Property Sif_Obuka() As Int32
        Get
            Return bSif_Obuka
        End Get
        Set(ByVal Value As Int32)
            bSif_Obuka = Value

            ' A positive key reloads the whole record at once and overwrites unsaved edits; 0 or a
            ' negative key is just stored.
            If KompletenKluc(False) Then SebePodigni()
        End Set
    End Property
    'Obrabotuvani
    Property Opis() As String
        Get
            Return bOpis
        End Get
        Set(ByVal Value As String)
            ' Unlike Ime_Obraz in the other class, these setters do not trim, and ObrabCepnat runs
            ' only when the value really changes.
            If Value <> bOpis Then
                bOpis = Value
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Property Mesto() As String
        Get
            Return bMesto
        End Get
        Set(ByVal Value As String)
            If Value <> bMesto Then
                bMesto = Value
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Property EksInt() As String
        Get
            Return bEksInt
        End Get
        Set(ByVal Value As String)
            If Value <> bEksInt Then
                bEksInt = Value
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Property Ime_Obuka() As String
        Get
            Return bIme_Obuka
        End Get
        Set(ByVal Value As String)
            If Value <> bIme_Obuka Then
                bIme_Obuka = Value
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Property Tip_Obuka() As String
        Get
            Return bTip_Obuka
        End Get
        Set(ByVal Value As String)
            If Value <> bTip_Obuka Then
                bTip_Obuka = Value
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Property Datum_Do() As Date
        Get
            Return bDatum_Do
        End Get
        Set(ByVal Value As Date)
            If Value <> bDatum_Do Then
                bDatum_Do = Value
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Property Datum_Od() As Date
        Get
            Return bDatum_Od
        End Get
        Set(ByVal Value As Date)
            If Value <> bDatum_Od Then
                bDatum_Od = Value
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Property Vrsel_Obuka() As String
        Get
            Return bVrsel_Obuka
        End Get
        Set(ByVal Value As String)
            If Value <> bVrsel_Obuka Then
                bVrsel_Obuka = Value
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Property Sif_TipObuka() As String
        Get
            Return bSif_TipObuka
        End Get
        Set(ByVal Value As String)
            If Value <> bSif_TipObuka Then
                bSif_TipObuka = Value
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Dim tIme_TipObuka As String
    ReadOnly Property Ime_TipObuka() As String
        Get
            ' This is filled only by Smesti when ImeBridanoSifra is set, and it is empty after a
            ' reset.
            Return tIme_TipObuka
        End Get
    End Property
    Property Stavki() As BazaObukiVrab.StaObuki()
        Get
            ' The internal array itself is returned, so assigning to an element of the returned
            ' array changes bStaObuki directly.
            Return bStaObuki
        End Get
        Set(ByVal Value As BazaObukiVrab.StaObuki())
            Dim ThisII As Integer
            Dim NewMax As Integer
            ' Assigning Nothing drops all child rows, so the next insert writes none.
            If Value Is Nothing Then
                bStaObuki = Nothing
                Exit Property
            End If
            NewMax = UBound(Value)
            ' The array is reallocated only when it is Nothing or the sizes differ. Three held
            ' rows replaced by two gives a new two-row array, while equal sizes are overwritten in
            ' place.
            If bStaObuki Is Nothing OrElse UBound(Value) <> UBound(bStaObuki) Then
                ReDim bStaObuki(NewMax)
            End If
            For ThisII = 0 To NewMax
                ' StaObuki is a structure, so each element is copied and later changes to the
                ' caller's array do not reach bStaObuki.
                bStaObuki(ThisII) = Value(ThisII)
            Next
        End Set
    End Property
    Property PovekeObidi() As Boolean
        Get
            Return bPovekeObidi
        End Get
        Set(ByVal Value As Boolean)
            ' A plain stored flag with no side effects.
            bPovekeObidi = Value
        End Set
    End Property
End Class
