' Holds the list of operations attached to one article key and keeps that list in step with the
' database as a block. PodigniDodatno reads every row for the key into the Stavki array. ParamNov
' and ParamIzm give the main command no parameters: DodatnoNov writes the rows one by one, and
' DodatnoIzm first deletes all rows for the key through DodBrs and then inserts the current array
' again. DrugPodigni calls Podigni with pSifra_Art as the lookup key while remembering the current
' key in sOdart. Inserts and deletes then target sOdart whenever it is non-empty.
Option Strict On
Option Explicit On 

Imports System.Data.SqlClient

Public Class BazaOperacListaArt
    Inherits BazaOpstObj

    Public Event DodeliOdObj()

    Private bPovekeObidi As Boolean = True
    Private bSifra_Art As String
    Private bImeRab As String = ""
    Private bSif_Zarab As String
    Private bImeZarab As String = ""

    Public Structure StaOperacListaArt
        Dim Sif_Oper As Integer
        Dim ImeOper As String
        Dim Br_Norma As Decimal
        Dim Vreme_Izrab As Decimal
        Dim Povtor As Integer
    End Structure
    Private bStaOperacListaArt() As StaOperacListaArt

    ''' <summary>
    ''' Lookup key used by ParamPodigni when it is not loading its own key; only DrugPodigni sets
    ''' it.
    ''' </summary>
    Private pSifra_Art As String

    Public Overrides Function InternoIme() As String
        Return "BazaOperacListaArt"
    End Function
    Protected Overrides Sub KlucReset()
        bSifra_Art = ""
    End Sub
    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        bSifra_Art = Sifra
    End Sub
    ''' <summary>
    ''' Key that was current before DrugPodigni ran. When it is non-empty, inserts and deletes use
    ''' it instead of bSifra_Art; DrugoReset clears it.
    ''' </summary>
    Private sOdart As String
    ''' <summary>
    ''' Drops the row array and sOdart, sets PovekeObidi to False, then raises DodeliOdObj; the key
    ''' stays.
    ''' </summary>
    Public Overrides Sub DrugoReset()
        sOdart = ""
        bStaOperacListaArt = Nothing
        bPovekeObidi = False
        RaiseEvent DodeliOdObj()
    End Sub

    Private Sub ParamKluc(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Art", bSifra_Art))
        End With
    End Sub
    Private Sub ParamKluc_OdParam(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Art", pSifra_Art))
        End With
    End Sub
    ''' <summary>
    ''' When SebePodigni is True the lookup uses the object's own key; when it is False it uses
    ''' pSifra_Art, as set by DrugPodigni.
    ''' </summary>
    Protected Overloads Overrides Sub ParamPodigni(ByVal MojCmd As SqlClient.SqlCommand, ByVal SebePodigni As Boolean)
        With MojCmd
            .CommandText = "pl_PodigniOperacListaArt"
            .Parameters.Clear()
            If SebePodigni Then
                .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Art", bSifra_Art))
            Else
                ParamKluc_OdParam(MojCmd)
            End If
        End With
    End Sub
    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub
    Public Sub ForsCepnat()
        ObrabCepnat(True)
    End Sub
    ''' <summary>
    ''' The main command carries no parameters, because DodatnoNov and DodatnoIzm write the row data
    ''' separately.
    ''' </summary>
    Protected Overrides Sub ParamNov(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "sp_ZacuvajNisto"
            .Parameters.Clear()
        End With
    End Sub
    Protected Overloads Overrides Sub ParamIzm(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "sp_ZacuvajNisto"
            .Parameters.Clear()
        End With
    End Sub
    ''' <summary>
    ''' One command is reused for every row: its parameters are cleared and rebuilt on each pass,
    ''' and ExecuteNonQuery runs once per row. An exception stops the loop with the earlier rows
    ''' already written and passes to the caller. A Nothing array counts as success with nothing
    ''' written.
    ''' </summary>
    Private Function CistoDodatnoNov(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        If bStaOperacListaArt Is Nothing Then Return True
        With MojCmd
            .CommandText = "pl_ZacuvajOperacListaArt"
            Dim i As Integer
            For i = 0 To UBound(bStaOperacListaArt)
                If bStaOperacListaArt(i).Sif_Oper <> 0 Then
                    .Parameters.Clear()
                    If (sOdart = "") Then
                        .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Art", bSifra_Art))
                    Else
                        .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Art", sOdart))
                    End If
                    .Parameters.Add(New SqlClient.SqlParameter("@Sif_Oper", bStaOperacListaArt(i).Sif_Oper))
                    ' A blank or whitespace-only name is sent as DBNull. IIf evaluates both
                    ' branches and Trim runs first, so ImeOper must not be Nothing.
                    .Parameters.Add(New SqlClient.SqlParameter("@ImeOper", IIf(bStaOperacListaArt(i).ImeOper.Trim = "", DBNull.Value, bStaOperacListaArt(i).ImeOper)))
                    .Parameters.Add(New SqlClient.SqlParameter("@Br_Norma", bStaOperacListaArt(i).Br_Norma))
                    .Parameters.Add(New SqlClient.SqlParameter("@Vreme_Izrab", bStaOperacListaArt(i).Vreme_Izrab))
                    .Parameters.Add(New SqlClient.SqlParameter("@Povtor", bStaOperacListaArt(i).Povtor))
                    .ExecuteNonQuery()
                End If
            Next
        End With
        Return True
    End Function
    Protected Overrides Function DodatnoNov(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        Return CistoDodatnoNov(MojCmd)
    End Function
    Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_BrisiOperacListaArt"
            .Parameters.Clear()
            ParamKluc(MojCmd)
        End With
    End Sub
    Protected Function DodBrs(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        Dim DodBrsRV As Integer
        Dim DodBrsRet As Boolean = False
        Try
            With MojCmd
                .CommandText = "pl_BrisiOperacListaArt"
                .Parameters.Clear()
                If (sOdart = "") Then
                    ParamKluc(MojCmd)
                Else
                    .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Art", sOdart))
                End If
                .Parameters.Add(New SqlClient.SqlParameter("@Greska", SqlDbType.Int))
                .Parameters("@Greska").Direction = ParameterDirection.ReturnValue
                .ExecuteNonQuery()
                DodBrsRV = Convert.ToInt32(.Parameters("@Greska").Value)
                If DodBrsRV = 0 Then ' преземи ја состојбата
                    DodBrsRet = True
                Else
                    DodBrsRet = False
                End If
            End With
        Catch exp As Exception
        End Try
        Return DodBrsRet
    End Function
    ''' <summary>
    ''' The insert runs only after DodBrs reports success; if the delete fails, False is returned
    ''' and nothing is inserted.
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
    ''' Only the Nedefiniran state fails; in every other state the result is True.
    ''' </summary>
    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlClient.SqlConnection) As Boolean
        Dim sVoRed As String

        Dim snevneseno As String = resTek.GetStrRob("nevneseno")
        Dim spole As String = resTek.GetStrRob("pole")

        sVoRed = ""
        If eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = "Nedefiniran"
            Return False
        End If

        If sVoRed <> "" Then
            NasaGreska.Poraka = snevneseno & spole & sVoRed
            Return False
        End If

        Return True
    End Function
    Protected Overrides Sub Smesti(ByVal sqlRead As SqlClient.SqlDataReader, ByVal DaliSifra As Boolean)
        Try
            If DaliSifra Then bSifra_Art = Konv.ObjVoStr(sqlRead.Item("Sifra_Art"))
        Catch exp As Exception
            MsgBox(exp.Message & exp.Source & exp.GetBaseException.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' The array starts with 21 slots (0 to 20). The 22nd row makes i equal 21, which raises the
    ''' bound to 120, and each later overflow adds 100. The final ReDim Preserve trims the array to
    ''' the rows read, so an empty result gives a zero-length array with upper bound -1, not
    ''' Nothing.
    ''' </summary>
    Protected Overrides Sub PodigniDodatno(ByVal cnTek As SqlClient.SqlConnection)
        Dim DodCmd As New SqlClient.SqlCommand
        Dim i As Integer = -1
        Dim dUparLimit As Integer = 20
        ReDim bStaOperacListaArt(dUparLimit)
        With DodCmd
            .Connection = cnTek
            .CommandType = CommandType.StoredProcedure
            .CommandText = "pl_PodigniOperacListaArt"
            .Parameters.Clear()
            ParamKluc(DodCmd)
        End With
        Dim myReader As SqlClient.SqlDataReader
        myReader = DodCmd.ExecuteReader

        While myReader.Read
            i += 1
            If i > dUparLimit Then
                dUparLimit += 100 ' колку зголемувам при пречекорување
                ReDim Preserve bStaOperacListaArt(dUparLimit)
            End If
            With bStaOperacListaArt(i)
                .Sif_Oper = Konv.ObjVoInt(myReader.Item("Sif_Oper"))
                .ImeOper = Konv.ObjVoStr(myReader.Item("ImeOper"))
                .Br_Norma = Konv.ObjVoDec(myReader.Item("Br_Norma"))
                .Vreme_Izrab = Konv.ObjVoDec(myReader.Item("Vreme_Izrab"))
                .Povtor = Konv.ObjVoInt(myReader.Item("Povtor"))
            End With
        End While
        ' The reader is closed before the array is trimmed; the connection comes from the caller
        ' and is left open.
        myReader.Close()
        ReDim Preserve bStaOperacListaArt(i)
    End Sub
    Protected Function DodatnoNovIzm(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        Return CistoDodatnoNov(MojCmd)
    End Function
    ''' <summary>
    ''' GledajBroj is ignored; the key counts as complete whenever it is non-empty.
    ''' </summary>
    Public Overrides Function KompletenKluc(ByVal GledajBroj As Boolean) As Boolean
        If bSifra_Art = "" Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Stores the current key in sOdart and the requested key in pSifra_Art, sets eCepnat to False,
    ''' then calls Podigni with False, the flag for which ParamPodigni uses pSifra_Art. Until
    ''' DrugoReset clears sOdart, later inserts and deletes target the key that was current before
    ''' this call.
    ''' </summary>
    Public Function DrugPodigni(ByRef wSifra_Art As String, ByVal OpcPostoi As PodigniOpcii, ByRef NasaGreska As Greski) As Boolean
        sOdart = bSifra_Art
        pSifra_Art = wSifra_Art
        eCepnat = False
        Return Podigni(False, OpcPostoi, NasaGreska)
    End Function
    ''' <summary>
    ''' Error details are thrown away and PodigniOpcii.PostoiNepostoi is passed; the Sifra_Art
    ''' setter ignores the result.
    ''' </summary>
    Private Function SebePodigni() As Boolean
        Dim NemGre As Greski
        Return Podigni(True, PodigniOpcii.PostoiNepostoi, NemGre)
    End Function

    Public Property Sifra_Art() As String
        Get
            Return bSifra_Art
        End Get
        Set(ByVal Value As String)
            ' The key is trimmed first. A non-empty key triggers an immediate load, while an empty
            ' key is stored without any loading.
            bSifra_Art = Trim(Value)
            If KompletenKluc(True) Then SebePodigni()
        End Set
    End Property

    Public Property Stavki() As StaOperacListaArt()
        Get
            ' Returns the stored array itself, not a copy, so changing its elements changes the
            ' rows that will be saved.
            Return bStaOperacListaArt
        End Get
        Set(ByVal Value() As StaOperacListaArt)
            If Value Is Nothing Then
                bStaOperacListaArt = Nothing
                Exit Property
            End If
            Dim x As Integer
            Dim V As Integer = UBound(Value)
            ' When the upper bounds match, the elements are copied into the existing array;
            ' otherwise an array of the new size is allocated first. Either way, later changes to
            ' the caller's array are not seen here.
            If bStaOperacListaArt Is Nothing OrElse UBound(Value) <> UBound(bStaOperacListaArt) Then
                ReDim bStaOperacListaArt(V)
            End If
            For x = 0 To V
                bStaOperacListaArt(x) = Value(x)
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

End Class
