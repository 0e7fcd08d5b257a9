Imports System.Data.SqlClient

''' <summary>
''' One posting entry for a month, identified by Rbr. Unlike BazaPodMes, the firm code is kept here
''' as a string.
''' </summary>
Public Class BazaPodMesFile
    Inherits BazaOpstObj

    Public Event DodeliOdObj()

    ''' <summary>
    ''' The entry's key. SmestiKluc and Smesti with DaliSifra fill it, KlucReset empties it, and it
    ''' has no setter. ParamOpst sends whatever those left, which is "" after a reset.
    ''' </summary>
    Private bRbr As String
    Private bSmetka, bPodSmetka, bKonto, bGodMes As String
    ''' <summary>
    ''' The firm code and the year-month are plain text here and are cleared to "" by DrugoReset.
    ''' They are never used to select or delete the entry; only bRbr is.
    ''' </summary>
    Private bSifra_Firma, bRbr_Komb As String
    Private bOpis As String
    Private bIznos As Integer
    Private bKontoPrih As String

#Region " Preset "
    Public Overrides Function InternoIme() As String
        Return "PodMesFile"
    End Function

    ''' <summary>
    ''' A reset clears the key, so the next save starts without an Rbr.
    ''' </summary>
    Protected Overrides Sub KlucReset()
        bRbr = ""
    End Sub

    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        ' The key is stored as given, without the Trim that Smesti applies to the Rbr column.
        bRbr = Sifra
    End Sub

    Public Overrides Sub DrugoReset()
        ' The text fields reset to "" rather than Nothing, so the setters and ParamOpst start from
        ' an empty string after a reset.
        bSmetka = ""
        bPodSmetka = ""
        bKonto = ""
        bGodMes = ""
        bSifra_Firma = ""
        bRbr_Komb = ""
        bOpis = ""
        bIznos = 0
        bKontoPrih = ""
    End Sub

    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub
#End Region

#Region " SQL "
    Protected Overrides Sub ParamPodigni(ByVal MojCmd As System.Data.SqlClient.SqlCommand, ByRef pSifra_Ban As String)
        With MojCmd
            ' The ByRef argument is replaced with the result of LorriBex.SrediSifra with 6, so the
            ' caller's variable changes too. That result is the value sent as @Sifra.
            pSifra_Ban = LorriBex.SrediSifra(pSifra_Ban, 6)
            ' Loading goes through the shared pl_PodigniMatic procedure with the key and the table
            ' name, matching pl_BrisiMatic on the delete side.
            .CommandText = "pl_PodigniMatic"
            .Parameters.Clear()
            .Parameters.Add(New SqlParameter("@Sifra", pSifra_Ban))
            .Parameters.Add(New SqlParameter("@Tabela", "PodMesFile"))
        End With
    End Sub

    ''' <summary>
    ''' Unlike BazaPodMes, saving does not reset the fields afterwards. The entry keeps its values
    ''' after the save.
    ''' </summary>
    Protected Overrides Sub ParamNov(ByVal MojCmd As System.Data.SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajPodMesFile"
            ' ParamOpst clears the parameter list before adding, so only the save parameters are
            ' on the command. The @Rbr sent is the current bRbr, which is "" after a reset.
            ParamOpst(MojCmd)
        End With
    End Sub

    Protected Overrides Sub ParamIzm(ByVal MojCmd As System.Data.SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_IzmeniPodMesFile"
            ' The parameters are the same as for a new entry; only the procedure name differs.
            ParamOpst(MojCmd)
        End With
    End Sub

    Protected Sub ParamOpst(ByVal MojCmd As System.Data.SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Clear()
            .Parameters.Add(New SqlParameter("@Rbr", bRbr))
            .Parameters.Add(New SqlParameter("@Smetka", bSmetka))
            .Parameters.Add(New SqlParameter("@PodSmetka", bPodSmetka))
            .Parameters.Add(New SqlParameter("@Konto", bKonto))
            .Parameters.Add(New SqlParameter("@GodMes", bGodMes))
            .Parameters.Add(New SqlParameter("@Sifra_Firma", bSifra_Firma))
            .Parameters.Add(New SqlParameter("@Rbr_Komb", bRbr_Komb))
            .Parameters.Add(New SqlParameter("@Opis", bOpis))
            .Parameters.Add(New SqlParameter("@Iznos", bIznos))
            .Parameters.Add(New SqlParameter("@Konto_Prih", bKontoPrih))
        End With
    End Sub

    Protected Overrides Sub ParamBrisi(ByVal MojCmd As System.Data.SqlClient.SqlCommand)
        With MojCmd
            ' The generic delete receives the entry's Rbr as @Sifra and the table name. No firm
            ' code or year-month is sent.
            .CommandText = "pl_BrisiMatic"
            .Parameters.Add(New SqlParameter("@Sifra", bRbr))
            .Parameters.Add(New SqlParameter("@Tabela", "PodMesFile"))
        End With
    End Sub

    ''' <summary>
    ''' Only an undefined object is rejected. No field is required for this entry.
    ''' </summary>
    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlConnection) As Boolean
        Dim InterGreska As String
        Dim Poraka1 As String = resTek.GetString("nevneseno")
        Dim Poraka2 As String = resTek.GetString("pole")

        InterGreska = ""
        If eSostojba = SostDataObj.Nedefiniran Then
            ' The fixed text "Nedefiniran" is returned rather than a resource string.
            NasaGreska.Poraka = "Nedefiniran"
            Return False
        End If
        If InterGreska <> "" Then
            NasaGreska.Poraka = Poraka1 & Poraka2 & InterGreska
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The key is read only when DaliSifra is True. Text columns are trimmed, so values compare
    ''' equal to what the setters store.
    ''' </summary>
    Protected Overrides Sub Smesti(ByVal sqlRead As System.Data.SqlClient.SqlDataReader, ByVal DaliSifra As Boolean)
        Try
            If DaliSifra Then
                bRbr = Konv.ObjVoStr(sqlRead.Item("Rbr")).Trim
            End If
            bSmetka = Konv.ObjVoStr(sqlRead.Item("Smetka")).Trim
            bPodSmetka = Konv.ObjVoStr(sqlRead.Item("PodSmetka")).Trim
            bKonto = Konv.ObjVoStr(sqlRead.Item("Konto")).Trim
            bGodMes = Konv.ObjVoStr(sqlRead.Item("GodMes")).Trim
            bSifra_Firma = Konv.ObjVoStr(sqlRead.Item("Sifra_Firma")).Trim
            bRbr_Komb = Konv.ObjVoStr(sqlRead.Item("Rbr_Komb")).Trim
            bOpis = Konv.ObjVoStr(sqlRead.Item("Opis")).Trim
            ' The amount is held as a whole number.
            bIznos = Konv.ObjVoInt(sqlRead.Item("Iznos"))
            bKontoPrih = Konv.ObjVoStr(sqlRead.Item("Konto_Prih")).Trim
        Catch err As Exception
            ' The error is shown but not rethrown, so the method returns normally. Fields up to
            ' the failing column are already replaced, and the rest keep their earlier values.
            ' BazaPodMes rethrows at the same point.
            MsgBox(err.Message & err.Source & err.GetBaseException.ToString)
        End Try
    End Sub
#End Region

#Region " Svojstva "
    ''' <summary>
    ''' Read-only: Rbr is set only through SmestiKluc, a reset, or Smesti with DaliSifra.
    ''' </summary>
    Public ReadOnly Property Rbr() As String
        Get
            Return bRbr
        End Get
    End Property

    Public Property Smetka() As String
        Get
            Return bSmetka
        End Get
        Set(ByVal Value As String)
            ' The VB Trim function turns Nothing into an empty string, so clearing a field stores
            ' "". A change in surrounding spaces alone does not count as a change.
            Dim VremNar As String = Trim(Value)

            ' The value is trimmed before the comparison, and VB string comparison treats Nothing
            ' and "" as equal. For example, setting " 101 " when bSmetka is "101" leaves the field
            ' as it is and does not call ObrabCepnat.
            If VremNar <> bSmetka Then
                bSmetka = VremNar
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property PodSmetka() As String
        Get
            Return bPodSmetka
        End Get
        Set(ByVal Value As String)
            Dim VremNar As String = Trim(Value)

            If VremNar <> bPodSmetka Then
                bPodSmetka = VremNar
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property Konto() As String
        Get
            Return bKonto
        End Get
        Set(ByVal Value As String)
            Dim VremNar As String = Trim(Value)

            If VremNar <> bKonto Then
                bKonto = VremNar
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property GodMes() As String
        Get
            Return bGodMes
        End Get
        Set(ByVal Value As String)
            Dim VremNar As String = Trim(Value)

            ' Changing the year-month here only marks the change through ObrabCepnat. Unlike the
            ' GodMes setter in BazaPodMes, it starts no load, because the year-month is not this
            ' entry's key.
            If VremNar <> bGodMes Then
                bGodMes = VremNar
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property Sifra_Firma() As String
        Get
            Return bSifra_Firma
        End Get
        Set(ByVal Value As String)
            Dim VremNar As String = Trim(Value)

            ' Changing the firm code likewise only stores the trimmed text and calls ObrabCepnat;
            ' no load follows.
            If VremNar <> bSifra_Firma Then
                bSifra_Firma = VremNar
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property Rbr_Komb() As String
        Get
            Return bRbr_Komb
        End Get
        Set(ByVal Value As String)
            Dim VremNar As String = Trim(Value)

            If VremNar <> bRbr_Komb Then
                bRbr_Komb = VremNar
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property Opis() As String
        Get
            Return bOpis
        End Get
        Set(ByVal Value As String)
            Dim VremNar As String = Trim(Value)

            If VremNar <> bOpis Then
                bOpis = VremNar
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property Iznos() As Integer
        Get
            Return bIznos
        End Get
        Set(ByVal Value As Integer)
            Dim VremNar As Integer = Value

            ' ObrabCepnat runs only when the amount actually changes.
            If VremNar <> bIznos Then
                bIznos = VremNar
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property KontoPrih() As String
        Get
            Return bKontoPrih
        End Get
        Set(ByVal Value As String)
            Dim VremNar As String = Trim(Value)

            If VremNar <> bKontoPrih Then
                bKontoPrih = VremNar
                ObrabCepnat(True)
            End If
        End Set
    End Property
#End Region

End Class
