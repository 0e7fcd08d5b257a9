''' <summary>
''' Holds the yearly values for one year key kept as text in bGodina, as overrides of BazaOpstObj:
''' four decimal amounts named Dan_Osl, Mes_Bruto_Limit1, Mes_Bruto_Limit2 and Dan_Osl_Volonteri.
''' Insert and update call pl_ZacuvajPodGod and pl_IzmeniPodGod, and both get the same five
''' parameters from ParamOpst. Load and delete go through the generic pl_PodigniMatic and
''' pl_BrisiMatic, keyed by year and table name. A reset sets the key to the current year and zeroes
''' the four amounts. Each setter calls ObrabCepnat(True) only when the value differs, and VoRed
''' accepts only years from 1990 to 2050.
''' </summary>
Public Class BazaPodGod
    Inherits BazaOpstObj
#Region "Privatno"
    ''' <summary>
    ''' The year key is held as text and is only changed by KlucReset, SmestiKluc or Smesti, since
    ''' the Godina property is read-only.
    ''' </summary>
    Private bGodina As String
    Private bDan_Osl As Decimal
    Private bMes_Bruto_Limit1 As Decimal
    Private bMes_Bruto_Limit2 As Decimal
    Private bDan_Osl_Volonteri As Decimal

#End Region
#Region "Publicno"
    Public Event DodeliOdObj()
    Public Overrides Function InternoIme() As String
        Return "PodGod"
    End Function
#Region "Pocetok Strukturno"
    Protected Overrides Sub KlucReset()
        ' The key defaults to the current calendar year converted to text, so a freshly reset
        ' record is keyed to this year.
        bGodina = Convert.ToString(Year(Date.Today))
    End Sub
    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        bGodina = Sifra
    End Sub

#End Region
#Region "Sredina Strukturno"
    Public Overrides Sub DrugoReset()
        ' Zeroes the four amounts before DodeliOdObj fires, so listeners see a blank record; the
        ' year key is left to KlucReset.
        bDan_Osl = 0
        bMes_Bruto_Limit1 = 0
        bMes_Bruto_Limit2 = 0
        bDan_Osl_Volonteri = 0
        PrazniTugiSifri()
        RaiseEvent DodeliOdObj()
    End Sub
    Private Sub PrazniTugiSifri()

    End Sub
    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub
#End Region
#Region "Kraj Strukturno"
    Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlClient.SqlCommand, ByRef pGodina As String)
        With MojCmd
            .CommandText = "pl_PodigniMatic"
            .Parameters.Clear()
            ' The year text goes to @Sifra unconverted, so no numeric range limit applies when
            ' loading.
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra", pGodina))
            .Parameters.Add(New SqlClient.SqlParameter("@Tabela", "PodGod"))
        End With
    End Sub
    Protected Overrides Sub ParamNov(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajPodGod"
            ParamOpst(MojCmd)
        End With
    End Sub
    Protected Overrides Sub ParamIzm(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_IzmeniPodGod"  'Override!!
            ParamOpst(MojCmd)
        End With
    End Sub
    Protected Sub ParamOpst(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Clear()
            ' The key is sent as the text held in bGodina, followed by the four decimals, on both
            ' insert and update.
            .Parameters.Add(New SqlClient.SqlParameter("@Godina", bGodina))
            .Parameters.Add(New SqlClient.SqlParameter("@Dan_Osl", bDan_Osl))
            .Parameters.Add(New SqlClient.SqlParameter("@Mes_Bruto_Limit1", bMes_Bruto_Limit1))
            .Parameters.Add(New SqlClient.SqlParameter("@Mes_Bruto_Limit2", bMes_Bruto_Limit2))
            .Parameters.Add(New SqlClient.SqlParameter("@Dan_Osl_Volonteri", bDan_Osl_Volonteri))
        End With
    End Sub
    Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_BrisiMatic"
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra", bGodina))
            .Parameters.Add(New SqlClient.SqlParameter("@Tabela", "PODGOD"))
        End With
    End Sub
    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlClient.SqlConnection) As Boolean
        Dim sVoRedGreska As String
        Dim sNevneseno As String, sPole As String

        sNevneseno = resTek.GetString("nevneseno")
        sPole = resTek.GetString("pole")
        sVoRedGreska = ""

        ' An undefined record fails at once with a fixed message and skips the year check below.
        If eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = "Nedefiniran"
            Return False
        End If

        If sVoRedGreska <> "" Then NasaGreska.Poraka = sNevneseno & sPole & sVoRedGreska : Return False
        ' Both bounds are inclusive: "1990" and "2050" pass, while "1989" and "2051" fail with the
        ' m-nepr_god message.
        If Konv.ObjVoInt(bGodina) < 1990 Or Konv.ObjVoInt(bGodina) > 2050 Then NasaGreska.Poraka = resTek.GetString("m-nepr_god") : Return False
        Return True
    End Function
    Protected Overrides Sub Smesti(ByVal sqlRead As SqlClient.SqlDataReader, ByVal DaliSifra As Boolean)
        Try
            ' The key is replaced only when DaliSifra is True, but the four amounts are always
            ' read.
            If DaliSifra Then bGodina = Convert.ToString(sqlRead("Godina")).Trim
            bDan_Osl = Konv.ObjVoDec(sqlRead("Dan_Osl"))
            bMes_Bruto_Limit1 = Konv.ObjVoDec(sqlRead("Mes_Bruto_Limit1"))
            bMes_Bruto_Limit2 = Konv.ObjVoDec(sqlRead("Mes_Bruto_Limit2"))
            bDan_Osl_Volonteri = Konv.ObjVoDec(sqlRead("Dan_Osl_Volonteri"))
        Catch exp As Exception
            ' Errors are shown and swallowed, leaving amounts read before the failing column
            ' updated and the rest unchanged.
            MsgBox(exp.Message & exp.Source & exp.GetBaseException.ToString)
        End Try

    End Sub
    Private Sub SmestiBarKodovi(ByVal sqlReadbark As SqlClient.SqlDataReader)

    End Sub
#End Region


    Public ReadOnly Property Godina() As String
        Get
            Return Me.bGodina
        End Get
    End Property
    Public Property Dan_Osl() As Decimal
        Get
            Return Me.bDan_Osl
        End Get
        Set(ByVal Value As Decimal)
            ' Setting the same value does nothing; only a real change reaches ObrabCepnat(True),
            ' and the three setters below follow the same rule.
            If Not Value = bDan_Osl Then
                bDan_Osl = Value
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Mes_Bruto_Limit1() As Decimal
        Get
            Return Me.bMes_Bruto_Limit1
        End Get
        Set(ByVal Value As Decimal)
            If Not Value = bMes_Bruto_Limit1 Then
                bMes_Bruto_Limit1 = Value
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Mes_Bruto_Limit2() As Decimal
        Get
            Return Me.bMes_Bruto_Limit2
        End Get
        Set(ByVal Value As Decimal)
            If Not Value = bMes_Bruto_Limit2 Then
                bMes_Bruto_Limit2 = Value
                ObrabCepnat(True)
            End If
        End Set
    End Property


    Public Property Dan_Osl_Volonteri() As Decimal
        Get
            Return Me.bDan_Osl_Volonteri
        End Get
        Set(ByVal Value As Decimal)
            If Not Value = bDan_Osl_Volonteri Then
                bDan_Osl_Volonteri = Value
                ObrabCepnat(True)
            End If
        End Set
    End Property

#End Region

End Class
