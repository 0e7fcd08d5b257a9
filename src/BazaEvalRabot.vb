' Holds the evaluation of one worker on one date, keyed by Sif_Rabot and Datum_Eval, together with
' an array of StaOcena criterion rows. The main row has no columns of its own: insert and update
' point at sp_ZacuvajNisto with no parameters. The real writes happen in the Dodatno overrides,
' which delete every row for the key through pl_BrisiEvalRabot and then write each criterion with
' pl_ZacuvajEvalRabot. PodigniDodatno reads the criteria with the same procedure that ParamPodigni
' uses. Setting Sif_Rabot or Datum_Eval reloads once Sif_Rabot is non-empty.
Option Strict On
Imports System.Data.SqlClient

Public Class BazaEvalRabot
    Inherits BazaOpstObj

    Public Event DodeliOdObj()

    ''' <summary>
    ''' Starts as True on construction, but DrugoReset sets it to False. It is otherwise read and
    ''' written only through PovekeObidi.
    ''' </summary>
    Private bPovekeObidi As Boolean = True
    Private bSif_Rabot As String
    Private bImeRab As String = ""
    Private bDatum_Eval As Date
    ''' <summary>
    ''' Nothing means there are no criteria. After a load it is sized exactly to the rows read, and
    ''' it becomes a zero-length array when no rows come back.
    ''' </summary>
    Private bStaOcena() As StaOcena
    ''' <summary>
    ''' One criterion row. ImeKritEval is filled on load but is never sent on save.
    ''' </summary>
    Structure StaOcena

        Dim Sif_KritEval As String
        Dim ImeKritEval As String
        Dim OcenaN As Decimal
        Dim OcenaC As String
        Dim Ocenuvac As String
    End Structure


    Private pSif_Rabot As String


    Public Overrides Function InternoIme() As String
        Return "Evaluacija na vraboteni"
    End Function

    ''' <summary>
    ''' The date resets to Today, so a fresh key carries the current day at midnight.
    ''' </summary>
    Protected Overrides Sub KlucReset()
        bSif_Rabot = ""
        bDatum_Eval = Today
    End Sub


    ''' <summary>
    ''' Stores the code as given, bypassing the normalization and reload done by the Sif_Rabot
    ''' setter.
    ''' </summary>
    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        bSif_Rabot = Sifra
    End Sub

    Public Overrides Sub DrugoReset()
        bStaOcena = Nothing
        bPovekeObidi = False
        RaiseEvent DodeliOdObj()
    End Sub


    ''' <summary>
    ''' Converts the code to Int32, so it must be numeric. An empty code makes Convert.ToInt32 throw
    ''' a FormatException. The Sif_Rabot setter only ever stores an empty string or the text of a
    ''' nonzero integer.
    ''' </summary>
    Private Sub ParamKluc(ByVal MojCmd As SqlCommand)
        With MojCmd
            .Parameters.Add(New SqlParameter("@Sif_Rabot", Convert.ToInt32(bSif_Rabot)))
            .Parameters.Add(New SqlParameter("@Datum_Eval", bDatum_Eval))
        End With
    End Sub

    ''' <summary>
    ''' The load always uses the object's own key, whatever the SebePodigni flag says.
    ''' </summary>
    Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlCommand, ByVal SebePodigni As Boolean)
        With MojCmd
            .CommandText = "pl_PodigniEvalRabot"
            .Parameters.Clear()


            ParamKluc(MojCmd)
        End With
    End Sub


    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub

    Public Sub ForsCepnat()
        ObrabCepnat(True)
    End Sub
    Protected Overrides Sub ParamNov(ByVal MojCmd As SqlCommand)
        With MojCmd
            .CommandText = "sp_ZacuvajNisto"
            .Parameters.Clear()
        End With
    End Sub

    Protected Overrides Sub ParamIzm(ByVal MojCmd As SqlCommand)
        With MojCmd
            .CommandText = "sp_ZacuvajNisto"
            .Parameters.Clear()
        End With
    End Sub

    ''' <summary>
    ''' Returns True without writing when there are no criteria. For each row with a non-empty
    ''' Sif_KritEval it rebuilds the parameters and executes once, so three rows with an empty
    ''' middle one give two calls. Errors from ExecuteNonQuery propagate. Otherwise it returns True.
    ''' </summary>
    Private Function CistoDodatnoNov(ByVal MojCmd As SqlCommand) As Boolean
        Dim brS As Integer
        If bStaOcena Is Nothing Then Return True
        With MojCmd
            .CommandText = "pl_ZacuvajEvalRabot"
            For brS = 0 To UBound(bStaOcena)

                If bStaOcena(brS).Sif_KritEval <> "" Then
                    ' The same command is reused for every row, so the parameters must be cleared
                    ' before the key is re-added.
                    .Parameters.Clear()
                    ParamKluc(MojCmd)
                    .Parameters.Add(New SqlParameter("@Sif_KritEval", bStaOcena(brS).Sif_KritEval))
                    .Parameters.Add(New SqlParameter("@OcenaN", bStaOcena(brS).OcenaN))
                    .Parameters.Add(New SqlParameter("@OcenaC", bStaOcena(brS).OcenaC))
                    .Parameters.Add(New SqlParameter("@Ocenuvac", bStaOcena(brS).Ocenuvac))
                    .ExecuteNonQuery()
                End If
            Next
        End With
        Return True

    End Function

    Protected Overrides Function DodatnoNov(ByVal MojCmd As SqlCommand) As Boolean
        Return CistoDodatnoNov(MojCmd)
    End Function
    Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlCommand)
        With MojCmd
            .CommandText = "pl_BrisiEvalRabot"
            .Parameters.Clear()
            ParamKluc(MojCmd)
        End With
    End Sub


    ''' <summary>
    ''' Deletes every stored criterion for the key and reads the procedure's return value. It
    ''' returns True only when that value is 0. Any exception is caught and yields False.
    ''' </summary>
    Protected Function DodBrs(ByVal MojCmd As SqlCommand) As Boolean
        Dim rez As Integer
        Dim Ok As Boolean = False
        Try
            With MojCmd
                .CommandText = "pl_BrisiEvalRabot"
                .Parameters.Clear()
                ParamKluc(MojCmd)
                .Parameters.Add(New SqlParameter("@Greska", SqlDbType.Int))
                .Parameters("@Greska").Direction = ParameterDirection.ReturnValue
                .ExecuteNonQuery()
                rez = Convert.ToInt32(.Parameters("@Greska").Value)
                If rez = 0 Then
                    Ok = True
                Else
                    Ok = False
                End If
            End With
        Catch ex As Exception
        End Try
        Return Ok
    End Function

    ''' <summary>
    ''' An update replaces the whole set: delete everything, then insert the current rows. If the
    ''' delete fails, nothing is inserted.
    ''' </summary>
    Protected Overrides Function DodatnoIzm(ByVal MojCmd As SqlCommand) As Boolean
        If DodBrs(MojCmd) Then
            If Not DodatnoNovIzm(MojCmd) Then Return False
        Else
            Return False
        End If
        Return True
    End Function

    Protected Overrides Function DodatnoBrisi(ByVal MojCmd As SqlCommand) As Boolean
        If Not DodBrs(MojCmd) Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Rejects only the undefined state. No fields are checked.
    ''' </summary>
    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As System.Data.SqlClient.SqlConnection) As Boolean
        Dim sLok As String = modPrv.resTek.GetStrRob("nevneseno")
        Dim sPole As String = modPrv.resTek.GetStrRob("pole")

        Dim ImaGreska As String
        ImaGreska = ""

        If eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = ("Nedefiniran")
            Return False
        End If

        If ImaGreska <> "" Then
            NasaGreska.Poraka = (sLok & sPole & ImaGreska)
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Only the key comes from this reader. The criteria are loaded separately by PodigniDodatno.
    ''' </summary>
    Protected Overrides Sub Smesti(ByVal sqlRead As SqlClient.SqlDataReader, ByVal DaliSifra As Boolean)

        Try
            If DaliSifra Then
                bSif_Rabot = Konv.ObjVoStr(sqlRead("Sif_Rabot"))
                bDatum_Eval = Konv.ObjVoDate(sqlRead("Datum_Eval"))
            End If

        Catch ex As Exception
            MsgBox(ex.Message & ex.Source & ex.GetBaseException.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Starts with 21 slots, indexes 0 to 20, and grows by 100 whenever the next index passes the
    ''' bound. It then trims to the row count. For example, 25 rows grow the array to 120 at the
    ''' 22nd row, and the final ReDim leaves 25 elements.
    ''' </summary>
    Protected Overrides Sub PodigniDodatno(ByVal cnTek As System.Data.SqlClient.SqlConnection)
        Dim MojCmd As New SqlCommand
        Dim NatpFora As Integer = -1
        Dim PosKol As Integer = 20
        ReDim bStaOcena(PosKol)

        Dim sqlRead As SqlDataReader
        With MojCmd
            .Connection = cnTek
            .CommandType = CommandType.StoredProcedure
            .CommandText = "pl_PodigniEvalRabot"
            .Parameters.Clear()

            ParamKluc(MojCmd)
            sqlRead = .ExecuteReader
            While sqlRead.Read()
                NatpFora = NatpFora + 1

                If NatpFora > PosKol Then
                    PosKol = PosKol + 100
                    ReDim Preserve bStaOcena(PosKol)

                End If
                With bStaOcena(NatpFora)

                    .Sif_KritEval = Konv.ObjVoStr(sqlRead("Sif_KritEval"))
                    .ImeKritEval = Konv.ObjVoStr(sqlRead("ImeKritEval"))

                    .OcenaC = Konv.ObjVoStr(sqlRead("OcenaC"))
                    .OcenaN = Konv.ObjVoDec(sqlRead("OcenaN"))
                    .Ocenuvac = Konv.ObjVoStr(sqlRead("Ocenuvac"))
                End With


            End While
            sqlRead.Close()
            ' With no rows NatpFora is still -1, so this leaves an empty array rather than
            ' Nothing.
            ReDim Preserve bStaOcena(NatpFora)
        End With
    End Sub

    Protected Function DodatnoNovIzm(ByVal MojCmd As SqlCommand) As Boolean

        Return CistoDodatnoNov(MojCmd)

    End Function

    ''' <summary>
    ''' Only the worker code is required, because the date always holds a value.
    ''' </summary>
    Public Overrides Function KompletenKluc(ByVal GledajOcenaC As Boolean) As Boolean

        If bSif_Rabot = "" Then Return False
        Return True

    End Function

    ''' <summary>
    ''' The error object is discarded, and listeners are not notified here, unlike the payment
    ''' class.
    ''' </summary>
    Private Function SebePodigni() As Boolean
        Dim NasaGreska As New Greski
        Dim res As Boolean

        res = Podigni(True, PodigniOpcii.PostoiNepostoi, NasaGreska)

        Return res

    End Function

#Region "Properties"

    ''' <summary>
    ''' If Konv.TxtVoInt gives 0, the code becomes empty and no load runs. Otherwise the code is
    ''' stored as tInt.ToString().
    ''' </summary>
    Public Property Sif_Rabot() As String
        Get
            Return bSif_Rabot
        End Get
        Set(ByVal Value As String)

            Dim Tekst As String
            Dim tInt As Integer
            Tekst = Trim(Value)
            tInt = Konv.TxtVoInt(Tekst)
            If tInt = 0 Then
                Tekst = ""
            Else
                Tekst = tInt.ToString
            End If

            bSif_Rabot = Tekst
            If KompletenKluc(True) Then
                SebePodigni()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Reloads whenever a worker code is present.
    ''' </summary>
    Public Property Datum_Eval() As Date
        Get
            Return bDatum_Eval
        End Get
        Set(ByVal Value As Date)

            bDatum_Eval = Value

            If KompletenKluc(True) Then
                SebePodigni()
            End If
        End Set
    End Property

    ''' <summary>
    ''' The getter returns the internal array, so editing an element changes the object in place
    ''' without ObrabCepnat. Call ForsCepnat to mark the change. The setter copies the elements by
    ''' value, reusing the array when the upper bounds match. It does not mark the row changed.
    ''' </summary>
    Public Property Stavki() As StaOcena()
        Get
            Return bStaOcena
        End Get
        Set(ByVal Value As StaOcena())
            Dim brS As Integer
            If Value Is Nothing Then
                bStaOcena = Nothing
                Return

            End If
            Dim UB As Integer
            UB = UBound(Value)
            If bStaOcena Is Nothing OrElse UBound(Value) <> UBound(bStaOcena) Then _
                    ReDim bStaOcena(UB)
            For brS = 0 To UB
                bStaOcena(brS) = Value(brS)
            Next

        End Set
    End Property

    Public Property PovekeObidi() As Boolean
        Get
            Return bPovekeObidi
        End Get
        Set(ByVal Value As Boolean)
            bPovekeObidi = Value
        End Set
    End Property

#End Region

End Class
