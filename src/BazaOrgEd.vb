''' <summary>
''' Holds one organisational unit record (integer code, name, unit number) as overrides of
''' BazaOpstObj, which build stored-procedure commands and copy reader rows into the private fields.
''' ParamNov and ParamIzm share ParamOpst for the three data parameters. They differ only in the
''' procedure name and in the two fixed values added on insert. Load and delete go through the
''' generic pl_PodigniMatic and pl_BrisiMatic procedures, keyed by code and table name. Setters trim
''' input and call ObrabCepnat(True) only on a real change, and VoRed rejects an undefined state or
''' an empty name.
''' </summary>
Public Class BazaOrgEd
    Inherits BazaOpstObj
    Public Event DodeliOdObj()
    ''' <summary>
    ''' bOstaviVrednosti is set only through the write-only OstaviVrednosti property;
    ''' bEdnasResetiran becomes True at the first DrugoReset and stays True.
    ''' </summary>
    Private bOstaviVrednosti As Boolean, bEdnasResetiran As Boolean

    Public Overrides Function InternoIme() As String
        Return "OrgEd"
    End Function

    Public WriteOnly Property OstaviVrednosti() As Boolean
        Set(ByVal Value As Boolean)
            bOstaviVrednosti = Value
        End Set
    End Property
    Protected Overrides Sub KlucReset()
        bSifra_OrgEd = 0
    End Sub
    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        ' Convert.ToInt32 throws FormatException on non-numeric text and OverflowException outside
        ' the Int32 range, and nothing here catches either.
        bSifra_OrgEd = Convert.ToInt32(Sifra)
    End Sub
    Protected Overrides Sub SmestiKluc(ByVal Sifra As Integer)
        bSifra_OrgEd = Sifra
    End Sub
    Public Overrides Sub DrugoReset()
        ' Name and unit number are cleared on every call, whatever OstaviVrednosti holds, and
        ' DodeliOdObj is raised afterwards so listeners see the blank values.
        bImeOrgEd = ""
        bBrDelEd = ""
        If bOstaviVrednosti = True AndAlso bEdnasResetiran = True Then
        Else
            bEdnasResetiran = True
        End If

        RaiseEvent DodeliOdObj()
    End Sub
    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub

    Protected Overrides Sub ParamNov(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajOE"   'Override!!
            ParamOpst(MojCmd)
            ' Only inserts send these two fixed values; ParamIzm sends just the three common
            ' parameters.
            .Parameters.Add(New SqlClient.SqlParameter("@GolMal", "G"))
            .Parameters.Add(New SqlClient.SqlParameter("@SMatFin", "M"))
        End With
    End Sub
    Protected Overrides Sub ParamIzm(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_IzmeniOE"   'Override!!
            ParamOpst(MojCmd)
        End With
    End Sub
    Protected Sub ParamOpst(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            ' Clearing first lets one command object be reused for insert and update without stale
            ' parameters.
            .Parameters.Clear()
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_OE", bSifra_OrgEd))
            .Parameters.Add(New SqlClient.SqlParameter("@ImeOrg", bImeOrgEd))
            .Parameters.Add(New SqlClient.SqlParameter("@BrDelEd", bBrDelEd))
        End With
    End Sub
    Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "Pl_BrisiMatic"
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra", bSifra_OrgEd))
            .Parameters.Add(New SqlClient.SqlParameter("@Tabela", "ORGED"))
        End With
    End Sub
    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlClient.SqlConnection) As Boolean
        Dim bGreska As Boolean = False
        Dim sVoRedGreska As String
        Dim sNevneseno As String, sPole As String

        sNevneseno = resTek.GetString("nevneseno")
        sPole = resTek.GetString("pole")
        sVoRedGreska = ""

        If eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = "Nedefiniran"
            Return False
        End If

        ' A name never assigned (Nothing) also fails here, since the VB = operator treats Nothing
        ' as equal to an empty string.
        If bImeOrgEd = "" Then sVoRedGreska = resTek.GetString("m-ImeOE") : bGreska = True

        ' The message is built as the nevneseno text, then the pole text, then the field label
        ' from m-ImeOE.
        If bGreska Then NasaGreska.Poraka = sNevneseno & sPole & sVoRedGreska : Return False
        Return True
    End Function
    Protected Overrides Sub Smesti(ByVal sqlRead As SqlClient.SqlDataReader, ByVal DaliSifra As Boolean)
        Try

            ' When DaliSifra is False the key already in bSifra_OrgEd is kept, and only the name
            ' and unit number are refreshed.
            If DaliSifra = True Then
                bSifra_OrgEd = Convert.ToInt32(sqlRead("Sifra_OE"))
            End If
            ' Convert.ToString turns a database NULL into an empty string, so Trim never sees
            ' Nothing here.
            bImeOrgEd = Convert.ToString(sqlRead("ImeOrg")).Trim
            bBrDelEd = Convert.ToString(sqlRead("BrDelEd")).Trim

        Catch exp As Exception
            ' A failing column is reported in a message box and swallowed: fields read before it
            ' keep their new values and later ones keep the old.
            MsgBox(exp.Message & exp.Source & exp.GetBaseException.ToString)
        End Try
    End Sub
    Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlClient.SqlCommand, ByRef pSifra_OE As Integer)
        With MojCmd
            .CommandText = "pl_PodigniMatic"
            .Parameters.Clear()
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra", pSifra_OE))
            .Parameters.Add(New SqlClient.SqlParameter("@Tabela", "Orged"))
        End With
    End Sub
    Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlClient.SqlCommand, ByRef pSifra_OE As String)
        With MojCmd
            .CommandText = "pl_PodigniMatic"
            .Parameters.Clear()
            ' Convert.ToInt16 accepts only -32768 to 32767, so larger or non-numeric codes throw
            ' before the command runs.
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra", Convert.ToInt16(pSifra_OE)))
            .Parameters.Add(New SqlClient.SqlParameter("@Tabela", "Orged"))
        End With
    End Sub

    Public ReadOnly Property Sifra_OE() As Integer
        Get
            Return bSifra_OrgEd
        End Get
    End Property

    Private bSifra_OrgEd As Integer         'Only ReadOnly
    Private bImeOrgEd As String
    Private bBrDelEd As String

    Public Property ImeOE() As String
        Get
            Return bImeOrgEd
        End Get
        Set(ByVal Value As String)
            Dim sVlez As String = Trim(Value)
            ' Input is trimmed before comparing, so assigning " Abc " when "Abc" is stored changes
            ' nothing and does not call ObrabCepnat.
            If Not sVlez = bImeOrgEd Then
                bImeOrgEd = sVlez
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property BrDelEd() As String
        Get
            Return bBrDelEd
        End Get
        Set(ByVal Value As String)
            Dim sVlez As String = Trim(Value)
            If Not sVlez = bBrDelEd Then
                bBrDelEd = sVlez
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Shared Function ImeDaj(ByVal wSifOe As String) As String
        Dim tmpBO As New BazaOrgEd
        Dim greska As Greski

        ' The record is loaded into a throwaway instance, and any failure of Podigni yields an
        ' empty string instead of an error.
        If tmpBO.Podigni(wSifOe, PodigniOpcii.Postoecki, greska) Then
            Return tmpBO.ImeOE
        Else
            Return ""
        End If
    End Function


End Class
