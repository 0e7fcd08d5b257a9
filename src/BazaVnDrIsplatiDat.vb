''' <summary>
''' Holds a header keyed by Sifra_Firma, Sif_Rabot, GodMes and Sif_Isplata, together with an array
''' of StaVnDrIsplatiDat rows. Setting any key property trims it and reloads once Sifra_Firma,
''' Sif_Rabot and Sif_Isplata are all non-empty. PodigniDodatno then reads every row for the key
''' into the array. ParamNov and ParamIzm point the main command at sp_ZacuvajNisto with no
''' parameters, while the rows are written in the Dodatno hooks. New rows are inserted one by one. A
''' change deletes the key's rows through DodBrs and reinserts the array, and a delete only runs
''' DodBrs. All row commands take their four key values from ParamKluc.
''' </summary>
Public Class BazaVnDrIsplatiDat
    Inherits BazaOpstObj
    'Vo cel da se slednat promeni vo dolu definiraniot objekt
    Public Event DodeliOdObj()

    ''' <summary>
    ''' One row. Its own key fields, Ime_Progr and ImePrj are filled on load but not sent on save,
    ''' because CistoDodatnoNov takes the key from the header. BrutoNeto is neither loaded nor
    ''' saved.
    ''' </summary>
    Public Structure StaVnDrIsplatiDat
        Dim Sifra_Firma As String
        Dim Sif_Rabot As String
        Dim Sif_Isplata As String
        Dim Datum As Date
        Dim GodMes As String
        Dim BrutoNeto As String
        Dim Sifra_Oe As String
        Dim Sif_Progr As String
        Dim Ime_Progr As String
        Dim Sifra_Prj As String
        Dim ImePrj As String
        Dim Iznos_Bruto As Decimal
        Dim Izn_PD As Decimal
        Dim Iznos_Neto As Decimal
        Dim Dan_Osl As Decimal
        Dim Opis As String
        Dim PoleN As String
    End Structure

    Private bSifra_Firma As String
    Private bSif_Rabot As String
    Private bGodMes As String
    Private bSif_Isplata As String
    'Privatni promenlivi
    Private bStaVnDrIsplatiDat() As StaVnDrIsplatiDat

    'Parametar (od Podigni) na objektot
    Private pSif_Rabot As String


    Public Overrides Function InternoIme() As String
        Return "BazaVnDrIsplatiDat"
    End Function

    Protected Overrides Sub KlucReset()
        bSifra_Firma = ""
        bSif_Rabot = ""
        ' bGodMes is not cleared, so GodMes survives a key reset.
        bSif_Isplata = ""
    End Sub

    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        bSif_Rabot = Sifra
    End Sub

    Public Overrides Sub DrugoReset()
        bStaVnDrIsplatiDat = Nothing
        RaiseEvent DodeliOdObj()
    End Sub

    Private Sub ParamKluc(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            ' Firma and Rabot go through Konv.ObjVoInt, while GodMes and Isplata go through
            ' Konv.ObjVoStr.
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Sifra_Firma", Konv.ObjVoInt(bSifra_Firma)))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Sif_Rabot", Konv.ObjVoInt(bSif_Rabot)))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@GodMes", Konv.ObjVoStr(bGodMes)))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Sif_Isplata", Konv.ObjVoStr(bSif_Isplata)))
        End With
    End Sub

    ''' <summary>
    ''' The SebePodigni flag is ignored, and the load always uses the current fields.
    ''' </summary>
    Protected Overrides Sub ParamPodigni(ByVal MojCmd As System.Data.SqlClient.SqlCommand, ByVal SebePodigni As Boolean)
        With MojCmd
            .CommandText = "pl_PodigniDrIsplatiDat"
            .Parameters.Clear()
            ParamKluc(MojCmd)
        End With
    End Sub

    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub

    Public Sub ForsCepnat()
        ' Lets callers call ObrabCepnat(True) on demand, since edits to rows from Stavki pass
        ' through no setter that calls it.
        ObrabCepnat(True)
    End Sub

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

    Private Function CistoDodatnoNov(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        ' With no array, no command runs and saving counts as successful.
        If bStaVnDrIsplatiDat Is Nothing Then Return True 'Nema nalozi - nema sto da se vnese vo bazata
        With MojCmd
            .CommandText = "pl_ZacuvajDrIsplatiDat"
            ' Parameters are rebuilt for each row. For example, three rows give UBound 2 and three
            ' ExecuteNonQuery calls. Errors are not caught, so a failing row throws after earlier
            ' rows were already sent.
            For i As Integer = 0 To UBound(bStaVnDrIsplatiDat)
                .Parameters.Clear()
                ParamKluc(MojCmd)
                .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Datum", bStaVnDrIsplatiDat(i).Datum))
                .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Sifra_Oe", bStaVnDrIsplatiDat(i).Sifra_Oe))
                ' Sif_Progr must not be Nothing because .Trim is called on it. Sifra_Prj goes
                ' through Trim(), which treats Nothing as "". A blank value is sent as DBNull.
                .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Sif_Progr", IIf(bStaVnDrIsplatiDat(i).Sif_Progr.Trim = "", DBNull.Value, bStaVnDrIsplatiDat(i).Sif_Progr.Trim)))
                .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Sifra_Prj", IIf(Trim(bStaVnDrIsplatiDat(i).Sifra_Prj) = "", DBNull.Value, Trim(bStaVnDrIsplatiDat(i).Sifra_Prj))))
                .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Dan_Osl", bStaVnDrIsplatiDat(i).Dan_Osl))
                .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Iznos_Bruto", bStaVnDrIsplatiDat(i).Iznos_Bruto))
                .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Iznos_Neto", bStaVnDrIsplatiDat(i).Iznos_Neto))
                .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Izn_Pd", bStaVnDrIsplatiDat(i).Izn_PD))
                .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Opis", bStaVnDrIsplatiDat(i).Opis))
                .Parameters.Add(New System.Data.SqlClient.SqlParameter("@PoleN", bStaVnDrIsplatiDat(i).PoleN))
                .ExecuteNonQuery()
            Next
        End With
        Return True
    End Function

    Protected Overrides Function DodatnoNov(ByVal MojCmd As System.Data.SqlClient.SqlCommand) As Boolean
        Return CistoDodatnoNov(MojCmd)
    End Function

    Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_BrisiDrIsplati"
            .Parameters.Clear()
            ParamKluc(MojCmd)
        End With
    End Sub

    Protected Function DodBrs(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        Dim dlgZasekoj As Integer
        Dim vratiVr As Boolean = False
        Try
            With MojCmd
                .CommandText = "pl_BrisiDrIsplati"
                .Parameters.Clear()
                ParamKluc(MojCmd)
                ' The procedure's return value is read through a ReturnValue parameter, and 0
                ' means success.
                .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Greska", SqlDbType.Int))
                .Parameters("@Greska").Direction = ParameterDirection.ReturnValue
                .ExecuteNonQuery()

                ' Any nonzero value, or any exception (which is swallowed), makes the result
                ' False.
                dlgZasekoj = Convert.ToInt32(.Parameters("@Greska").Value)
                If dlgZasekoj = 0 Then
                    vratiVr = True
                Else
                    vratiVr = False
                End If
            End With
        Catch ex As Exception

        End Try
        Return vratiVr
    End Function

    Protected Overrides Function DodatnoIzm(ByVal MojCmd As System.Data.SqlClient.SqlCommand) As Boolean
        ' Rows are inserted only after the delete succeeds. With no array, the key's rows are
        ' deleted and the result is True.
        If DodBrs(MojCmd) Then
            If DodatnoNovIzm(MojCmd) = False Then
                Return False
            End If
        Else
            Return False
        End If
        Return True
    End Function

    Protected Overrides Function DodatnoBrisi(ByVal MojCmd As System.Data.SqlClient.SqlCommand) As Boolean
        If DodBrs(MojCmd) = False Then
            Return False
        End If
        Return True
    End Function

    Public Overloads Overrides Function VoRed(ByRef NasaGreska As Greski, _
                            ByVal cnTek As System.Data.SqlClient.SqlConnection) As Boolean
        Dim tNev As String = modPrv.resTek.GetStrRob("nevneseno")
        Dim tPole As String = modPrv.resTek.GetStrRob("pole")
        Dim sPpol As String = ""

        ' Apart from the undefined state, no field is checked.
        If eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = "Nedefiniran"
            Return False
        End If

        If sPpol <> "" Then
            NasaGreska.Poraka = tNev & tPole & sPpol
            Return False
        End If

        Return True
    End Function

    Protected Overloads Overrides Sub Smesti(ByVal sqlRead As SqlClient.SqlDataReader, ByVal DaliSifra As Boolean)
        Try
            ' Only header key columns are read here. Rows come from PodigniDodatno.
            If DaliSifra Then
                bSifra_Firma = Konv.ObjVoStr(sqlRead("Sifra_Firma"))
                bSif_Rabot = Konv.ObjVoStr(sqlRead("Sif_Rabot"))
                bGodMes = Konv.ObjVoStr(sqlRead("GodMes"))
                bSif_Isplata = Konv.ObjVoStr(sqlRead("Sif_Isplata"))
            End If
        Catch ex As Exception
            MsgBox(ex.Message & ex.Source & ex.GetBaseException.ToString)
        End Try
    End Sub

    Protected Overrides Sub PodigniDodatno(ByVal cnTek As System.Data.SqlClient.SqlConnection)
        Dim PoBaruv As New SqlClient.SqlCommand
        Dim sqlRead As SqlClient.SqlDataReader
        ' Starting at -1 puts the first row at index 0. Each row grows the array by one through
        ' ReDim Preserve, so two rows give sizes 1 and then 2. The array is not cleared first.
        ' With no rows it keeps its earlier contents, and with rows any older entries past the new
        ' count are cut off.
        Dim brojac As Integer = -1

        With PoBaruv
            .Connection = cnTek
            .CommandType = CommandType.StoredProcedure
            .CommandText = "pl_PodigniDrIsplatiDat"
            .Parameters.Clear()
            ParamKluc(PoBaruv)
        End With

        ' The reader is closed at the end because the connection allows one open reader per
        ' command until then.
        sqlRead = PoBaruv.ExecuteReader

        With sqlRead
            While .Read()
                'Dodadi uste eden rekord
                brojac += 1
                ReDim Preserve bStaVnDrIsplatiDat(brojac)
                With bStaVnDrIsplatiDat(brojac)
                    .Sifra_Firma = Konv.ObjVoStr(sqlRead("Sifra_Firma"))
                    .Sif_Rabot = Konv.ObjVoStr(sqlRead("Sif_Rabot"))
                    .Sifra_Oe = Konv.ObjVoStr(sqlRead("Sifra_Oe"))
                    .Sif_Isplata = Konv.ObjVoStr(sqlRead("Sif_Isplata"))
                    .GodMes = Konv.ObjVoStr(sqlRead("GodMes"))
                    .Datum = Konv.ObjVoDate(sqlRead("Datum"))
                    .Dan_Osl = Konv.ObjVoDec(sqlRead("Dan_Osl"))
                    .Iznos_Bruto = Konv.ObjVoDec(sqlRead("Iznos_Bruto"))
                    .Iznos_Neto = Konv.ObjVoDec(sqlRead("Iznos_Neto"))
                    .Izn_PD = Konv.ObjVoDec(sqlRead("Izn_PD"))
                    .Sif_Progr = Konv.ObjVoStr(sqlRead("Sif_Progr"))
                    .Ime_Progr = Konv.ObjVoStr(sqlRead("Ime_Progr"))
                    .Sifra_Prj = Konv.ObjVoStr(sqlRead("Sifra_Prj"))
                    .ImePrj = Konv.ObjVoStr(sqlRead("ImePrj"))
                    .Opis = Konv.ObjVoStr(sqlRead("Opis"))
                    .PoleN = Konv.ObjVoStr(sqlRead("PoleN"))
                End With
            End While
        End With
        sqlRead.Close()
    End Sub

    Protected Function DodatnoNovIzm(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        Return CistoDodatnoNov(MojCmd)
    End Function

    Public Overrides Function KompletenKluc(ByVal GledajBroj As Boolean) As Boolean
        ' GodMes and GledajBroj play no part. For example, Firma "1", Rabot "5" and Isplata ""
        ' give False.
        If bSifra_Firma <> "" Then
            If bSif_Rabot = "" Then Return False
            If bSif_Isplata = "" Then Return False
        Else
            Return False
        End If
        Return True
    End Function

    Private Function SebePodigni() As Boolean
        Return Podigni(True, PodigniOpcii.PostoiNepostoi, Nothing)
    End Function

    Public Property Sifra_Firma() As String
        Get
            Return bSifra_Firma
        End Get
        Set(ByVal Value As String)
            ' Trim() turns Nothing into "", so clearing Firma is allowed.
            bSifra_Firma = Trim(Value)
            If KompletenKluc(True) = True Then
                SebePodigni()
            End If
        End Set
    End Property

    Public Property Sif_Rabot() As String
        Get
            Return bSif_Rabot
        End Get
        Set(ByVal Value As String)
            bSif_Rabot = Trim(Value)
            If KompletenKluc(True) = True Then
                SebePodigni()
            End If
        End Set
    End Property

    Public Property GodMes() As String
        Get
            Return bGodMes
        End Get
        Set(ByVal Value As String)
            ' GodMes is not in the completeness check, but changing it still reloads when the
            ' other three keys are set.
            bGodMes = Trim(Value)
            If KompletenKluc(True) = True Then
                SebePodigni()
            End If
        End Set
    End Property

    Public Property Sif_Isplata() As String
        Get
            Return bSif_Isplata
        End Get
        Set(ByVal Value As String)
            ' Value.Trim needs a non-Nothing value.
            bSif_Isplata = Value.Trim
            If KompletenKluc(True) Then
                SebePodigni()
            End If
        End Set
    End Property

    Public Property Stavki() As StaVnDrIsplatiDat()
        Get
            Return bStaVnDrIsplatiDat
        End Get
        Set(ByVal Value As StaVnDrIsplatiDat())
            If Value Is Nothing Then
                bStaVnDrIsplatiDat = Nothing
            Else
                ' A zero-length array gives UBound -1, leaving an empty array that saves no rows.
                Dim nNiza As Integer = UBound(Value)

                ' Storage is reallocated only when the length differs. Elements are copied as
                ' structures, so later edits to the caller's array do not reach this object.
                If bStaVnDrIsplatiDat Is Nothing OrElse _
                    (UBound(Value) <> UBound(bStaVnDrIsplatiDat)) Then _
                        ReDim bStaVnDrIsplatiDat(nNiza)

                For i As Integer = 0 To nNiza
                    bStaVnDrIsplatiDat(i) = Value(i)
                Next
            End If
        End Set
    End Property
End Class
