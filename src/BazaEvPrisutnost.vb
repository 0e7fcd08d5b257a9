' Models one attendance record, keyed by worker code and start date, and fills the hooks of
' BazaOpstObj that build stored-procedure commands for save, update, delete and load. The
' b-prefixed fields hold the current record; the p-prefixed fields hold a key passed to the public
' Podigni overload. Setting a key property triggers a self-load, and changing a non-key property
' calls ObrabCepnat. VoRed validates the record before it is written, and may query VlezIzlezRab
' to reject whole-day codes on days that already have entry and exit rows.
Imports System.Data.SqlClient

Public Class BazaEvPrisutnost
    Inherits BazaOpstObj

    Private bSifra_Rab As String
    ''' <summary>
    ''' The start date defaults to today, so a worker code alone is enough to form a key that can be
    ''' loaded.
    ''' </summary>
    Private bDatum_Od As Date = Date.Today
    Private bDatum_Do As Date
    Private bKod As String
    Private bKoef As Decimal
    Private bKomentar As String

    Public Event DodeliOdObj()

    ''' <summary>
    ''' Key supplied to the Podigni overload, kept apart from the current key so it can be used for
    ''' a lookup.
    ''' </summary>
    Private pSifra_Rab As String
    Private pDatum_Od As Date

#Region " Metodi ----------------------------------- "
    Public Overrides Function InternoIme() As String
        Return "EvPrisutnost"
    End Function

    ''' <summary>
    ''' Resets the start date to today, not to an empty date, which keeps KompletenKluc satisfied by
    ''' the worker code alone.
    ''' </summary>
    Protected Overrides Sub KlucReset()
        bSifra_Rab = ""
        bDatum_Od = Date.Today
    End Sub

    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        bSifra_Rab = Sifra
    End Sub

    Public Overrides Sub DrugoReset()
        bKod = ""
        bKoef = 0
        bKomentar = ""
        bDatum_Do = Date.Today
    End Sub

    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub

    ''' <summary>
    ''' Insert and update send the same parameter set and differ only in the procedure name.
    ''' </summary>
    Protected Overrides Sub ParamNov(ByVal MojCmd As SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajEvPrisutnost"
            ParamOpst(MojCmd)
        End With
    End Sub

    Protected Overrides Sub ParamIzm(ByVal MojCmd As SqlCommand)
        With MojCmd
            .CommandText = "pl_IzmeniEvPrisutnost"
            ParamOpst(MojCmd)
        End With
    End Sub

    Protected Sub ParamOpst(ByVal MojCmd As SqlCommand)
        With MojCmd
            .Parameters.Clear()
            ParamKluc(MojCmd)
            .Parameters.Add(New SqlParameter("@Datum_Do", bDatum_Do))
            ' An empty code or comment is sent as DBNull rather than an empty string.
            .Parameters.Add(New SqlParameter("@Kod", IIf(bKod = "", DBNull.Value, bKod)))
            .Parameters.Add(New SqlParameter("@Koef", bKoef))
            .Parameters.Add(New SqlParameter("@Komentar", IIf(bKomentar = "", DBNull.Value, bKomentar)))
        End With
    End Sub

    Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlCommand)
        With MojCmd
            .CommandText = "pl_BrisiEvPrisutnost"
            .Parameters.Clear()
            ' Deletion binds the end date in addition to the two key fields.
            .Parameters.Add(New SqlParameter("@Sifra_Rab", bSifra_Rab))
            .Parameters.Add(New SqlParameter("@Datum_Od", bDatum_Od))
            .Parameters.Add(New SqlParameter("@Datum_Do", bDatum_Do))
        End With
    End Sub

    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlConnection) As Boolean
        Dim wMsg As String = resTek.GetString("nevneseno")
        Dim wPole As String = resTek.GetString("pole")
        Dim wporaka As String = ""

        ' The checks run in order, and the first failure sets NasaGreska.Poraka and returns False.
        If eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = "Nedefiniran"
            Return False
        End If

        If bSifra_Rab.Trim = "" Then wporaka = resTek.GetString("m-sifrab")
        If wporaka <> "" Then
            NasaGreska.Poraka = wMsg & wPole & wporaka
            Return False
        End If

        ' Equal start and end dates pass this check; only a start later than the end is rejected.
        If bDatum_Od > bDatum_Do Then
            NasaGreska.Poraka = resTek.GetString("m-datdopomal")
            Return False
        End If

        Try
            Dim sod As String = Konv.ObjVoStr(bDatum_Od.TimeOfDay)
            Dim sdo As String = Konv.ObjVoStr(bDatum_Do.TimeOfDay)
            ' Code "O" needs a time of day on both dates: it is rejected when either time begins
            ' with "00:00". This message goes through Msg.Por, not NasaGreska.
            If bKod = "O" Then
                If sod.Substring(0, 5) = "00:00" OrElse sdo.Substring(0, 5) = "00:00" Then
                    Msg.Por("VnCasOdDo")
                    Return False
                End If
            End If

            ' Codes "G" and "B" cover whole days, so a start time other than midnight is rejected,
            ' for example a start at 08:30.
            If bKod = "G" OrElse bKod = "B" Then
                If sod.Length >= 5 AndAlso sod.Substring(0, 5) <> "00:00" Then
                    NasaGreska.Poraka = resTek.GetString("nemoze-casovi")
                    Return False
                Else
                    NasaGreska.Poraka = ""
                    Dim sqlCmZemi As New SqlCommand
                    Dim sqlReadZemi As SqlDataReader
                    ' The day after Datum_Do is the exclusive upper bound, so the query covers
                    ' every entry on the last day. For a range from the 3rd to the 5th, it matches
                    ' Datum >= the 3rd and Datum < the 6th.
                    Dim wAnuliranDat As Date = bDatum_Do.AddDays(1)
                    With sqlCmZemi
                        .Connection = cn
                        .CommandType = CommandType.Text
                        .CommandText = "SELECT * FROM VlezIzlezRab WHERE Sifra_Rab=@Sifra_Rab" _
                        & " AND Datum>='" & Konv.VoSqlDat(bDatum_Od) & "' AND Datum<'" & Konv.VoSqlDat(wAnuliranDat) & "'"
                        .Parameters.Add(New SqlParameter("@Sifra_Rab", bSifra_Rab))
                        sqlReadZemi = .ExecuteReader
                    End With
                    ' Only the first matching row is read, and its Datum is added to the message
                    ' that blocks validation.
                    If sqlReadZemi.Read Then
                        NasaGreska.Poraka = resTek.GetString("bil-narab") & Convert.ToString(sqlReadZemi("Datum"))
                    End If
                    sqlReadZemi.Close()
                    If NasaGreska.Poraka <> "" Then Return False
                End If
            End If

        Catch ex As Exception
            NasaGreska.Poraka = ex.Message
            Return False
        End Try

        Return True
    End Function

    Protected Overrides Sub Smesti(ByVal sqlRead As SqlDataReader, ByVal DaliSifra As Boolean)
        Dim poraka As String
        Try
            ' Key columns are read only when DaliSifra is set; otherwise the key already held
            ' stays in place.
            If DaliSifra Then
                bSifra_Rab = Convert.ToString(sqlRead("Sifra_rab"))
                bDatum_Od = Konv.ObjVoDate(sqlRead("Datum_Od"))
            End If
            bDatum_Do = Konv.ObjVoDate(sqlRead("Datum_Do"))
            bKod = Convert.ToString(sqlRead("Kod")).Trim
            bKoef = Konv.ObjVoDec(sqlRead("Koef"))
            bKomentar = Convert.ToString(sqlRead("komentar")).Trim
        Catch ex As Exception
            poraka = ex.Message & ex.Source & ex.GetBaseException.ToString
            MsgBox(poraka)
        End Try
    End Sub
    Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlClient.SqlCommand, ByVal SebePodigni As Boolean)
        With MojCmd
            .CommandText = "pl_PodigniEvPrisutnost"
            .Parameters.Clear()

            ' True binds the object's own current key, and False binds the key stored in
            ' pSifra_Rab and pDatum_Od.
            If SebePodigni Then
                ParamKluc(MojCmd)
            Else
                ParamKluc_OdParam(MojCmd)
            End If

        End With
    End Sub
    Private Sub ParamKluc(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Rab", bSifra_Rab))
            .Parameters.Add(New SqlClient.SqlParameter("@Datum_Od", bDatum_Od))
        End With
    End Sub
    Private Sub ParamKluc_OdParam(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Rab", pSifra_Rab))
            .Parameters.Add(New SqlClient.SqlParameter("@Datum_Od", pDatum_Od))
        End With
    End Sub

    ''' <summary>
    ''' Only the worker code is checked, so any non-empty code counts as a complete key.
    ''' </summary>
    Public Overrides Function KompletenKluc(ByVal GledajBroj As Boolean) As Boolean
        ' The start date defaults to today, as the mask shows it, so the code alone completes the key.
        If bSifra_Rab = "" Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Stores the requested key and calls the base Podigni with False, so ParamPodigni binds that
    ''' key. DodeliOdObj is raised whether or not the load succeeds.
    ''' </summary>
    Public Overloads Function Podigni(ByVal Sifra_rab As String, ByVal Datum_Od As Date, ByVal OpcPostoi As PodigniOpcii, ByRef NasaGreska As Greski) As Boolean
        pSifra_Rab = Sifra_rab
        pDatum_Od = Datum_Od
        Podigni = Podigni(False, OpcPostoi, NasaGreska)

        RaiseEvent DodeliOdObj()
    End Function

    ''' <summary>
    ''' Loads by the object's own key with PostoiNepostoi and no error object, then raises
    ''' DodeliOdObj.
    ''' </summary>
    Private Function SebePodigni() As Boolean
        SebePodigni = Podigni(True, PodigniOpcii.PostoiNepostoi, Nothing)
        RaiseEvent DodeliOdObj()
    End Function

    ''' <summary>
    ''' Fills the caller's DataSet with one worker's attendance for a year-month string. The worker
    ''' code is converted to an integer, and any error is written to NasaGreska rather than thrown.
    ''' </summary>
    Public Shared Sub PodigniEvPrisutnostZaGodMes(ByRef NasaGreska As Greski, ByVal wSif_Rabot As String,
        ByVal GodMes As String, ByRef ds As DataSet)
        Dim sqlCmZemi As New SqlCommand
        Dim sqlDaTab As New SqlDataAdapter

        Try
            With sqlCmZemi
                .Connection = cn
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_PodigniEvPrisutnostZaGodMes"
                .Parameters.Clear()
                .Parameters.Add(New SqlParameter("@Sifra_Rab", Konv.ObjVoInt(wSif_Rabot)))
                .Parameters.Add(New SqlParameter("@GodMes", GodMes))
            End With

            sqlDaTab.SelectCommand = sqlCmZemi
            sqlDaTab.Fill(ds)

        Catch ex As Exception
            NasaGreska.Poraka = ex.Message
        End Try
    End Sub

#End Region

#Region " Pristap ----------------------------------- "
    Public Property Sifra_rab() As String
        Get
            Return bSifra_Rab
        End Get
        Set(ByVal Value As String)
            ' The code is trimmed, and a load runs immediately because a non-empty code completes
            ' the key.
            bSifra_Rab = Value.Trim
            If KompletenKluc(True) Then SebePodigni()
        End Set
    End Property
    Public Property Datum_Od() As Date
        Get
            Return bDatum_Od
        End Get
        Set(ByVal Value As Date)
            ' Each change of start date reloads, as long as a worker code is set.
            bDatum_Od = Value
            If KompletenKluc(True) Then SebePodigni()
        End Set
    End Property
    Public Property Kod() As String
        Get
            Return bKod
        End Get
        Set(ByVal Value As String)
            Dim vTmp As String = Trim(Value)
            ' A value equal to the current one after trimming changes nothing and skips
            ' ObrabCepnat.
            If vTmp = bKod Then Exit Property

            bKod = vTmp
            ObrabCepnat(True)
        End Set
    End Property
    Public Property Komentar() As String
        Get
            Return bKomentar
        End Get
        Set(ByVal Value As String)
            Dim vTmp As String = Value.Trim
            If vTmp = bKomentar Then Exit Property

            bKomentar = vTmp
            ObrabCepnat(True)
        End Set
    End Property
    Public Property Koef() As Decimal
        Get
            Return bKoef
        End Get
        Set(ByVal Value As Decimal)
            ' An unchanged coefficient exits early, so ObrabCepnat runs only on a real change.
            If Value = bKoef Then Exit Property

            bKoef = Value
            ObrabCepnat(True)
        End Set
    End Property
    Public Property Datum_Do() As Date
        Get
            Return bDatum_Do
        End Get
        Set(ByVal Value As Date)
            bDatum_Do = Value
        End Set
    End Property
#End Region

End Class
