' Keeps, for one key made of Sif_Rabot, Sifra_Smena and Datum, an array of StaIzrabPoNorma rows,
' and reads, writes and deletes them through stored procedures. ParamKluc adds the key parameters
' to every command. Setting any key property reloads the object once KompletenKluc sees both code
' strings filled. PodigniDodatno fills the array from pl_PodigniIzrabPoNorma. CistoDodatnoNov
' writes it back one row per call to pl_ZacuvajIzrabPoNorma. An edit first deletes every row for
' the key through DodBrs and then inserts the whole array again.
Option Explicit On 

Imports System.Data.SqlClient
Public Class BazaIzrabPoNorma
    Inherits BazaOpstObj
    Public Overrides Function InternoIme() As String
        Return "BazaIzrabPoNorma"
    End Function
    Public Event DodeliOdObj()

    ''' <summary>
    ''' One row of the list; ImeArt, ImeOper, Norma and Vreme_Izrab are filled on load but
    ''' CistoDodatnoNov does not send them.
    ''' </summary>
    Public Structure StaIzrabPoNorma
        Public Sifra_Oe As Integer
        Public Broj_RabN As String
        Public Sifra_Art As String
        Public ImeArt As String
        Public Sif_Oper As String
        Public ImeOper As String
        Public Norma As Decimal
        Public IzrabKolic As Decimal
        Public VremeZastoj As Decimal
        Public PricinaZastoj As String
        Public PresmIznos As Decimal
        Public Vreme_Izrab As Decimal
    End Structure

    Private bSif_Rabot As String
    Private bImeRab As String = ""
    Private bDatum As Date
    Private bSifra_Smena As String

    Private bSif_Art As String
    Private bImeArt As String = ""

    ''' <summary>
    ''' Nothing means no rows; after a load with no results it is a zero-length array instead, and
    ''' both cases make CistoDodatnoNov write nothing.
    ''' </summary>
    Private bStaIzrabPoNorma() As StaIzrabPoNorma

    ''' <summary>
    ''' Starts True and DrugoReset sets it False; inside this class it is only read and written
    ''' through PovekeObidi.
    ''' </summary>
    Private bPovekeObidi As Boolean = True

    Private pSif_Rabot As String

    ''' <summary>
    ''' Datum resets to today rather than to an empty value, so only the two code strings decide
    ''' whether the key is complete.
    ''' </summary>
    Protected Overrides Sub KlucReset()
        bSif_Rabot = ""
        bSifra_Smena = ""
        bDatum = Date.Today
    End Sub

    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        bSif_Rabot = Sifra
    End Sub

    ''' <summary>
    ''' Erase leaves the array as Nothing, so a save that follows writes no rows.
    ''' </summary>
    Public Overrides Sub DrugoReset()
        Erase bStaIzrabPoNorma
        bPovekeObidi = False
        RaiseEvent DodeliOdObj()
    End Sub

    ''' <summary>
    ''' Convert.ToInt64 and Convert.ToInt32 throw on an empty or non-numeric string, so the key must
    ''' be complete before any command is built; "0042" is sent as 42.
    ''' </summary>
    Private Sub ParamKluc(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Rabot", Convert.ToInt64(bSif_Rabot)))
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Smena", Convert.ToInt32(bSifra_Smena)))
            .Parameters.Add(New SqlClient.SqlParameter("@Datum", bDatum))
        End With
    End Sub

    ''' <summary>
    ''' The SebePodigni flag is not used, and the procedure and parameters match those in
    ''' PodigniDodatno.
    ''' </summary>
    Protected Overrides Sub ParamPodigni(ByVal MojCmd As System.Data.SqlClient.SqlCommand, ByVal SebePodigni As Boolean)
        With MojCmd
            .CommandText = "pl_PodigniIzrabPoNorma"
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

    ''' <summary>
    ''' Only sets sp_ZacuvajNisto with no parameters; the rows themselves are written by DodatnoNov.
    ''' </summary>
    Protected Overrides Sub ParamNov(ByVal MojCmd As System.Data.SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "sp_ZacuvajNisto"
            .Parameters.Clear()
        End With
    End Sub

    Protected Overrides Sub ParamIzm(ByVal MojCmd As System.Data.SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "sp_ZacuvajNisto"
            .Parameters.Clear()
        End With
    End Sub
    ''' <summary>
    ''' Reuses one command for every row and clears its parameters on each pass, so no value carries
    ''' over from the previous row. Every string field must be non-Nothing because Trim is called on
    ''' it. A blank Broj_RabN, Sif_Oper, Sifra_Art or PricinaZastoj is sent as DBNull. Any SQL error
    ''' leaves as an exception, so True is the only value returned.
    ''' </summary>
    Private Function CistoDodatnoNov(ByVal MojCmd As SqlClient.SqlCommand) As Boolean


        Dim i As Integer

        If bStaIzrabPoNorma Is Nothing Then
            Return True
        End If

        With MojCmd
            .CommandText = "pl_ZacuvajIzrabPoNorma"

            ' With three rows UBound is 2, so pl_ZacuvajIzrabPoNorma runs three times.
            For i = 0 To UBound(bStaIzrabPoNorma)
                .Parameters.Clear()
                ParamKluc(MojCmd)
                .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Oe", bStaIzrabPoNorma(i).Sifra_Oe))
                ' Broj_RabN and Sif_Oper are trimmed and converted, while Sifra_Art and
                ' PricinaZastoj are sent untrimmed when they are not blank.
                .Parameters.Add(New SqlClient.SqlParameter("@Broj_RabN", IIf(bStaIzrabPoNorma(i).Broj_RabN.Trim = "", DBNull.Value, Konv.ObjVoInt(bStaIzrabPoNorma(i).Broj_RabN.Trim))))
                .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Art", IIf(bStaIzrabPoNorma(i).Sifra_Art.Trim = "", DBNull.Value, bStaIzrabPoNorma(i).Sifra_Art)))
                .Parameters.Add(New SqlClient.SqlParameter("@Sif_Oper", IIf(bStaIzrabPoNorma(i).Sif_Oper.Trim = "", DBNull.Value, Konv.ObjVoInt(bStaIzrabPoNorma(i).Sif_Oper.Trim))))
                .Parameters.Add(New SqlClient.SqlParameter("@IzrabKolic", bStaIzrabPoNorma(i).IzrabKolic))
                .Parameters.Add(New SqlClient.SqlParameter("@VremeZastoj", bStaIzrabPoNorma(i).VremeZastoj))
                .Parameters.Add(New SqlClient.SqlParameter("@PricinaZastoj", IIf(bStaIzrabPoNorma(i).PricinaZastoj.Trim = "", DBNull.Value, bStaIzrabPoNorma(i).PricinaZastoj)))
                .Parameters.Add(New SqlClient.SqlParameter("@PresmIznos", bStaIzrabPoNorma(i).PresmIznos))
                .ExecuteNonQuery()
            Next
        End With

        Return True
    End Function

    Protected Overrides Function DodatnoNov(ByVal MojCmd As System.Data.SqlClient.SqlCommand) As Boolean
        Return CistoDodatnoNov(MojCmd)
    End Function

    Protected Overrides Sub ParamBrisi(ByVal MojCmd As System.Data.SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_BrisiIzrabPoNorma"
            .Parameters.Clear()
            ParamKluc(MojCmd)
        End With
    End Sub

    ''' <summary>
    ''' The ReturnValue parameter receives the procedure's return code. 0 gives True and any other
    ''' code gives False. An exception is caught and leaves the result at the False set at the
    ''' start.
    ''' </summary>
    Protected Function DodBrs(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        Dim BrGreska As Integer
        DodBrs = False

        Try
            With MojCmd
                .CommandText = "pl_BrisiIzrabPoNorma"
                .Parameters.Clear()
                ParamKluc(MojCmd)
                .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Greska", SqlDbType.Int))
                .Parameters("@Greska").Direction = ParameterDirection.ReturnValue
                .ExecuteNonQuery()
                BrGreska = Convert.ToInt32(.Parameters("@Greska").Value)
                If BrGreska = 0 Then
                    DodBrs = True
                Else
                    DodBrs = False
                End If
            End With
        Catch Ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Delete-then-insert, so the stored rows end up matching the array exactly; if the delete
    ''' reports failure nothing is inserted.
    ''' </summary>
    Protected Overrides Function DodatnoIzm(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        If DodBrs(MojCmd) Then
            If Not DodatnoNovIzm(MojCmd) Then Return False
        Else
            Return False
        End If
        Return True
    End Function

    Protected Overrides Function DodatnoBrisi(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        If Not DodBrs(MojCmd) Then Return False
        Return True
    End Function


    ''' <summary>
    ''' PorPorNek is never filled, so the only state that fails validation is Nedefiniran.
    ''' </summary>
    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlClient.SqlConnection) As Boolean

        Dim PorPorNek As String
        Dim Poraka As String = modPrv.resTek.GetStrRob("nevneseno")
        Dim Pole As String = modPrv.resTek.GetStrRob("pole")


        PorPorNek = ""

        If eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = "Nedefiniran"
            Return False
        End If

        If PorPorNek <> "" Then
            NasaGreska.Poraka = Poraka + Pole + PorPorNek
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Only the key codes are read here, and the rows are loaded separately in PodigniDodatno; a
    ''' read error is shown in a message box instead of being raised.
    ''' </summary>
    Protected Overrides Sub Smesti(ByVal sqlRead As System.Data.SqlClient.SqlDataReader, _
            ByVal DaliSifra As Boolean)
        Dim except As Exception
        Try
            If DaliSifra Then
                bSif_Rabot = Konv.ObjVoStr(sqlRead!Sif_Rabot)
                bSifra_Smena = Konv.ObjVoStr(sqlRead!Sifra_smena)
            End If
        Catch except
            MsgBox(except.Message + except.Source + except.GetBaseException.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Starts with 21 slots (0 to 20). When the 22nd row arrives, rBr is 21, which is more than 20,
    ''' so rMaxBr becomes 120. The final ReDim Preserve trims the array to the rows actually read.
    ''' With no rows, rBr stays -1 and the result is a zero-length array.
    ''' </summary>
    Protected Overrides Sub PodigniDodatno(ByVal cnTek As SqlClient.SqlConnection)

        Dim sqlRead As SqlDataReader
        Dim IzbrCmd As New SqlCommand
        Dim rBr As Integer = -1   'redna stavka
        Dim rMaxBr As Integer = 20
        ReDim bStaIzrabPoNorma(rMaxBr)

        With IzbrCmd
            .Connection = cnTek
            .CommandType = CommandType.StoredProcedure
            .CommandText = "pl_PodigniIzrabPoNorma"
            .Parameters.Clear()
            ParamKluc(IzbrCmd)
        End With

        sqlRead = IzbrCmd.ExecuteReader

        While sqlRead.Read
            rBr += 1
            If rBr > rMaxBr Then
                rMaxBr += 100
                ReDim Preserve bStaIzrabPoNorma(rMaxBr)
            End If
            With bStaIzrabPoNorma(rBr)
                .Sifra_Oe = Konv.ObjVoInt(sqlRead!Sifra_Oe)
                .Broj_RabN = Konv.ObjVoStr(sqlRead!Broj_RabN)
                .Sifra_Art = Konv.ObjVoStr(sqlRead!Sifra_Art)
                .ImeArt = Konv.ObjVoStr(sqlRead!ImeArt)
                .Sif_Oper = Konv.ObjVoStr(sqlRead!Sif_Oper)
                .ImeOper = Konv.ObjVoStr(sqlRead!ImeOper)
                .Norma = Konv.ObjVoDec(sqlRead!Br_Norma)
                .IzrabKolic = Konv.ObjVoDec(sqlRead!IzrabKolic)
                .VremeZastoj = Konv.ObjVoDec(sqlRead!VremeZastoj)
                .PricinaZastoj = Konv.ObjVoStr(sqlRead!PricinaZastoj)
                .PresmIznos = Konv.ObjVoDec(sqlRead!PresmIznos)
                .Vreme_Izrab = Konv.ObjVoDec(sqlRead!Vreme_Izrab)
            End With
        End While
        sqlRead.Close()
        ReDim Preserve bStaIzrabPoNorma(rBr)
    End Sub
    Protected Function DodatnoNovIzm(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        Return CistoDodatnoNov(MojCmd)
    End Function

    ''' <summary>
    ''' GledajBroj is ignored, and Datum is not checked because it always holds a date.
    ''' </summary>
    Public Overrides Function KompletenKluc(ByVal GledajBroj As Boolean) As Boolean

        If bSif_Rabot = "" OrElse bSifra_Smena = "" Then Return False

        Return True
    End Function

    ''' <summary>
    ''' Returns the result of Podigni with the PostoiNepostoi option.
    ''' </summary>
    Private Function SebePodigni() As Boolean
        Dim se As Greski
        SebePodigni = Podigni(True, PodigniOpcii.PostoiNepostoi, se)
    End Function

    ''' <summary>
    ''' Each key setter trims its value and reloads whenever the key is complete. For example, if
    ''' Sifra_Smena is already "1", setting Sif_Rabot to "15" loads, and setting Datum afterwards
    ''' loads again.
    ''' </summary>
    Public Property Sif_Rabot() As String
        Get
            Return bSif_Rabot
        End Get
        Set(ByVal Value As String)
            bSif_Rabot = Trim(Value)
            If KompletenKluc(True) Then
                SebePodigni()
            End If
        End Set
    End Property

    Public Property Sifra_Smena() As String
        Get
            Return bSifra_Smena
        End Get
        Set(ByVal Value As String)
            bSifra_Smena = Trim(Value)
            If KompletenKluc(True) Then
                SebePodigni()
            End If
        End Set
    End Property

    Public Property Datum() As Date
        Get
            Return bDatum
        End Get
        Set(ByVal Value As Date)
            bDatum = Value
            If KompletenKluc(True) Then
                SebePodigni()
            End If
        End Set
    End Property

    ''' <summary>
    ''' The getter hands out the internal array itself, so a caller's changes to its elements change
    ''' this object. The setter copies each structure by value, and it reallocates only when the
    ''' upper bounds differ.
    ''' </summary>
    Public Property Stavki() As StaIzrabPoNorma()
        Get
            Stavki = bStaIzrabPoNorma
        End Get
        Set(ByVal Value As StaIzrabPoNorma())
            Dim i As Integer
            If Value Is Nothing Then
                Erase bStaIzrabPoNorma
            Else
                If bStaIzrabPoNorma Is Nothing OrElse UBound(Value) <> UBound(bStaIzrabPoNorma) Then
                    ReDim bStaIzrabPoNorma(UBound(Value))
                End If
                For i = 0 To UBound(Value)
                    bStaIzrabPoNorma(i) = Value(i)
                Next
            End If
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
End Class
