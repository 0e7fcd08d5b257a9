' Handles the family members of one worker, identified by the key bSif_Rabot. The main record
' carries no columns of its own: ParamNov and ParamIzm send SP_ZacuvajNisto with no parameters.
' The real data is the bStaClenovi array, which PodigniDodatno fills after a load and
' CistoDodatnoNov writes out one row per member. An update first deletes every member for the key
' through DodBrs and then inserts the array again. A new record inserts only, without deleting.
' Assigning Sif_Rabot with a non-empty value immediately reloads the object through Podigni.
Option Strict On

Public Class BazaClenSemejstvo
    Inherits BazaOpstObj

    Public Event DodeliOdObj()

    Dim bSif_Rabot As String
    Dim bImeRab As String = ""

    Dim pSif_rabot As String
    Dim prbr As Int32

    ''' <summary>
    ''' Member rows for the current key; it can be Nothing, set through Clenovi, or an empty array,
    ''' set by DrugoReset or by a load that returns no rows.
    ''' </summary>
    Dim bStaClenovi() As StaClenovi

    Public Overrides Function InternoIme() As String
        Return "ClenSemejstvo"
    End Function

    Protected Overrides Sub KlucReset()
        bSif_Rabot = ""
    End Sub

    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        bSif_Rabot = Sifra
    End Sub

    ''' <summary>
    ''' ReDim to -1 leaves an array of length zero rather than Nothing, so UBound on it returns -1
    ''' and loops over it do nothing.
    ''' </summary>
    Public Overrides Sub DrugoReset()
        ReDim bStaClenovi(-1)
        RaiseEvent DodeliOdObj()
    End Sub

    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub

    ''' <summary>
    ''' Lets outside code call ObrabCepnat(True) directly. This is needed because the Clenovi getter
    ''' returns the array itself, so in-place edits of its elements reach no setter.
    ''' </summary>
    Public Sub ForsCepnat()
        ObrabCepnat(True)
    End Sub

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
        MojCmd.Parameters.Clear()
    End Sub

    ''' <summary>
    ''' The main delete removes all member rows for the key; DodatnoBrisi also calls the same
    ''' procedure.
    ''' </summary>
    Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_BrisiClenSemejstvo"
            .Parameters.Clear()
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Rabot", bSif_Rabot))
        End With
    End Sub

    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As System.Data.SqlClient.SqlConnection) As Boolean
        Dim sPrazno As String
        Dim sPole As String
        Dim sGreska As String
        sPrazno = resTek.GetString("nevneseno")
        sPole = resTek.GetString("pole")
        sGreska = ""

        If eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = "Nedefiniran"
            Return False
        End If

        If sGreska <> "" Then
            NasaGreska.Poraka = sPrazno & sPole & sGreska : Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Reads only the key; member rows arrive later through PodigniDodatno. Unlike BazaBanki, the
    ''' exception is shown but not rethrown, so the caller continues.
    ''' </summary>
    Protected Overrides Sub Smesti(ByVal sqlRead As System.Data.SqlClient.SqlDataReader, ByVal DaliSifra As Boolean)
        Try
            If DaliSifra Then
                bSif_Rabot = Convert.ToString(sqlRead("Sif_Rabot"))
            End If


        Catch vErr As Exception
            MsgBox(vErr.Message & vErr.Source & vErr.GetBaseException.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Reads all members for bSif_Rabot into bStaClenovi on the given open connection.
    ''' </summary>
    Protected Overrides Sub PodigniDodatno(ByVal cnTek As System.Data.SqlClient.SqlConnection)

        Dim i As Int32
        Dim cmdPom As New SqlClient.SqlCommand
        Dim sqlRead As SqlClient.SqlDataReader
        Dim mInd As Int32
        Dim mMax As Int32

        ' The array starts with 21 slots (0..20) and grows by 100 when full. For example, the 22nd
        ' row makes mInd 21, which is greater than 20, so mMax becomes 120.
        mInd = -1
        mMax = 20
        ReDim bStaClenovi(mMax)

        With cmdPom
            .Connection = cnTek
            .CommandType = CommandType.StoredProcedure
            .CommandText = "pl_PodigniClenSemejstvo"
            .Parameters.Clear()
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Rabot", bSif_Rabot))
        End With

        sqlRead = cmdPom.ExecuteReader
        While sqlRead.Read
            mInd = mInd + 1
            If mInd > mMax Then
                mMax = mMax + 100
                ReDim Preserve bStaClenovi(mMax)
            End If
            With bStaClenovi(mInd)
                .bDatum_Rag = Konv.ObjVoDate(sqlRead("Datum_Rag"))
                .bIme_Clen = Konv.ObjVoStr(sqlRead("Ime_Clen"))
                .bPol = Konv.ObjVoStr(sqlRead("Pol"))
                .bSrodstvo = Konv.ObjVoStr(sqlRead("Srodstvo"))
                .bRbr = Konv.ObjVoInt(sqlRead("rbrclen"))
                .bOsiguran = Konv.ObjVoStr(sqlRead("osiguran"))
                .bMat_Br = Konv.ObjVoStr(sqlRead("Mat_Br"))
                .bDatumPrijava = Konv.ObjVoStr(sqlRead("DatumPrijava"))
                .bDatumOdjava = Konv.ObjVoStr(sqlRead("DatumOdjava"))
            End With

        End While
        sqlRead.Close()

        ' Trims the array to the rows actually read; with no rows, mInd is still -1, which gives
        ' an empty array.
        ReDim Preserve bStaClenovi(mInd)

    End Sub

    ''' <summary>
    ''' Builds the command from the bSif_Rabot field; the Boolean argument is not used here.
    ''' </summary>
    Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlClient.SqlCommand, ByVal SebePodigni As Boolean)
        With MojCmd
            .CommandText = "pl_PodigniClenSemejstvo"
            .Parameters.Clear()
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Rabot", bSif_Rabot))
        End With
    End Sub

    ''' <summary>
    ''' A new record inserts members without a prior delete.
    ''' </summary>
    Protected Overrides Function DodatnoNov(ByVal MojCmd As SqlClient.SqlCommand) As Boolean

        DodatnoNov = DodatnoNovIzm(MojCmd)

    End Function

    ''' <summary>
    ''' Replaces every member: all rows for the key are deleted first, and if the delete reports
    ''' failure, nothing is inserted and False is returned.
    ''' </summary>
    Protected Overrides Function DodatnoIzm(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        If DodBrs(MojCmd) Then
            If Not DodatnoNovIzm(MojCmd) Then Return False
        Else : Return False
        End If
        Return True

    End Function

    Protected Function DodatnoNovIzm(ByVal MojCmd As SqlClient.SqlCommand) As Boolean

        DodatnoNovIzm = CistoDodatnoNov(MojCmd)

    End Function

    Protected Overrides Function DodatnoBrisi(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        If Not DodBrs(MojCmd) Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Returns True without writing anything when the array is Nothing. Members whose bRbr is 0 are
    ''' skipped. CommandText and parameters are rebuilt for every row because one command is reused.
    ''' No exception handling is done here, so an ExecuteNonQuery error passes to the caller.
    ''' </summary>
    Private Function CistoDodatnoNov(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        Dim i, j As Int32
        Dim dDate1900 As Date = Convert.ToDateTime("1900-01-01")
        If bStaClenovi Is Nothing Then Return True

        With MojCmd
            For i = 0 To UBound(bStaClenovi)
                If bStaClenovi(i).bRbr <> 0 Then
                    .CommandText = "pl_ZacuvajClenSemejstvo"
                    .Parameters.Clear()
                    .Parameters.Add(New SqlClient.SqlParameter("@Sif_Rabot", bSif_Rabot))
                    .Parameters.Add(New SqlClient.SqlParameter("@RbrClen", bStaClenovi(i).bRbr))
                    .Parameters.Add(New SqlClient.SqlParameter("@Ime_Clen", bStaClenovi(i).bIme_Clen))
                    .Parameters.Add(New SqlClient.SqlParameter("@Mat_Br", bStaClenovi(i).bMat_Br))
                    .Parameters.Add(New SqlClient.SqlParameter("Pol", bStaClenovi(i).bPol))
                    .Parameters.Add(New SqlClient.SqlParameter("@Srodstvo", bStaClenovi(i).bSrodstvo))
                    .Parameters.Add(New SqlClient.SqlParameter("@Datum_rag", bStaClenovi(i).bDatum_Rag))
                    .Parameters.Add(New SqlClient.SqlParameter("@Osiguran", bStaClenovi(i).bOsiguran))
                    .Parameters.Add(New SqlClient.SqlParameter("@DatumPrijava", bStaClenovi(i).bDatumPrijava))
                    .Parameters.Add(New SqlClient.SqlParameter("@DatumOdjava", bStaClenovi(i).bDatumOdjava))
                    .ExecuteNonQuery()
                End If
            Next i
        End With
        Return True
    End Function

    ''' <summary>
    ''' Succeeds only when the procedure's return value is 0. An exception shows a message and
    ''' leaves Izlaz at its initial False, so callers treat it as a failed delete.
    ''' </summary>
    Protected Function DodBrs(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        Dim Greska As Int32
        Dim Izlaz As Boolean = False
        Try

            With MojCmd

                .CommandText = "pl_BrisiClenSemejstvo"
                .Parameters.Clear()
                .Parameters.Add(New SqlClient.SqlParameter("@Sif_Rabot", bSif_Rabot))
                .Parameters.Add(New SqlClient.SqlParameter("@Greska", SqlDbType.Int))
                .Parameters("@Greska").Direction = ParameterDirection.ReturnValue
                .ExecuteNonQuery()

                Greska = Convert.ToInt32(.Parameters("@Greska").Value)
                If Greska = 0 Then
                    Izlaz = True
                Else : Izlaz = False
                End If
            End With
        Catch vErr As Exception
            MsgBox("DodBrs: " & vErr.Message())

        End Try
        Return Izlaz

    End Function

    Private Sub ParamKluc(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Rabot", bSif_Rabot))
        End With
    End Sub

    ''' <summary>
    ''' GledajBroj is ignored; the key counts as complete exactly when bSif_Rabot is not empty.
    ''' </summary>
    Public Overrides Function KompletenKluc(ByVal GledajBroj As Boolean) As Boolean
        If bSif_Rabot = "" Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Loads the object for its current key; the Boolean result is discarded by the Sif_Rabot
    ''' setter.
    ''' </summary>
    Private Function SebePodigni() As Boolean
        Dim Greski As Greski
        Return Podigni(True, PodigniOpcii.PostoiNepostoi, Greski)
    End Function

    Public Property Sif_Rabot() As String
        Get
            Return bSif_Rabot
        End Get
        Set(ByVal value As String)
            ' Every assignment with a non-empty trimmed key triggers a load, even when the key did
            ' not change.
            bSif_Rabot = value.Trim
            If KompletenKluc(True) Then SebePodigni()
        End Set
    End Property

    Public Property Clenovi() As StaClenovi()
        Get
            Clenovi = bStaClenovi
        End Get
        Set(ByVal value As StaClenovi())
            ' Nothing clears the members entirely. Otherwise elements are copied one by one: the
            ' existing array is reused when the lengths match, else it is reallocated. For
            ' example, an input of length 3 replacing a stored array of length 5 causes ReDim to
            ' 0..2 before the copy.
            If value Is Nothing Then
                bStaClenovi = Nothing
                Exit Property
            End If
            Dim mMax As Int32
            Dim i As Int32

            mMax = UBound(value)

            If bStaClenovi Is Nothing OrElse value.Length <> bStaClenovi.Length Then
                ReDim bStaClenovi(mMax)
            End If
            For i = 0 To mMax
                bStaClenovi(i) = value(i)
            Next
        End Set
    End Property

End Class
