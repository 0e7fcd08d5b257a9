''' <summary>
''' Holds one record of the "TipNal" table with an integer key and maps it to and from SQL Server.
''' Smesti fills the fields from a data reader row, and ParamNov and ParamIzm name the save or
''' update procedure while sharing ParamOpst for the parameter list. ParamBrisi and ParamPodigni
''' build delete and load calls on generic procedures that take the table name as a parameter. VoRed
''' rejects an undefined object or a record missing its name, Knizi or SvojNal, checked in that
''' order. Most editable properties trim their input, and every setter calls ObrabCepnat(True) only
''' when its comparison finds a difference. SimeVal_Blag, Kto_Anal_Def_Blag, Dozv_Kurs_Blag and
''' Fors_Kurs are loaded only by Smesti and exposed read-only.
''' </summary>
Public Class BazaTipNal
    Inherits BazaOpstObj

    Private bSifra_Nal As Integer
    Private bImeNal As String
    Private bKnizi As String
    Private bSvojNal As String
    Private bMoraSubAn As String
    Private bPrasDanok As String
    Private bPrasDanokDev As String
    Private bPredlDatNaDok As String
    Private bVoDDVKnig As String
    Private bPredlNarNal As String


    ''' <summary>
    ''' These four fields and bForsKurs are loaded in Smesti and cleared in DrugoReset, but
    ''' ParamOpst does not send them, so their values flow only from the database to the object.
    ''' </summary>
    Private bKto_Blag As String
    Private bSimeValBlag As String
    Private bKtoAnalDefBlag As String
    Private bDozvKursBlag As String
    Private bForsKurs As Decimal

    ''' <summary>
    ''' Clears only the key; DrugoReset clears the remaining fields, so a full reset needs both
    ''' calls.
    ''' </summary>
    Protected Overrides Sub KlucReset()
        Me.bSifra_Nal = 0
    End Sub

    Public Overrides Function InternoIme() As String
        Return "TipNal"
    End Function

    ''' <summary>
    ''' The string form of the key goes through Konv.TxtVoInt, so the text "15" stores 15; the
    ''' Integer overload below stores its argument as is.
    ''' </summary>
    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        Me.bSifra_Nal = Konv.TxtVoInt(Sifra)
    End Sub

    Protected Overrides Sub SmestiKluc(ByVal Sifra As Integer)
        Me.bSifra_Nal = Sifra
    End Sub

    ''' <summary>
    ''' Every non-key field goes back to an empty string or 0D before DodeliOdObj is raised, so
    ''' handlers of the event read the cleared values.
    ''' </summary>
    Public Overrides Sub DrugoReset()
        Me.bImeNal = ""
        Me.bKnizi = ""
        Me.bSvojNal = ""
        Me.bMoraSubAn = ""
        Me.bPrasDanok = ""
        Me.bPrasDanokDev = ""
        Me.bPredlDatNaDok = ""
        Me.bVoDDVKnig = ""

        Me.bKto_Blag = ""
        Me.bSimeValBlag = ""
        Me.bKtoAnalDefBlag = ""
        Me.bDozvKursBlag = ""
        Me.bForsKurs = 0D
        Me.bPredlNarNal = ""

        RaiseEvent DodeliOdObj()
    End Sub

    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub

    ''' <summary>
    ''' Save and update differ only in the procedure name; both take the same parameter list from
    ''' ParamOpst.
    ''' </summary>
    Protected Overrides Sub ParamNov(ByVal MojCmd As System.Data.SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "SP_ZacuvajNalog"
            ParamOpst(MojCmd)
        End With
    End Sub

    Protected Overrides Sub ParamIzm(ByVal MojCmd As System.Data.SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "SP_IzmeniNalog"
            ParamOpst(MojCmd)
        End With
    End Sub

    ''' <summary>
    ''' Clears any earlier parameters before adding the eleven values, so a command object reused
    ''' between calls carries no stale ones. An empty Kto_Blag is passed as DBNull.Value rather than
    ''' "", so a record without it sends NULL; all other strings go as they are, empty ones
    ''' included.
    ''' </summary>
    Protected Overloads Sub ParamOpst(ByVal MojCmd As System.Data.SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Clear()
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Nal", Me.bSifra_Nal))
            .Parameters.Add(New SqlClient.SqlParameter("@ImeNal", Me.bImeNal))
            .Parameters.Add(New SqlClient.SqlParameter("@Knizi", Me.bKnizi))
            .Parameters.Add(New SqlClient.SqlParameter("@SvojNal", Me.bSvojNal))
            .Parameters.Add(New SqlClient.SqlParameter("@MoraSubAn", Me.bMoraSubAn))
            .Parameters.Add(New SqlClient.SqlParameter("@PrasDanok", Me.bPrasDanok))
            .Parameters.Add(New SqlClient.SqlParameter("@PrasDanokDev", Me.bPrasDanokDev))
            .Parameters.Add(New SqlClient.SqlParameter("@PredlDatNaDok", Me.bPredlDatNaDok))
            .Parameters.Add(New SqlClient.SqlParameter("@VoDDV_Knig", Me.bVoDDVKnig))
            .Parameters.Add(New SqlClient.SqlParameter("@Kto_Blag", IIf(Me.bKto_Blag = "", DBNull.Value, Me.bKto_Blag)))
            .Parameters.Add(New SqlClient.SqlParameter("@Predl_Nar_Nal", Me.bPredlNarNal))
        End With
    End Sub

    ''' <summary>
    ''' Delete goes through the shared procedure SP_BrisiMatic, which is told the table by the
    ''' "TipNal" literal, the same value InternoIme returns, and the record by the integer key.
    ''' </summary>
    Protected Overrides Sub ParamBrisi(ByVal MojCmd As System.Data.SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "SP_BrisiMatic"
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra", Me.bSifra_Nal))
            .Parameters.Add(New SqlClient.SqlParameter("@Tabela", "TipNal"))
        End With
    End Sub

    ''' <summary>
    ''' Stops at the first problem found. An undefined object gives the fixed message "Nedefiniran";
    ''' otherwise the fields are checked in the order name, Knizi, SvojNal, and only the first empty
    ''' one is reported. For example, with both ImeNal and Knizi empty, the message is the
    ''' "nevneseno" and "pole" texts followed by the "m-ImeNal" text only.
    ''' </summary>
    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As System.Data.SqlClient.SqlConnection) As Boolean
        Dim NevnesenoPole As String = resTek.GetStrRob("nevneseno")
        Dim VoPole As String = resTek.GetStrRob("pole")
        Dim Greska As String = ""

        If Me.eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = "Nedefiniran"
            Return False
        End If

        If Me.bImeNal = "" Then
            Greska = resTek.GetStrRob("m-ImeNal")

        ElseIf Me.bKnizi = "" Then
            Greska = resTek.GetStrRob("m-Knizi")

        ElseIf Me.bSvojNal = "" Then
            Greska = resTek.GetStrRob("m-SvojNal")

        End If

        If Greska <> "" Then
            NasaGreska.Poraka = NevnesenoPole & VoPole & Greska
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' The key is overwritten only when DaliSifra is True, so a caller can reload the other columns
    ''' while keeping the current key. ImeNal, Knizi, SvojNal, MoraSubAn, PrasDanok and PrasDanokDev
    ''' are trimmed, while the later string columns are stored exactly as read.
    ''' </summary>
    Protected Overrides Sub Smesti(ByVal sqlRead As System.Data.SqlClient.SqlDataReader, ByVal DaliSifra As Boolean)
        Try
            ' Convert.ToInt32 on a NULL Sifra_Nal raises an exception, which reaches the handler
            ' below.
            If DaliSifra Then Me.bSifra_Nal = Convert.ToInt32(sqlRead.Item("Sifra_Nal"))
            Me.bImeNal = Convert.ToString(sqlRead.Item("ImeNal")).Trim
            Me.bKnizi = Convert.ToString(sqlRead.Item("Knizi")).Trim
            Me.bSvojNal = Convert.ToString(sqlRead.Item("SvojNal")).Trim
            Me.bMoraSubAn = Konv.ObjVoStr(sqlRead.Item("MoraSubAn")).Trim
            Me.bPrasDanok = Konv.ObjVoStr(sqlRead.Item("PrasDanok")).Trim
            Me.bPrasDanokDev = Konv.ObjVoStr(sqlRead.Item("PrasDanokDev")).Trim
            Me.bPredlDatNaDok = Konv.ObjVoStr(sqlRead.Item("PredlDatNaDok"))
            Me.bVoDDVKnig = Konv.ObjVoStr(sqlRead.Item("VoDDV_KNig"))
            Me.bKto_Blag = Konv.ObjVoStr(sqlRead.Item("Kto_Blag"))

            Me.bSimeValBlag = Konv.ObjVoStr(sqlRead.Item("SimeVal_Blag"))
            Me.bKtoAnalDefBlag = Konv.ObjVoStr(sqlRead.Item("Kto_Anal_Def_Blag"))
            Me.bDozvKursBlag = Konv.ObjVoStr(sqlRead.Item("Dozv_Kurs_Blag"))
            Me.bForsKurs = Konv.ObjVoDec(sqlRead.Item("Fors_Kurs"))

            Me.bPredlNarNal = Konv.ObjVoStr(sqlRead.Item("Predl_Nar_Nal"))
        Catch ex As Exception
            ' An exception is shown and then passed on to the caller, so a partly loaded record is
            ' not used as if the load had succeeded.
            MsgBox(ex.Message & ex.Source & ex.GetBaseException.ToString)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Both overloads load by key through sp_PodigniMatic with the table name "TipNal"; they differ
    ''' only in the type of the key, which is sent unchanged.
    ''' </summary>
    Protected Overrides Sub ParamPodigni(ByVal MojCmd As System.Data.SqlClient.SqlCommand, ByRef pSifra_tar As String)
        With MojCmd
            .CommandText = "sp_PodigniMatic"
            .Parameters.Clear()
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra", pSifra_tar))
            .Parameters.Add(New SqlClient.SqlParameter("@Tabela", "TipNal"))
        End With
    End Sub

    Protected Overrides Sub ParamPodigni(ByVal MojCmd As System.Data.SqlClient.SqlCommand, ByRef pSifra_tar As Integer)
        With MojCmd
            .CommandText = "sp_PodigniMatic"
            .Parameters.Clear()
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra", pSifra_tar))
            .Parameters.Add(New SqlClient.SqlParameter("@Tabela", "TipNal"))
        End With
    End Sub


    Public Event DodeliOdObj()

    Public ReadOnly Property Sifra_Nal() As Integer
        Get
            Sifra_Nal = bSifra_Nal
        End Get
    End Property

    ''' <summary>
    ''' The input is trimmed before the comparison, so assigning "  Abc " when "Abc" is stored
    ''' changes nothing and does not call ObrabCepnat.
    ''' </summary>
    Public Property ImeNal() As String
        Get
            ImeNal = bImeNal
        End Get

        Set(ByVal Value As String)
            Dim TempVal As String

            TempVal = Trim(Value)
            If TempVal <> bImeNal Then
                bImeNal = TempVal
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property SvojNal() As String
        Get
            SvojNal = bSvojNal
        End Get

        Set(ByVal Value As String)
            Dim TempVal As String

            TempVal = Trim(Value)
            If TempVal <> bSvojNal Then
                bSvojNal = TempVal
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property Knizi() As String
        Get
            Knizi = bKnizi
        End Get

        Set(ByVal Value As String)
            Dim TempVal As String

            TempVal = Trim(Value)
            If TempVal <> bKnizi Then
                bKnizi = TempVal
                ObrabCepnat(True)
            End If
        End Set
    End Property


    Public Property MoraSubAn() As String
        Get
            Return bMoraSubAn
        End Get

        Set(ByVal Value As String)
            Dim TempVal As String

            TempVal = Trim(Value)
            If TempVal <> bMoraSubAn Then
                bMoraSubAn = TempVal
                ObrabCepnat(True)
            End If
        End Set
    End Property


    Public Property PrasDanok() As String
        Get
            Return bPrasDanok
        End Get

        Set(ByVal Value As String)
            Dim TempVal As String

            TempVal = Trim(Value)
            If TempVal <> bPrasDanok Then
                bPrasDanok = TempVal
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property PrasDanokDev() As String
        Get
            Return bPrasDanokDev
        End Get

        Set(ByVal Value As String)
            Dim TempVal As String

            TempVal = Trim(Value)
            If TempVal <> bPrasDanokDev Then
                bPrasDanokDev = TempVal
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property PredlDatNaDok() As String
        Get
            PredlDatNaDok = bPredlDatNaDok
        End Get

        Set(ByVal Value As String)
            If Value <> bPredlDatNaDok Then
                bPredlDatNaDok = Value.Trim
                ObrabCepnat(True)
            End If
        End Set
    End Property

    ''' <summary>
    ''' This setter and those of Kto_Blag and Predl_Nar_Nal store the value untrimmed, so
    ''' surrounding spaces are kept and are also sent to the database.
    ''' </summary>
    Public Property VoDDV_Knig() As String
        Get
            Return bVoDDVKnig
        End Get

        Set(ByVal Value As String)
            If Value <> bVoDDVKnig Then
                bVoDDVKnig = Value
                ObrabCepnat(True)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Because the value is not trimmed, setting " " makes Kto_Blag non-empty, and ParamOpst then
    ''' sends " " instead of DBNull.Value.
    ''' </summary>
    Public Property Kto_Blag() As String
        Get
            Kto_Blag = bKto_Blag
        End Get

        Set(ByVal Value As String)
            If Value <> bKto_Blag Then
                bKto_Blag = Value
                ObrabCepnat(True)
            End If
        End Set
    End Property

    ''' <summary>
    ''' This and the next three properties are read-only views of values loaded by Smesti; none of
    ''' them has a setter.
    ''' </summary>
    Public ReadOnly Property SimeVal_Blag() As String
        Get
            SimeVal_Blag = bSimeValBlag
        End Get
    End Property

    Public ReadOnly Property Kto_Anal_Def_Blag() As String
        Get
            Kto_Anal_Def_Blag = bKtoAnalDefBlag
        End Get
    End Property

    Public ReadOnly Property Dozv_Kurs_Blag() As String
        Get
            Dozv_Kurs_Blag = bDozvKursBlag
        End Get
    End Property

    Public ReadOnly Property Fors_Kurs() As Decimal
        Get
            Fors_Kurs = bForsKurs
        End Get
    End Property

    Public Property Predl_Nar_Nal() As String
        Get
            Return bPredlNarNal
        End Get

        Set(ByVal Value As String)
            If Value <> bPredlNarNal Then
                bPredlNarNal = Value
                ObrabCepnat(True)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Loads the record whose key is wSifNal into a fresh object and returns its Predl_Nar_Nal. If
    ''' Podigni returns False, "" is returned, which is the same result as a found record whose
    ''' field is empty, so callers cannot tell the two cases apart.
    ''' </summary>
    Public Shared Function DaliPredlNarNal(ByVal wSifNal As String) As String
        Dim NasaGreska As Greski
        Dim Nal As New BazaTipNal
        If Nal.Podigni(wSifNal, PodigniOpcii.Postoecki, NasaGreska) Then

            Return Nal.Predl_Nar_Nal

        Else

            Return ""

        End If
    End Function

End Class
