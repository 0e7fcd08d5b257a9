' Keeps the StaVnProgr percentage rows for one Sif_Rabot and Sif_Zarab key, loading them with
' pl_PodigniProgramiRasp and saving them with pl_ZacuvajProgramiRasp. Setting either key property
' normalises it, and once both are non-empty the inherited Podigni runs through SebePodigni. A new
' record inserts each row that has a non-empty Sif_Progr. An edit first runs pl_BrisiProgramiRasp
' and inserts again only when it returns zero. DrugoReset drops the rows, sets PovekeObidi to
' False and raises DodeliOdObj.
Imports System.Data.SqlClient
Public Class BazaVnProgr
	Inherits BazaOpstObj

	Public Structure StaVnProgr
		Public Sif_Progr, Ime_Progr As String
        Public Sifra_Prj, ImePrj As String
        Public Procent As Decimal
		Public Gt_Broj As String
    End Structure

#Region "Podatoci i Propertys"
    Event DodeliOdObj()
    ''' <summary>
    ''' Starts True. DrugoReset sets it to False, and otherwise it changes only through the
    ''' PovekeObidi property.
    ''' </summary>
    Private bPovekeObidi As Boolean = True
    Private bSif_Rabot As String
    Private bImeRab As String = ""

    Private bSif_Zarab As String, bImeZarab As String = ""

	Private bStaVnProgr() As StaVnProgr

    Private pSif_Rabot As String

#End Region

#Region "Overrides"

    Public Overrides Function InternoIme() As String
		Return "Vnes na % za Programi"
    End Function

    Protected Overrides Sub KlucReset()
        bSif_Rabot = ""
        bSif_Zarab = ""
    End Sub

    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        bSif_Rabot = Sifra
    End Sub

    Public Overrides Sub DrugoReset()
		bStaVnProgr = Nothing
        bPovekeObidi = False
        RaiseEvent DodeliOdObj()
    End Sub

    ''' <summary>
    ''' Convert.ToInt64 and Convert.ToInt32 throw on empty or non-numeric text, so the key must be
    ''' complete and numeric before any command is built.
    ''' </summary>
    Private Sub ParamKluc(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd

            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Rabot", Convert.ToInt64(bSif_Rabot)))
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Zarab", Convert.ToInt32(bSif_Zarab)))

		End With
    End Sub

    Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlClient.SqlCommand, ByVal SebePodigni As Boolean)
        With MojCmd
            .CommandText = "pl_PodigniProgramiRasp"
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
    ''' The header save sends sp_ZacuvajNisto with no parameters. The rows are written in DodatnoNov
    ''' and DodatnoIzm.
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
    ''' Writes one call per row and skips rows whose Sif_Progr is empty. For example, rows with
    ''' codes A, empty and B make two calls. A blank or space-only Sifra_Prj is sent as DBNull
    ''' rather than as text.
    ''' </summary>
    Private Function CistoDodatnoNov(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        If bStaVnProgr Is Nothing Then
            Return True
        End If
        With MojCmd
			.CommandText = "pl_ZacuvajProgramiRasp"
        	Dim I As Integer

            For I = 0 To UBound(bStaVnProgr)

                If bStaVnProgr(I).Sif_Progr <> "" Then
                    .Parameters.Clear()
                    ParamKluc(MojCmd)
                    .Parameters.Add(New SqlClient.SqlParameter("@Sif_Progr", bStaVnProgr(I).Sif_Progr))
                    .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Prj", IIf(Trim(bStaVnProgr(I).Sifra_Prj) = "", DBNull.Value, bStaVnProgr(I).Sifra_Prj)))
                    .Parameters.Add(New SqlClient.SqlParameter("@Procent", bStaVnProgr(I).Procent))
					.Parameters.Add(New SqlClient.SqlParameter("@PoleN", bStaVnProgr(I).Gt_Broj))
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
            .CommandText = "pl_BrisiProgramiRasp"
            .Parameters.Clear()
            ParamKluc(MojCmd)
        End With
    End Sub

	Protected Function DodBrs(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        Dim Vr As Boolean = False

		Dim Greska As Integer

        Try
            With MojCmd
				.CommandText = "pl_BrisiProgramiRasp"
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
    ''' An edit deletes before reinserting. If the delete does not return 0, no rows are written and
    ''' False is returned.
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
    ''' Fails only for the Nedefiniran state, placing "Nedefiniran" in NasaGreska.Poraka. Otherwise
    ''' it returns True.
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
	''' Only reads the key columns when DaliSifra is True. Errors are shown in a message box.
	''' </summary>
	Protected Overrides Sub Smesti(ByVal sqlRead As SqlClient.SqlDataReader, ByVal DaliSifra As Boolean)
        Try
            If DaliSifra Then
                bSif_Rabot = Konv.ObjVoStr(sqlRead("Sif_Rabot"))
                bSif_Zarab = Konv.ObjVoStr(sqlRead("Sif_Zarab"))
			End If
		Catch ex As Exception
            MsgBox(ex.Message & ex.Source & ex.GetBaseException.ToString())
        End Try

    End Sub


    ''' <summary>
    ''' Allocates 21 slots first and adds 100 whenever the next row would pass the bound. For
    ''' example, with 25 rows the 22nd row (i = 21) raises the bound to 120, and the final ReDim
    ''' cuts it to 24.
    ''' </summary>
    Protected Overrides Sub PodigniDodatno(ByVal cnTek As SqlClient.SqlConnection)

        Dim NovPoleCmd As New SqlClient.SqlCommand
        Dim ReadDr As SqlClient.SqlDataReader
        Dim i, iMax As Integer
        i = -1
        iMax = 20
        ReDim bStaVnProgr(iMax)

        With NovPoleCmd
            .Connection = cnTek
            .CommandType = CommandType.StoredProcedure
            .CommandText = "pl_PodigniProgramiRasp"
            .Parameters.Clear()

            ParamKluc(NovPoleCmd)


        End With
        ReadDr = NovPoleCmd.ExecuteReader
        Do While ReadDr.Read
            i = i + 1
            If i > iMax Then
                iMax = iMax + 100
                ReDim Preserve bStaVnProgr(iMax)
            End If
            With bStaVnProgr(i)

                .Sif_Progr = Konv.ObjVoStr(ReadDr("Sif_Progr"))
                .Ime_Progr = Konv.ObjVoStr(ReadDr("Ime_Progr"))
                .Sifra_Prj = Konv.ObjVoStr(ReadDr("Sifra_Prj"))
                .ImePrj = Konv.ObjVoStr(ReadDr("ImePrj"))
                .Procent = Konv.ObjVoDec(ReadDr("Procent"))
				.Gt_Broj = Konv.ObjVoStr(ReadDr("PoleN"))
            End With

        Loop
        ReadDr.Close()
		' Trims to the rows actually read. With none, i is -1 and the result is a zero-length
		' array rather than Nothing, so CistoDodatnoNov's loop runs zero times.
		ReDim Preserve bStaVnProgr(i)
    End Sub

    Protected Function DodatnoNovIzm(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
		Return CistoDodatnoNov(MojCmd)
	End Function

    ''' <summary>
    ''' Both key parts must be non-empty. GledajBroj has no effect here.
    ''' </summary>
    Public Overrides Function KompletenKluc(ByVal GledajBroj As Boolean) As Boolean
        If bSif_Rabot = "" OrElse bSif_Zarab = "" Then
            Return False
        End If
        Return True

    End Function

    ''' <summary>
    ''' Used by both key setters. The Greski value is not inspected.
    ''' </summary>
    Private Function SebePodigni() As Boolean
		Dim N As Greski
        Return Podigni(True, PodigniOpcii.PostoiNepostoi, N)

    End Function
#End Region

#Region "Propertys"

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

    Public Property Sif_Zarab() As String
        Get
            Return bSif_Zarab
        End Get
        Set(ByVal Vrednost As String)
            ' The text is converted with Konv.TxtVoInt. A result of 0 is stored as empty, which
            ' keeps the key incomplete and stops the load. Any other result is stored as the
            ' integer's own text, so surrounding spaces and leading zeros do not survive.
            Dim V As String
            Dim I As Integer

            V = Trim(Vrednost)
            I = Konv.TxtVoInt(V)
            If I = 0 Then
                V = ""
            Else
                V = I.ToString
            End If
            bSif_Zarab = V
            If KompletenKluc(True) Then
                SebePodigni()
            End If

        End Set
	End Property

	''' <summary>
	''' The getter returns the internal array itself. The setter copies each element and reallocates
	''' only when the upper bounds differ, and Nothing clears the rows.
	''' </summary>
	Public Property Stavki() As StaVnProgr()
		Get
			Return bStaVnProgr
		End Get
		Set(ByVal Vrednost As StaVnProgr())
			If Vrednost Is Nothing Then
				bStaVnProgr = Nothing
                Exit Property
            End If
            Dim I, iMax As Integer

            iMax = UBound(Vrednost)
            If bStaVnProgr Is Nothing OrElse _
                    UBound(Vrednost) <> UBound(bStaVnProgr) Then
				ReDim bStaVnProgr(iMax)
			End If
            For I = 0 To iMax
                bStaVnProgr(I) = Vrednost(I)
            Next


        End Set
    End Property
    Public Property PovekeObidi() As Boolean
        Get
            Return bPovekeObidi
        End Get
        Set(ByVal Vrednost As Boolean)
            bPovekeObidi = Vrednost
        End Set
    End Property

#End Region

End Class
