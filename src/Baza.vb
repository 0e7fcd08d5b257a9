' Two lookup objects, BazaStrSprema and BazaStsRabMesto, each pair a trimmed code with a required
' name, and BazaStrSprema adds a Decimal coefficient. Both load and delete through the shared
' procedures pl_PodigniMatic and pl_BrisiMatic, telling them which table to use through @Tabela.
' Insert and edit use each table's own Zacuvaj and Izmeni procedures with the same parameters from
' ParamOpst. Property setters trim and compare before calling ObrabCepnat(True), so only real
' changes mark the object. Resets clear the fields and raise DodeliOdObj.
Option Strict Off
Option Explicit On 
Public Class BazaStrSprema
    Inherits BazaOpstObj

    Private bSif_StrSprema As String
    Private bIme_StrSprema As String
    Private bKoef_Sloz As Decimal

    Public Event DodeliOdObj()

    Public Overrides Function InternoIme() As String
        Return ("StrSprema")
    End Function
    Protected Overrides Sub KlucReset()
        bSif_StrSprema = ""
    End Sub
    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        bSif_StrSprema = Sifra
    End Sub
    ''' <summary>
    ''' Clears the name and sets the coefficient to zero. The code is cleared separately by
    ''' KlucReset.
    ''' </summary>
    Public Overrides Sub DrugoReset()
        bIme_StrSprema = ""
        bKoef_Sloz = 0
        PrazniTugiSifri()
        RaiseEvent DodeliOdObj()
    End Sub
    Private Sub PrazniTugiSifri()
    End Sub
    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub

    Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlClient.SqlCommand, ByRef pSif_StrSprema As String)
        With MojCmd
            Sifrovnici.SifraAdj("StrSprema", pSif_StrSprema)

            .CommandText = "pl_PodigniMatic"
            .Parameters.Clear()
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra", pSif_StrSprema))
            .Parameters.Add(New SqlClient.SqlParameter("@Tabela", "StrSprema"))
        End With
    End Sub
    Protected Overrides Sub ParamNov(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajStrSprema"
            ParamOpst(MojCmd)
        End With
    End Sub
    Protected Overrides Sub ParamIzm(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_IzmeniStrSprema"
            ParamOpst(MojCmd)
        End With
    End Sub
    ''' <summary>
    ''' The same three parameters serve both insert and edit, so their names must match both
    ''' pl_ZacuvajStrSprema and pl_IzmeniStrSprema.
    ''' </summary>
    Protected Sub ParamOpst(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Clear()
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_StrSprema", bSif_StrSprema))
            .Parameters.Add(New SqlClient.SqlParameter("@Ime_StrSprema", bIme_StrSprema))
            .Parameters.Add(New SqlClient.SqlParameter("@Koef_Sloz", bKoef_Sloz))
        End With
    End Sub
    Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_BrisiMatic"
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra", bSif_StrSprema))
            .Parameters.Add(New SqlClient.SqlParameter("@Tabela", "StrSprema"))
        End With
    End Sub
    '
    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlClient.SqlConnection) As Boolean
        Dim Poraka As String
        Dim Pole As String
        Dim NaslovGreska As String

        Poraka = modPrv.resTek.GetString("nevneseno")                    '"Ne e vneseno"
        Pole = modPrv.resTek.GetString("pole")                           '"podatok"

        If eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = "Nedefiniran"
            Return False
        End If

        NaslovGreska = ""

        If bIme_StrSprema = "" Then
            NaslovGreska = modPrv.resTek.GetString("m-imenacpres")   '"Name (description) 
        End If

        If NaslovGreska <> "" Then                    '2
            NasaGreska.Poraka = Poraka & Pole & NaslovGreska
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' DaliSifra False keeps the current code and refreshes only the other fields. A failed column
    ''' read shows a message box instead of throwing, and any fields already read stay set.
    ''' </summary>
    Protected Overrides Sub Smesti(ByVal sqlRead As SqlClient.SqlDataReader, ByVal DaliSifra As Boolean)
        Try
            If DaliSifra = True Then bSif_StrSprema = CStr(sqlRead("Sif_StrSprema")).Trim
            bIme_StrSprema = CStr(sqlRead("Ime_StrSprema")).Trim
            ' The coefficient is converted through Konv.ObjVoDec rather than CDec.
            bKoef_Sloz = Konv.ObjVoDec(sqlRead("Koef_Sloz"))

        Catch e As Exception
            MsgBox(e.Message & (e.Source & e.GetBaseException.ToString))
        End Try
    End Sub

    Private Sub SmestiBarKodovi(ByVal sqlReadbark As SqlClient.SqlDataReader)
    End Sub

    ''' <summary>
    ''' Read-only: the code changes only through SmestiKluc, KlucReset or Smesti.
    ''' </summary>
    Public ReadOnly Property Sif_StrSprema() As String
        Get
            Sif_StrSprema = bSif_StrSprema
        End Get
    End Property

    '*****************************LI   CNI   TE   SVOJSTVA*****************************
    Public Property Ime_StrSprema() As String
        Get
            Ime_StrSprema = bIme_StrSprema
        End Get
        Set(ByVal Value As String)
            Dim pVal As String
            ' The value is trimmed before comparing, so setting "  Abc " when "Abc" is held does
            ' not mark a change.
            pVal = Trim$(Value)
            If pVal <> bIme_StrSprema Then
                bIme_StrSprema = pVal
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property Koef_Sloz() As Decimal
        Get
            Koef_Sloz = bKoef_Sloz
        End Get
        Set(ByVal Value As Decimal)
            ' Exact Decimal comparison: 1.50 and 1.5 count as equal, so no change is marked.
            If Value <> bKoef_Sloz Then
                bKoef_Sloz = Value
                ObrabCepnat(True)
            End If
        End Set
    End Property
End Class 'StrSprema

Public Class BazaStsRabMesto
    Inherits BazaOpstObj

    Private bSif_StsRabMesto As String
    Private bIme_StsRabMesto As String

    Public Event DodeliOdObj()

    Public Overrides Function InternoIme() As String
        Return ("StsRabMesto")
    End Function
    Protected Overrides Sub KlucReset()
        bSif_StsRabMesto = ""
    End Sub
    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        bSif_StsRabMesto = Sifra
    End Sub
    Public Overrides Sub DrugoReset()
        bIme_StsRabMesto = ""
        PrazniTugiSifri()
        RaiseEvent DodeliOdObj()
    End Sub
    Private Sub PrazniTugiSifri()
    End Sub
    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub
    Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlClient.SqlCommand, ByRef pSif_StsRabMesto As String)
        With MojCmd
            Sifrovnici.SifraAdj("StsRabMesto", pSif_StsRabMesto)

            .CommandText = "pl_PodigniMatic"
            .Parameters.Clear()
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra", pSif_StsRabMesto))
            .Parameters.Add(New SqlClient.SqlParameter("@Tabela", "StsRabMesto"))
        End With
    End Sub
    Protected Overrides Sub ParamNov(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajStsRabMesto"
            ParamOpst(MojCmd)
        End With
    End Sub
    Protected Overrides Sub ParamIzm(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_IzmeniStsRabMesto"
            ParamOpst(MojCmd)
        End With
    End Sub
    ''' <summary>
    ''' Used by both insert and edit, so the two procedures receive identical parameter lists.
    ''' </summary>
    Protected Sub ParamOpst(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Clear()
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_StsRabMesto", bSif_StsRabMesto))
            .Parameters.Add(New SqlClient.SqlParameter("@Ime_StsRabMesto", bIme_StsRabMesto))
        End With
    End Sub
    Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_BrisiMatic"
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra", bSif_StsRabMesto))
            .Parameters.Add(New SqlClient.SqlParameter("@Tabela", "StsRabMesto"))
        End With
    End Sub
    '
    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlClient.SqlConnection) As Boolean
        Dim Poraka As String
        Dim Pole As String
        Dim NaslovGreska As String

        Poraka = modPrv.resTek.GetString("nevneseno")                    '"Ne e vneseno"
        Pole = modPrv.resTek.GetString("pole")                           '"podatok"

        If eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = "Nedefiniran"
            Return False
        End If

        NaslovGreska = ""

        If bIme_StsRabMesto = "" Then
            NaslovGreska = modPrv.resTek.GetString("m-imenacpres")
        End If
        If NaslovGreska <> "" Then           'dodadeno
            NasaGreska.Poraka = Poraka & Pole & NaslovGreska
            Return False
        End If


        Return True
    End Function
    ''' <summary>
    ''' With DaliSifra False only the name is refreshed. Errors are shown in a message box and not
    ''' raised.
    ''' </summary>
    Protected Overrides Sub Smesti(ByVal sqlRead As SqlClient.SqlDataReader, ByVal DaliSifra As Boolean)
        Try
            If DaliSifra Then bSif_StsRabMesto = CStr(sqlRead("Sif_StsRabMesto")).Trim
            bIme_StsRabMesto = CStr(sqlRead("Ime_StsRabMesto")).Trim
        Catch e As Exception
            MsgBox(e.Message & (e.Source & e.GetBaseException.ToString))
        End Try
    End Sub
    Private Sub SmestiBarKodovi(ByVal sqlReadbark As SqlClient.SqlDataReader)
    End Sub


    Public ReadOnly Property Sif_StsRabMesto() As String
        Get
            Sif_StsRabMesto = bSif_StsRabMesto
        End Get
    End Property

    '*****************************LI   CNI   TE   SVOJSTVA*****************************
    Public Property Ime_StsRabMesto() As String
        Get
            Ime_StsRabMesto = bIme_StsRabMesto
        End Get
        Set(ByVal Value As String)
            Dim pVal As String
            ' The value is trimmed before comparing, so text that differs only in outer spaces
            ' does not call ObrabCepnat.
            pVal = Trim$(Value)
            If pVal <> bIme_StsRabMesto Then
                bIme_StsRabMesto = pVal
                ObrabCepnat(True)
            End If
        End Set
    End Property

End Class 'StsRabMesto
