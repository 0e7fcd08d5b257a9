Public Class BazaKonfKolKartVrab
    Inherits BazaOpstObj
    ''' <summary>
    ''' Takes no arguments, so handlers must read the properties to see the values. It is raised
    ''' both from DrugoReset and from DodatnoRaise.
    ''' </summary>
    Public Event DodeliOdObj()
 

    Public Overrides Function InternoIme() As String
        Return "KonfKolKartVrab"
    End Function
  
    'SifrataObj e tekstualna

    Private bRbrKolonaKV As String
    ''' <summary>
    ''' Holds the name column, always kept trimmed by the setter and by Smesti.
    ''' </summary>
    Private bImeKolonaKV As String

    ''' <summary>
    ''' Only the key is cleared here; the other columns are cleared in DrugoReset, so a full reset
    ''' needs both.
    ''' </summary>
    Protected Overrides Sub KlucReset()
        bRbrKolonaKV = ""
    End Sub

    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        bRbrKolonaKV = Sifra 'ova ve e trimuvana
    End Sub

    ''' <summary>
    ''' The event is raised after the name is emptied, so listeners see the cleared value rather
    ''' than the old one.
    ''' </summary>
    Public Overrides Sub DrugoReset()

        bImeKolonaKV = ""

        RaiseEvent DodeliOdObj()
    End Sub
    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub
    ''' <summary>
    ''' The command text is set before ParamOpst, which clears and refills the parameter list, so
    ''' insert and update send the same two parameters.
    ''' </summary>
    Protected Overrides Sub ParamNov(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajKonfKolKartVrab"
            Me.ParamOpst(MojCmd)
        End With
    End Sub

    Protected Overrides Sub ParamIzm(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_IzmeniKonfKolKartVrab"
            Me.ParamOpst(MojCmd)
        End With
    End Sub


    ''' <summary>
    ''' Shared by insert and update; clearing first keeps parameters from an earlier use of the same
    ''' command from piling up.
    ''' </summary>
    Protected Sub ParamOpst(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Clear()
            ' The key is held as text but sent as a number, so @RbrKolonaKV gets whatever
            ' Konv.ObjVoInt makes of the stored string.
            .Parameters.Add(New SqlClient.SqlParameter("@RbrKolonaKV", Konv.ObjVoInt(bRbrKolonaKV)))
            .Parameters.Add(New SqlClient.SqlParameter("@ImeKolonaKV", bImeKolonaKV))
        End With
    End Sub

    ''' <summary>
    ''' Delete goes through one generic procedure that is told the key and the table name, not a
    ''' table-specific one.
    ''' </summary>
    Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_BrisiMatic"
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra", bRbrKolonaKV))
            .Parameters.Add(New SqlClient.SqlParameter("@Tabela", "konfKolKartVrab"))
        End With
    End Sub

    ''' <summary>
    ''' Returns True only when the object is defined and has a key; on failure the reason is written
    ''' into NasaGreska.Poraka.
    ''' </summary>
    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlClient.SqlConnection) As Boolean
        Dim SPorakaI, SPorakaSitePolinja, SPorakaNePostoiSifra As String
        Dim DaliNesoodvetnaSifra As Boolean = False

        SPorakaI = resTek.GetString("nevneseno")
        SPorakaSitePolinja = resTek.GetString("pole")
        SPorakaNePostoiSifra = ""


        ' The undefined state is checked first and returns at once with a fixed text, so no
        ' resource strings are joined in that case.
        If eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = "Nedefiniran"
            Return False
        End If


        ' Example: with an empty key, Poraka becomes the "nevneseno" text, then the "pole" text,
        ' then the "m-imezadr" text, joined with no separators.
        If bRbrKolonaKV = "" Then
            SPorakaNePostoiSifra = resTek.GetString("m-imezadr")
            DaliNesoodvetnaSifra = True
        End If

        ' The message and the flag are set together above, so either condition alone is enough to
        ' fail the check.
        If SPorakaNePostoiSifra <> "" OrElse DaliNesoodvetnaSifra Then
            NasaGreska.Poraka = SPorakaI & SPorakaSitePolinja & SPorakaNePostoiSifra
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' DaliSifra decides whether the key column is read too; when False, the key already in the
    ''' object is kept.
    ''' </summary>
    Protected Overrides Sub Smesti(ByVal sqlRead As System.Data.SqlClient.SqlDataReader, ByVal DaliSifra As Boolean)
        Try
            If DaliSifra Then
                ' Here the key is taken without Trim, while the name below is trimmed.
                bRbrKolonaKV = Convert.ToString(sqlRead("RbrKolonaKV"))
            End If

            bImeKolonaKV = Convert.ToString(sqlRead("ImeKolonaKV")).Trim

        Catch ex As Exception
            ' Errors are shown in a message box and not rethrown, so fields read before the
            ' failing column keep their new values and later ones keep their old values.
            MsgBox(ex.Message & ex.Source & ex.GetBaseException.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Loads by the code passed in, not by the stored key, and this class uses that code unchanged,
    ''' with no normalizing step.
    ''' </summary>
    Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlClient.SqlCommand, ByRef pRBrKolonaKV As String)
        With MojCmd

            .CommandText = "pl_PodigniMatic"
            .Parameters.Clear()

            .Parameters.Add(New SqlClient.SqlParameter("@Sifra", pRBrKolonaKV))
            .Parameters.Add(New SqlClient.SqlParameter("@Tabela", "KonfKolKartVrab"))

        End With
    End Sub

    ''' <summary>
    ''' Has no setter; the key changes only through SmestiKluc, KlucReset or Smesti.
    ''' </summary>
    Public ReadOnly Property RbrKolonaKV() As String
        Get
            Return bRbrKolonaKV
        End Get
    End Property

    Public Property ImeKolonaKV() As String
        Get
            Return bImeKolonaKV
        End Get
        Set(ByVal Value As String)
            ' Example: if the stored name is "abc" and "  abc " is assigned, PomS becomes "abc",
            ' the two are equal, and ObrabCepnat is not called.
            Dim PomS As String = Trim(Value)
            If PomS <> bImeKolonaKV Then
                bImeKolonaKV = PomS
                ObrabCepnat(True)
            End If
        End Set
    End Property


End Class

''' <summary>
''' The same pattern with a text key bRbr and three text columns, all of which pass straight through
''' to the stored procedures.
''' </summary>
Public Class BazaKonfPlFile
    Inherits BazaOpstObj
    Public Event DodeliOdObj()

    Public Overrides Function InternoIme() As String
        Return "KonfPlFile"
    End Function

    'SifrataObj e tekstualna

    Private bRbr As String
    ''' <summary>
    ''' Like PodSmetka and Konto, this holds trimmed text, and DrugoReset sets it to an empty
    ''' string.
    ''' </summary>
    Private bSmetka As String
    Private bPodSmetka As String
    Private bKonto As String


    Protected Overrides Sub KlucReset()
        bRbr = ""
    End Sub

    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        bRbr = Sifra
    End Sub

    ''' <summary>
    ''' Unlike the first class, this reset raises no event; DodeliOdObj is raised only through
    ''' DodatnoRaise.
    ''' </summary>
    Public Overrides Sub DrugoReset()
        bSmetka = ""
        bPodSmetka = ""
        bKonto = ""
    End Sub

    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub


    Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlClient.SqlCommand, ByRef pSifra_Ban As String)

        With MojCmd

            ' The parameter is ByRef, so the caller also receives the code returned by
            ' LorriBex.SrediSifra with length argument 6, not the value it passed in.
            pSifra_Ban = LorriBex.SrediSifra(pSifra_Ban, 6)

            .CommandText = "pl_PodigniMatic"

            .Parameters.Clear()

            .Parameters.Add(New SqlClient.SqlParameter("@Sifra", pSifra_Ban))
            .Parameters.Add(New SqlClient.SqlParameter("@Tabela", "KonfPlFile"))

        End With
    End Sub

    Protected Overrides Sub ParamNov(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajKonfPlFile"
            Me.ParamOpst(MojCmd)
        End With
    End Sub

    Protected Overrides Sub ParamIzm(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_IzmeniKonfPlFile"
            Me.ParamOpst(MojCmd)
        End With
    End Sub

    ''' <summary>
    ''' Here the key is sent as text, with no numeric conversion, in the same order as the four
    ''' fields.
    ''' </summary>
    Protected Sub ParamOpst(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Clear()
            .Parameters.Add(New SqlClient.SqlParameter("@Rbr", bRbr))
            .Parameters.Add(New SqlClient.SqlParameter("@Smetka", bSmetka))
            .Parameters.Add(New SqlClient.SqlParameter("@PodSmetka", bPodSmetka))
            .Parameters.Add(New SqlClient.SqlParameter("@Konto", bKonto))
        End With
    End Sub

    Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_BrisiMatic"
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra", bRbr))
            .Parameters.Add(New SqlClient.SqlParameter("@Tabela", "KonfPlFile"))
        End With
    End Sub

    ''' <summary>
    ''' SPorakaNePostoiSifra is never filled here, so the only way this returns False is through the
    ''' Nedefiniran state.
    ''' </summary>
    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlClient.SqlConnection) As Boolean
        Dim SPorakaI, SPorakaSitePolinja, SPorakaNePostoiSifra As String

        SPorakaI = resTek.GetString("nevneseno")
        SPorakaSitePolinja = resTek.GetString("pole")
        SPorakaNePostoiSifra = ""

        If eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = "Nedefiniran"
            Return False
        End If


        If SPorakaNePostoiSifra <> "" Then
            NasaGreska.Poraka = SPorakaI & SPorakaSitePolinja & SPorakaNePostoiSifra
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Each column goes through Konv.ObjVoStr before Trim is applied, including the key when
    ''' DaliSifra is True.
    ''' </summary>
    Protected Overrides Sub Smesti(ByVal sqlRead As System.Data.SqlClient.SqlDataReader, ByVal DaliSifra As Boolean)
        Try
            If DaliSifra Then
                bRbr = Konv.ObjVoStr(sqlRead("Rbr")).Trim
            End If

            bSmetka = Konv.ObjVoStr(sqlRead("Smetka")).Trim
            bPodSmetka = Konv.ObjVoStr(sqlRead("PodSmetka")).Trim
            bKonto = Konv.ObjVoStr(sqlRead("Konto")).Trim

        Catch ex As Exception
            MsgBox(ex.Message & ex.Source & ex.GetBaseException.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Read-only; the key is set only by SmestiKluc, KlucReset or Smesti.
    ''' </summary>
    Public ReadOnly Property Rbr() As String
        Get
            Return bRbr
        End Get
    End Property

    ''' <summary>
    ''' As with the other text setters, the value is trimmed first, and ObrabCepnat runs only when
    ''' the trimmed value differs.
    ''' </summary>
    Public Property Smetka() As String
        Get
            Return bSmetka
        End Get
        Set(ByVal Value As String)
            Dim PomS As String = Trim(Value)
            If PomS <> bSmetka Then
                bSmetka = PomS
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property PodSmetka() As String
        Get
            Return bPodSmetka
        End Get
        Set(ByVal Value As String)
            Dim PomS As String = Trim(Value)
            If PomS <> bPodSmetka Then
                bPodSmetka = PomS
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Konto() As String
        Get
            Return bKonto
        End Get
        Set(ByVal Value As String)
            Dim PomS As String = Trim(Value)
            If PomS <> bKonto Then
                bKonto = PomS
                ObrabCepnat(True)
            End If
        End Set
    End Property

End Class


''' <summary>
''' Keeps text columns and two decimal bounds, DozvVredNOd and DozvVredNDo, all of which are sent on
''' insert and update.
''' </summary>
Public Class BazaKritEvalRab
    Inherits BazaOpstObj
    Public Event DodeliOdObj()
    
    Public Overrides Function InternoIme() As String
        Return "Kriteriumi za evaluacija"
    End Function

    'SifrataObj e tekstualna

    Private bSif_KritEval As String
    Private bImeKritEval As String
    Private bSkrImeKritEval As String
    Private bTip As String
    Private bDozvVredC As String
    ''' <summary>
    ''' Both decimals reset to 0 in DrugoReset; no code here checks that DozvVredNOd is not above
    ''' DozvVredNDo.
    ''' </summary>
    Private bDozvVredNOd As Decimal
    Private bDozvVredNDo As Decimal

    Protected Overrides Sub KlucReset()
        bSif_KritEval = ""
    End Sub

    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        bSif_KritEval = Sifra 'ova ve e trimuvana
    End Sub

    ''' <summary>
    ''' This resets the text columns to empty strings and both bounds to 0, and it raises no event.
    ''' </summary>
    Public Overrides Sub DrugoReset()

        bImeKritEval = ""
        bSkrImeKritEval = ""
        bTip = ""
        bDozvVredC = ""
        bDozvVredNOd = 0
        bDozvVredNDo = 0

    End Sub
    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub
    ''' <summary>
    ''' Loads by the code passed in, unchanged, against the KritEvalRab table.
    ''' </summary>
    Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlClient.SqlCommand, ByRef pSif_KritEval As String)

        With MojCmd

            .CommandText = "pl_PodigniMatic"
            .Parameters.Clear()

            .Parameters.Add(New SqlClient.SqlParameter("@Sifra", pSif_KritEval))
            .Parameters.Add(New SqlClient.SqlParameter("@Tabela", "KritEvalRab"))
        End With
    End Sub

    Protected Overrides Sub ParamNov(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajKritEvalRab"
            Me.ParamOpst(MojCmd)
        End With
    End Sub

    Protected Overrides Sub ParamIzm(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_IzmeniKritEvalRab"
            Me.ParamOpst(MojCmd)
        End With
    End Sub

    ''' <summary>
    ''' Seven parameters in a fixed order; the two decimal bounds are passed through Konv.ObjVoDec
    ''' before they are added.
    ''' </summary>
    Protected Sub ParamOpst(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Clear()
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_KritEval", bSif_KritEval))
            .Parameters.Add(New SqlClient.SqlParameter("@ImeKritEval", bImeKritEval))
            .Parameters.Add(New SqlClient.SqlParameter("@SkrImeKritEval", bSkrImeKritEval))
            .Parameters.Add(New SqlClient.SqlParameter("@Tip", bTip))
            .Parameters.Add(New SqlClient.SqlParameter("@DozvVredC", bDozvVredC))
            .Parameters.Add(New SqlClient.SqlParameter("@DozvVredNOd", Konv.ObjVoDec(bDozvVredNOd)))
            .Parameters.Add(New SqlClient.SqlParameter("@DozvVredNDo", Konv.ObjVoDec(bDozvVredNDo)))
        End With
    End Sub

    Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_BrisiMatic"
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra", bSif_KritEval))
            .Parameters.Add(New SqlClient.SqlParameter("@Tabela", "KritEvalRab"))
        End With
    End Sub

    ''' <summary>
    ''' Checks only that the name is filled; the key and the bounds are not checked.
    ''' </summary>
    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlClient.SqlConnection) As Boolean
        Dim SPorakaI, SPorakaSitePolinja, SPorakaNePostoiSifra As String

        SPorakaI = resTek.GetString("nevneseno")
        SPorakaSitePolinja = resTek.GetString("pole")
        SPorakaNePostoiSifra = ""


        If eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = "Nedefiniran"
            Return False
        End If


        ' Example: an empty name joins the "nevneseno" text, the "pole" text and the "m-ImePodGr"
        ' text into Poraka.
        If bImeKritEval = "" Then
            SPorakaNePostoiSifra = resTek.GetString("m-ImePodGr")
        End If

        If SPorakaNePostoiSifra <> "" Then
            NasaGreska.Poraka = SPorakaI & SPorakaSitePolinja & SPorakaNePostoiSifra
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' The decimal columns go through Konv.ObjVoDec without Trim; the text columns are trimmed.
    ''' </summary>
    Protected Overrides Sub Smesti(ByVal sqlRead As System.Data.SqlClient.SqlDataReader, ByVal DaliSifra As Boolean)
        Try
            If DaliSifra Then
                bSif_KritEval = Konv.ObjVoStr(sqlRead("Sif_KritEval")).Trim
            End If

            bImeKritEval = Konv.ObjVoStr(sqlRead("ImeKritEval")).Trim
            bSkrImeKritEval = Konv.ObjVoStr(sqlRead("SkrImeKritEval")).Trim
            bTip = Konv.ObjVoStr(sqlRead("Tip")).Trim
            bDozvVredC = Konv.ObjVoStr(sqlRead("DozvVredC")).Trim
            bDozvVredNOd = Konv.ObjVoDec(sqlRead("DozvVredNOd"))
            bDozvVredNDo = Konv.ObjVoDec(sqlRead("DozvVredNDo"))
        Catch ex As Exception
            MsgBox(ex.Message & ex.Source & ex.GetBaseException.ToString)
        End Try
    End Sub

    Public ReadOnly Property Sif_KritEval() As String
        Get
            Return bSif_KritEval
        End Get
    End Property

    Public Property ImeKritEval() As String
        Get
            Return bImeKritEval
        End Get
        Set(ByVal Value As String)
            Dim PomS As String = Trim(Value)
            If PomS <> bImeKritEval Then
                bImeKritEval = PomS
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property SkrImeKritEval() As String
        Get
            Return bSkrImeKritEval
        End Get
        Set(ByVal Value As String)
            Dim PomS As String = Trim(Value)
            If PomS <> bSkrImeKritEval Then
                bSkrImeKritEval = PomS
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Tip() As String
        Get
            Return bTip
        End Get
        Set(ByVal Value As String)
            Dim PomS As String = Trim(Value)
            If PomS <> bTip Then
                bTip = PomS
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property DozvVredC() As String
        Get
            Return bDozvVredC
        End Get
        Set(ByVal Value As String)
            Dim PomS As String = Trim(Value)
            If PomS <> bDozvVredC Then
                bDozvVredC = PomS
                ObrabCepnat(True)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Unlike the text setters, both decimal setters call ObrabCepnat even when the value assigned
    ''' equals the current one.
    ''' </summary>
    Public Property DozvVredNOd() As Decimal
        Get
            Return bDozvVredNOd
        End Get
        Set(ByVal Value As Decimal)
            bDozvVredNOd = Value
            ObrabCepnat(True)
        End Set
    End Property
    Public Property DozvVredNDo() As Decimal
        Get
            Return bDozvVredNDo
        End Get
        Set(ByVal Value As Decimal)
            bDozvVredNDo = Value
            ObrabCepnat(True)
        End Set
    End Property
End Class


''' <summary>
''' A record with a text key, a name and an integer Kolku_Pros. On load, its code is first adjusted
''' by Sifrovnici.SifraAdj.
''' </summary>
Public Class BazaNacinPresmZ
    Inherits BazaOpstObj
    Public Event DodeliOdObj()
    'SifrataObj e ziceva
    Private bSif_NacPresZ As String 'char  5
    Private bIme_NacPresZ As String 'char  30
    Private bKolku_Pros As Integer 'int 


    Public Overrides Function InternoIme() As String
        Return "NacinPresmZ"
    End Function

    Protected Overrides Sub KlucReset()
        bSif_NacPresZ = ""
    End Sub

    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        bSif_NacPresZ = Sifra
    End Sub

    ''' <summary>
    ''' Clears the fields, then calls PrazniTugiSifri, then raises DodeliOdObj, so handlers run
    ''' after both steps.
    ''' </summary>
    Public Overrides Sub DrugoReset()
        bIme_NacPresZ = ""
        bKolku_Pros = 0
     

        PrazniTugiSifri()

        RaiseEvent DodeliOdObj()
    End Sub


    Private Sub PrazniTugiSifri()

    End Sub

    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub

    Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlClient.SqlCommand, ByRef pSif_NacPresZ As String)
        With MojCmd

            Sifrovnici.SifraAdj("NacinPresmZ", pSif_NacPresZ)

            .CommandText = "pl_PodigniMatic"
            .Parameters.Clear()

            .Parameters.Add(New SqlClient.SqlParameter("@Sifra", pSif_NacPresZ))
            .Parameters.Add(New SqlClient.SqlParameter("@Tabela", "NacinPresmZ"))
        End With
    End Sub

    Protected Overrides Sub ParamNov(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajNacinPresmZ"
            Me.ParamOpst(MojCmd)
        End With
    End Sub

    Protected Overrides Sub ParamIzm(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_IzmeniNacinPresmZ"
            Me.ParamOpst(MojCmd)
        End With
    End Sub

    Protected Sub ParamOpst(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Clear()
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_NacPresZ", bSif_NacPresZ))
            .Parameters.Add(New SqlClient.SqlParameter("@Ime_NacPresZ", bIme_NacPresZ))
            ' The integer is added as is, with no Konv conversion, unlike the decimals in the
            ' class above.
            .Parameters.Add(New SqlClient.SqlParameter("@Kolku_Pros", bKolku_Pros))

        End With
    End Sub

    Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_BrisiMatic"
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra", bSif_NacPresZ))
            .Parameters.Add(New SqlClient.SqlParameter("@Tabela", "NacinPresmZ"))
        End With
    End Sub

    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlClient.SqlConnection) As Boolean
        Dim SPorakaI, SPorakaSitePolinja, SPorakaNePostoiSifra As String

        SPorakaI = resTek.GetString("nevneseno")
        SPorakaSitePolinja = resTek.GetString("pole")
        SPorakaNePostoiSifra = ""


        If eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = "Nedefiniran"
            Return False
        End If


        ' Only the name is required; a Kolku_Pros of 0 passes.
        If bIme_NacPresZ = "" Then
            SPorakaNePostoiSifra = resTek.GetString("m-imenacpres")
        End If

        If SPorakaNePostoiSifra <> "" Then
            NasaGreska.Poraka = SPorakaI & SPorakaSitePolinja & SPorakaNePostoiSifra
            Return False
        End If

        Return True

    End Function

    Protected Overrides Sub Smesti(ByVal sqlRead As System.Data.SqlClient.SqlDataReader, ByVal DaliSifra As Boolean)
        Try
            If DaliSifra Then
                bSif_NacPresZ = Convert.ToString(sqlRead("Sif_NacPresZ")).Trim
            End If

            bIme_NacPresZ = Convert.ToString(sqlRead("Ime_NacPresZ")).Trim
            ' The integer column is read through Konv.ObjVoInt, while the text columns use
            ' Convert.ToString and Trim.
            bKolku_Pros = Konv.ObjVoInt(sqlRead("Kolku_Pros"))


        Catch ex As Exception
            MsgBox(ex.Message & ex.Source & ex.GetBaseException.ToString)
        End Try
    End Sub

    Private Sub SmestiBarKodovi(ByVal sqlReadbark As SqlClient.SqlDataReader)

    End Sub

    Public ReadOnly Property Sif_NacPresZ() As String
        Get
            Return bSif_NacPresZ
        End Get
    End Property
    Public Property Ime_NacPresZ() As String
        Get
            Return bIme_NacPresZ
        End Get
        Set(ByVal Value As String)
            Dim PomS As String = Trim(Value)
            If PomS <> bIme_NacPresZ Then
                bIme_NacPresZ = PomS
                ObrabCepnat(True)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Like the text setters, ObrabCepnat is called only when the new integer differs from the
    ''' stored one.
    ''' </summary>
    Public Property Kolku_Pros() As Integer
        Get
            Return bKolku_Pros
        End Get
        Set(ByVal Value As Integer)
            If Value <> bKolku_Pros Then
                bKolku_Pros = Value
            
                ObrabCepnat(True)
            End If
        End Set
    End Property


End Class
