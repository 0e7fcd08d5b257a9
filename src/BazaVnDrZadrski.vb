' Keeps the StaVnDrZadrski rows for one Sifra_Firma, Sif_Rabot and GodMes key, reading them from
' and writing them to SQL Server through stored procedures. The three key properties trim their
' input. Once all three are non-empty, they call the inherited Podigni through SebePodigni, and
' PodigniDodatno then fills the row array. ParamNov and ParamIzm only name a procedure that takes
' no parameters. The rows themselves are written by DodatnoNov, or by DodatnoIzm, which first runs
' the delete procedure and rewrites the rows only when it returns zero. DrugoReset drops the rows
' and raises DodeliOdObj, as DodatnoRaise also does.
Imports System.Data.SqlClient
Public Class BazaVnDrZadrski
    Inherits BazaOpstObj

    ''' <summary>
    ''' One row as PodigniDodatno reads it. On save only Sif_Zadr, Sifra_Oe, Sif_Primatel, Dogovor
    ''' and Iznos are sent, together with the key. The name fields and the key copies are read only.
    ''' </summary>
    Public Structure StaVnDrZadrski
        Public Sifra_Firma, Sif_Rabot As String
        Public Sif_Zadr, ImeZadr As String
        Public GodMes As String
        Public Iznos As Decimal
        Public Dogovor As String
		Public Sif_Primatel, ImePrimatel As String
		Public Sifra_Oe As String
	End Structure

#Region "Podatoci i Propertys"
    Event DodeliOdObj()
    ''' <summary>
    ''' Key fields. KompletenKluc needs all three to be non-empty. KlucReset clears bSifra_Firma and
    ''' bSif_Rabot but leaves bGodMes as it was.
    ''' </summary>
    Private bSifra_Firma, bSif_Rabot, bGodMes As String
    ''' <summary>
    ''' Nothing means there are no rows, and CistoDodatnoNov then writes nothing and returns True.
    ''' </summary>
    Private bStaVnDrZadrski() As StaVnDrZadrski

    Private pSif_Rabot As String

#End Region

#Region "Overrides"

    Public Overrides Function InternoIme() As String
        Return "BazaVnDrZadrski"
    End Function

    Protected Overrides Sub KlucReset()
        bSifra_Firma = ""
        bSif_Rabot = ""
    End Sub

    ''' <summary>
    ''' Only the Sif_Rabot part of the key is set from the single code passed in.
    ''' </summary>
    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        bSif_Rabot = Sifra
    End Sub

    Public Overrides Sub DrugoReset()
        bStaVnDrZadrski = Nothing
        RaiseEvent DodeliOdObj()
    End Sub

    ''' <summary>
    ''' Adds the three key parameters shared by load, save and delete. Firm and worker codes are
    ''' converted with Konv.ObjVoInt and GodMes is sent as text. Every caller clears the collection
    ''' first, so the names are never added twice.
    ''' </summary>
    Private Sub ParamKluc(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", Konv.ObjVoInt(bSifra_Firma)))
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Rabot", Konv.ObjVoInt(bSif_Rabot)))
            .Parameters.Add(New SqlClient.SqlParameter("@GodMes", Konv.ObjVoStr(bGodMes)))
        End With
    End Sub

    Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlClient.SqlCommand, ByVal SebePodigni As Boolean)
        With MojCmd
            .CommandText = "pl_PodigniDrZadrski"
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
    ''' The header save sends pl_ZacuvajNisto with no parameters. The real rows are written in
    ''' DodatnoNov and DodatnoIzm.
    ''' </summary>
    Protected Overrides Sub ParamNov(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajNisto"
            .Parameters.Clear()
        End With
    End Sub

    Protected Overrides Sub ParamIzm(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajNisto"
            .Parameters.Clear()
        End With
    End Sub

    ''' <summary>
    ''' Reuses one command for every row. Each pass clears the parameters, re-adds the key and the
    ''' row's five values, then executes pl_ZacuvajDrZadrski, so three rows make three calls. An
    ''' exception from ExecuteNonQuery is not caught here and reaches the caller.
    ''' </summary>
    Private Function CistoDodatnoNov(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        If bStaVnDrZadrski Is Nothing Then
            Return True
        End If
        With MojCmd
            .CommandText = "pl_ZacuvajDrZadrski"
            Dim I As Integer

            For I = 0 To UBound(bStaVnDrZadrski)

                .Parameters.Clear()
                ParamKluc(MojCmd)
                .Parameters.Add(New SqlClient.SqlParameter("@Sif_Zadr", bStaVnDrZadrski(I).Sif_Zadr))
                .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Oe", bStaVnDrZadrski(I).Sifra_Oe))
                .Parameters.Add(New SqlClient.SqlParameter("@Sif_Primatel", bStaVnDrZadrski(I).Sif_Primatel))
                .Parameters.Add(New SqlClient.SqlParameter("@Dogovor", bStaVnDrZadrski(I).Dogovor))
                .Parameters.Add(New SqlClient.SqlParameter("@Iznos", bStaVnDrZadrski(I).Iznos))
                .ExecuteNonQuery()
            Next
        End With
        Return True
    End Function

    Protected Overrides Function DodatnoNov(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        Return CistoDodatnoNov(MojCmd)
    End Function

    Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_BrisiDrZadrski"
            .Parameters.Clear()
            ParamKluc(MojCmd)
        End With
    End Sub

    Protected Function DodBrs(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        Dim Vr As Boolean = False

        Dim Greska As Integer

        Try
            With MojCmd
                .CommandText = "pl_BrisiDrZadrski"
                .Parameters.Clear()
                ParamKluc(MojCmd)
                .Parameters.Add(New SqlClient.SqlParameter("@Greska", SqlDbType.Int))
                .Parameters("@Greska").Direction = ParameterDirection.ReturnValue
                .ExecuteNonQuery()
                Greska = Convert.ToInt32(.Parameters("@Greska").Value)
                If Greska = 0 Then
                    Vr = True
                Else
                    Vr = False
                End If
            End With

        Catch ex As Exception

        End Try

        Return Vr
    End Function

    ''' <summary>
    ''' An edit replaces the stored rows: the key's rows are deleted first, and the current rows are
    ''' inserted only if that delete returned 0. Otherwise nothing is written and False is returned.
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
    ''' Fails only when eSostojba is Nedefiniran, and in that case puts "Nedefiniran" into
    ''' NasaGreska.Poraka. Otherwise it returns True.
    ''' </summary>
    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlClient.SqlConnection) As Boolean
        Dim StrG As String = resTek.GetStrRob("nevneseno")
        Dim StrPole As String = resTek.GetStrRob("pole")
        Dim StrVr As String

        StrVr = ""
        If eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = "Nedefiniran"
            Return False
        End If
        If StrVr = "" Then
            Return True
        Else
            NasaGreska.Poraka = StrG & StrPole & StrVr
            Return False
        End If

    End Function

    ''' <summary>
    ''' Copies the key from the reader only when DaliSifra is True. A read error is shown in a
    ''' message box rather than thrown.
    ''' </summary>
    Protected Overrides Sub Smesti(ByVal sqlRead As SqlClient.SqlDataReader, ByVal DaliSifra As Boolean)
        Try
            If DaliSifra Then
                bSifra_Firma = Konv.ObjVoStr(sqlRead("Sifra_Firma"))
                bSif_Rabot = Konv.ObjVoStr(sqlRead("Sif_Rabot"))
                bGodMes = Konv.ObjVoStr(sqlRead("GodMes"))
            End If
        Catch ex As Exception
            MsgBox(ex.Message & ex.Source & ex.GetBaseException.ToString())
        End Try

    End Sub


    ''' <summary>
    ''' Uses its own command on cnTek and grows the array by one slot per row with ReDim Preserve,
    ''' so after n rows the upper bound is n - 1. With no rows the array is left as it was.
    ''' </summary>
    Protected Overrides Sub PodigniDodatno(ByVal cnTek As SqlClient.SqlConnection)

        Dim NovPoleCmd As New SqlClient.SqlCommand
        Dim ReadDr As SqlClient.SqlDataReader
        Dim i As Integer
        i = -1

        With NovPoleCmd
            .Connection = cnTek
            .CommandType = CommandType.StoredProcedure
            .CommandText = "pl_PodigniDrZAdrski"
            .Parameters.Clear()

            ParamKluc(NovPoleCmd)

        End With
        ReadDr = NovPoleCmd.ExecuteReader
        Do While ReadDr.Read
            i = i + 1

            ReDim Preserve bStaVnDrZadrski(i)
            With bStaVnDrZadrski(i)
                .Sifra_Firma = Konv.ObjVoStr(ReadDr("Sifra_Firma"))
                .Sif_Rabot = Konv.ObjVoStr(ReadDr("Sif_Rabot"))
                .Sifra_Oe = Konv.ObjVoStr(ReadDr("Sifra_Oe"))
                .Sif_Zadr = Konv.ObjVoStr(ReadDr("Sif_Zadr"))
                ' Name columns are trimmed. ImePrimatel comes from the ImeKup column.
                .ImeZadr = Konv.ObjVoStr(ReadDr("Ime_Zadr")).Trim
                .Sif_Primatel = Konv.ObjVoStr(ReadDr("Sif_Primatel"))
                .ImePrimatel = Konv.ObjVoStr(ReadDr("ImeKup")).Trim
                .Dogovor = Konv.ObjVoStr(ReadDr("Dogovor"))
                .GodMes = Konv.ObjVoStr(ReadDr("GodMes"))
                .Iznos = Konv.ObjVoDec(ReadDr("Iznos"))
            End With

        Loop
        ReadDr.Close()
    End Sub

    Protected Function DodatnoNovIzm(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        Return CistoDodatnoNov(MojCmd)
    End Function

    ''' <summary>
    ''' True only when all three key fields are non-empty. GledajBroj does not change the result.
    ''' </summary>
    Public Overrides Function KompletenKluc(ByVal GledajBroj As Boolean) As Boolean
        If bSifra_Firma <> "" Then
            If bSif_Rabot <> "" Then
                If bGodMes <> "" Then
                    Return True
                End If
            End If
        End If
        Return False

    End Function

    ''' <summary>
    ''' Called by each key setter once the key is complete. The Greski value is not looked at; only
    ''' Podigni's Boolean is returned.
    ''' </summary>
    Private Function SebePodigni() As Boolean
        Dim N As Greski
        Return Podigni(True, PodigniOpcii.PostoiNepostoi, N)

    End Function
#End Region

#Region "Propertys"

    Public Property Sifra_Firma() As String
        Get
            Return bSifra_Firma
        End Get
        Set(ByVal Vrednost As String)
            ' Key parts can be set in any order. The load runs on the setter that completes the
            ' key, and again on every later change to any key part.
            bSifra_Firma = Trim(Vrednost)
            If KompletenKluc(True) Then
                SebePodigni()
            End If

        End Set
    End Property

    Public Property Sif_Rabot() As String
        Get
            Return bSif_Rabot
        End Get
        Set(ByVal Vrednost As String)
            bSif_Rabot = Trim(Vrednost)
            If KompletenKluc(True) Then
                SebePodigni()
            End If

        End Set
    End Property

    Public Property GodMes() As String
        Get
            Return bGodMes
        End Get
        Set(ByVal Vrednost As String)
            bGodMes = Trim(Vrednost)
            If KompletenKluc(True) Then
                SebePodigni()
            End If

        End Set
    End Property


    ''' <summary>
    ''' The getter hands out the internal array itself, so changing an element of it changes this
    ''' object's rows. The setter copies element by element and reallocates only when the bounds
    ''' differ. For example, five rows passed over five existing rows reuse the same storage.
    ''' </summary>
    Public Property Stavki() As StaVnDrZadrski()
        Get
            Return bStaVnDrZadrski
        End Get
        Set(ByVal Vrednost As StaVnDrZadrski())
            If Vrednost Is Nothing Then
                bStaVnDrZadrski = Nothing
                Exit Property
            End If
            Dim I, iMax As Integer

            iMax = UBound(Vrednost)
            If bStaVnDrZadrski Is Nothing OrElse _
                    UBound(Vrednost) <> UBound(bStaVnDrZadrski) Then
                ReDim bStaVnDrZadrski(iMax)
            End If
            For I = 0 To iMax
                bStaVnDrZadrski(I) = Vrednost(I)
            Next


        End Set
    End Property

#End Region

End Class
