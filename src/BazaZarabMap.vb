''' <summary>
''' Holds a list of code-to-earnings rows and maps it to stored procedures. PodigniDodatno fills the
''' list from pl_PodigniZarabMap. On save, DodatnoBrisi runs pl_BrisiZarabMap, and DodatnoNov then
''' calls pl_ZacuvajZarabMap once for each row with a non-empty Sifra. The insert and update
''' commands set by ParamNov and ParamIzm point at SP_ZacuvajNisto and carry no parameters.
''' ParamKluc only clears parameters, and KompletenKluc always returns True, so no key value is ever
''' sent. Assigning Stavki calls ObrabCepnat(True) when the list size changes and for each row whose
''' fields differ.
''' </summary>
Public Class BazaZarabMap
    Inherits BazaOpstObj
    ''' <summary>
    ''' One mapping row: a Sifra/ImeSifra pair and a Sif_zarab/ImeZarab pair; ImeZarab is filled on
    ''' load but is not among the parameters sent on save.
    ''' </summary>
    Public Structure StrZarabMap
        Dim Sifra As String
        Dim ImeSifra As String
        Dim Sif_zarab As String
        Dim ImeZarab As String
    End Structure
    Public Event DodeliOdObj()
    Public Event SmenetBroj()

    ''' <summary>
    ''' Empty but not Nothing after DrugoReset, so UBound returns -1 and the save loop in DodatnoNov
    ''' runs zero times.
    ''' </summary>
    Private bStavki() As StrZarabMap
    Overrides Function InternoIme() As String
        InternoIme = "ZarabMap"
    End Function
    Protected Overrides Sub KlucReset()
    End Sub
    Protected Overrides Sub SmestiKluc(ByVal Sifra As Integer)
    End Sub
    Overrides Sub DrugoReset()

        ' ReDim to -1 gives a zero-length array rather than Nothing, which keeps UBound and the
        ' For loops working on an empty list.
        ReDim bStavki(-1)

        RaiseEvent DodeliOdObj() 'za da si iscsti ekranot do kaj do kraj Broj ne staja
    End Sub
    Protected Overrides Sub DodatnoRaise() 'za popoliv
        RaiseEvent DodeliOdObj() 'so refreshiranjeto na Kluc ke se popolat dugmnjata
    End Sub
    Public Sub ForsCepnat()
        ObrabCepnat(True)
    End Sub

    ''' <summary>
    ''' The real row writes happen in DodatnoNov; this command only gets a name and an empty
    ''' parameter list.
    ''' </summary>
    Protected Overrides Sub ParamNov(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "SP_ZacuvajNisto"
            ParamOpst(MojCmd)
        End With
    End Sub
    Protected Overrides Sub ParamIzm(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "SP_ZacuvajNisto"
            ParamOpst(MojCmd)
        End With
    End Sub
    Protected Sub ParamOpst(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Clear()
        End With
    End Sub

    ''' <summary>
    ''' ParamKluc only clears the parameter collection, so pl_BrisiZarabMap receives no arguments
    ''' here.
    ''' </summary>
    Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_BrisiZarabMap"
            ParamKluc(MojCmd)
        End With
    End Sub

    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlClient.SqlConnection) As Boolean
        'daliSreden klapa? dali desen? dali bukva po bukva...
        Dim Poraka As String = modPrv.resTek.GetStrRob("nevneseno")
        Dim Porakata As String = modPrv.resTek.GetStrRob("pole")
        Dim x As String = ""

        If eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = "Nedefiniran"
            Exit Function
        End If
        If x <> "" Then
            NasaGreska.Poraka = Poraka & Porakata & x
            Exit Function
        End If
        Return True
    End Function
    Protected Overrides Sub Smesti(ByVal sqlRead As SqlClient.SqlDataReader, ByVal DaliSifra As Boolean)
        Dim I As Integer = -1

        Try
        Catch ex As Exception
            MsgBox(ex.Message & ex.Source & ex.GetBaseException.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' The buffer grows in steps of 100 and Broj holds the index of the last filled row. For 250
    ''' rows the buffer starts at indices 0..100, grows to 200 when Broj reaches 101, then to 300 at
    ''' 201, and the final trim cuts it to 0..249. With no rows, Broj stays -1 and the list ends up
    ''' empty.
    ''' </summary>
    Protected Overrides Sub PodigniDodatno(ByVal cnTek As SqlClient.SqlConnection)
        Dim MojCmd As New SqlClient.SqlCommand
        Dim Broj As Integer = -1
        Dim ReserviraniStavki As Integer = 100

        ' ReDim(100) gives 101 slots, indices 0 through 100.
        ReDim bStavki(ReserviraniStavki)
        With MojCmd
            .Connection = cnTek
            .CommandType = CommandType.StoredProcedure
            .CommandText = "pl_PodigniZarabMap"
            ParamKluc(MojCmd)
        End With
        Dim sqlRead As SqlClient.SqlDataReader = MojCmd.ExecuteReader()
        While sqlRead.Read()
            Broj += 1
            ' The buffer grows only when the next index passes the last slot, so resizing happens
            ' once per 100 rows rather than once per row.
            If Broj > ReserviraniStavki Then
                ReserviraniStavki += 100
                ReDim Preserve bStavki(ReserviraniStavki)
            End If
            With bStavki(Broj)
                .Sifra = Konv.ObjVoStr(sqlRead("Sifra"))
                .ImeSifra = Konv.ObjVoStr(sqlRead("Ime"))
                .Sif_zarab = Konv.ObjVoStr(sqlRead("Sif_zarab"))
                .ImeZarab = Konv.ObjVoStr(sqlRead("Ime_Zarab"))
            End With
        End While
        ' Drops the unused reserved slots, so UBound(bStavki) equals the last row read.
        ReDim Preserve bStavki(Broj)
        sqlRead.Close()
    End Sub

#Region " Parametri "
    Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlClient.SqlCommand, ByVal SebePodigni As Boolean)
        With MojCmd
            .CommandText = "pl_PodigniZarabMap"
            ParamKluc(MojCmd)
        End With
    End Sub

    ''' <summary>
    ''' Reuses one command for every row. ParamKluc clears the parameters on each pass, so the
    ''' parameters from earlier rows do not pile up. An empty Sif_zarab is sent as DBNull. Rows with
    ''' an empty Sifra are skipped.
    ''' </summary>
    Protected Overrides Function DodatnoNov(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        With MojCmd
            For br As Integer = 0 To UBound(bStavki)
                If bStavki(br).Sifra <> "" Then
                    .CommandText = "pl_ZacuvajZarabMap"
                    ParamKluc(MojCmd)
                    .Parameters.Add(New SqlClient.SqlParameter("@Sifra", bStavki(br).Sifra))
                    .Parameters.Add(New SqlClient.SqlParameter("@Sif_Zarab", IIf(bStavki(br).Sif_zarab = "", DBNull.Value, bStavki(br).Sif_zarab)))
                    .Parameters.Add(New SqlClient.SqlParameter("@Ime", bStavki(br).ImeSifra))
                    .ExecuteNonQuery()
                End If
            Next
        End With
        Return True
    End Function
    ''' <summary>
    ''' An update deletes and then re-inserts, so rows removed from Stavki disappear from the table.
    ''' The delete must run first so that the re-inserted rows are what remains.
    ''' </summary>
    Protected Overrides Function DodatnoIzm(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        DodatnoBrisi(MojCmd)
        DodatnoNov(MojCmd)
        Return True
    End Function
    Protected Overrides Function DodatnoBrisi(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        With MojCmd
            .CommandText = "pl_BrisiZarabMap"
            .Parameters.Clear()
            ParamKluc(MojCmd)
            .ExecuteNonQuery()
        End With
        Return True
    End Function

    Private Sub ParamKluc(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Clear()
        End With
    End Sub
    Private Sub ParamKluc_OdParam(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
        End With
    End Sub
#End Region
    Public Overrides Function KompletenKluc(ByVal GledajBroj As Boolean) As Boolean
        Return True
    End Function

    Public Overloads Function Podigni(ByVal OpcPostoi As PodigniOpcii, ByRef NasaGreska As Greski) As Boolean
        Podigni = Podigni(False, OpcPostoi, NasaGreska)
        RaiseEvent DodeliOdObj() 'dodadov found#
    End Function
    Public Overloads Function SebePodigni() As Boolean
        Dim NasaGreska As New Greski
        SebePodigni = Podigni(True, PodigniOpcii.PostoiNepostoi, NasaGreska)
        RaiseEvent DodeliOdObj() 'dodadov found#
    End Function

    ''' <summary>
    ''' The setter copies Value into a new array, so later edits to the caller's array do not reach
    ''' bStavki. Nothing sets bStavki to Nothing without calling ObrabCepnat. A zero-length array
    ''' gives Raz = -1 and an empty copy.
    ''' </summary>
    Property Stavki() As StrZarabMap()
        Get
            Return bStavki
        End Get
        Set(ByVal Value As StrZarabMap())
            Dim I As Integer
            Dim Raz As Integer
            Dim StaraValue() As StrZarabMap

            If Value Is Nothing Then
                bStavki = Nothing
                Exit Property
            End If
            Raz = UBound(Value)

            ReDim StaraValue(Raz)
            Array.Copy(Value, StaraValue, Raz + 1)

            ' If the size differs, the ReDim without Preserve resets bStavki to blank rows. For
            ' example, replacing 2 rows with 3 blanks all 3 slots, and every non-blank incoming
            ' row then compares unequal and is copied.
            If bStavki Is Nothing OrElse StaraValue.Length <> bStavki.Length Then ReDim bStavki(Raz) : ObrabCepnat(True)

            For I = 0 To Raz
                ' Structure Equals compares field by field, so only rows with a real change are
                ' copied and trigger ObrabCepnat.
                If Not StaraValue(I).Equals(bStavki(I)) Then
                    bStavki(I) = StaraValue(I)
                    ObrabCepnat(True)
                End If
            Next
        End Set
    End Property

End Class
