' Keeps one value, VnesPlata, for a user-group key in bSifra_GrKor, loading and saving it through
' the BazaOpstObj cycle with the pl_ procedures set up in the Param methods. The key is either set
' through the Sifra_GrKor property, which reloads at once, or passed to the Podigni overload,
' which keeps it in pSifra_GrKor so that ParamPodigni can choose between the two. DodeliOdObj is
' raised after every load. The shared PrivKonceptZaKor fills a caller's string array, indexed by
' Korisnik.PrivKoncept values, for one user.
Imports System.Data.SqlClient
Public Class BazaPrivKoncept

    Inherits BazaOpstObj

    Public Event DodeliOdObj()


#Region " Uverlivi za ova mesto "


    Public Overrides Function InternoIme() As String
        InternoIme = "PrivKoncept"
    End Function


    ''' <summary>
    ''' Clears only the key; VnesPlata is cleared separately in DrugoReset.
    ''' </summary>
    Protected Overrides Sub KlucReset()
        Me.bSifra_GrKor = ""
    End Sub


    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        bSifra_GrKor = Sifra
    End Sub


    Public Overrides Sub DrugoReset()
        'Celosno Reset
        bVnesPlata = ""
    End Sub


    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub


    Protected Overrides Sub ParamNov(ByVal MojCmd As SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajPrivKoncept"
            Call ParamOpst(MojCmd)
        End With
    End Sub


    Protected Overrides Sub ParamIzm(ByVal MojCmd As SqlCommand)
        With MojCmd
            .CommandText = "pl_IzmeniPrivKoncept"
            Call ParamOpst(MojCmd)
        End With
    End Sub


    Protected Sub ParamOpst(ByVal MojCmd As SqlCommand)
        With MojCmd
            .Parameters.Clear()

            Call ParamKluc(MojCmd)
            .Parameters.Add(New SqlParameter("@VnesPlata", bVnesPlata))
        End With
    End Sub


    Private Sub ParamKluc(ByVal MojCmd As SqlCommand)

        With MojCmd
            .Parameters.Add(New SqlParameter("@Sifra_GrKor", bSifra_GrKor))
        End With
    End Sub


    Private Sub ParamKluc_OdParam(ByVal MojCmd As SqlCommand)

        With MojCmd
            .Parameters.Add(New SqlParameter("@Sifra_GrKor", pSifra_GrKor))
        End With
    End Sub


    Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlCommand)
        With MojCmd
            .CommandText = "pl_BrisiPrivKoncept"
            .Parameters.Clear()

            Call ParamKluc(MojCmd)
        End With
    End Sub


    ''' <summary>
    ''' Refuses an object in the Nedefiniran state and puts a message in NasaGreska; in every other
    ''' case it returns True.
    ''' </summary>
    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlConnection) As Boolean
        Dim NePopolnet As String = modPrv.resTek.GetStrRob("nevneseno")
        Dim PoleDrzavjanstvo As String = modPrv.resTek.GetStrRob("pole")
        Dim Temp As String = ""

        If eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = "Nedefiniran"
            Return False
        End If


        If Temp <> "" Then
            NasaGreska.Poraka = NePopolnet & PoleDrzavjanstvo & Temp
            Return False
        End If

        Return True
    End Function


    Protected Overrides Sub Smesti(ByVal sqlRead As SqlDataReader, ByVal DaliSifra As Boolean)

        Try

            ' DaliSifra decides whether the key is also read from the row. An exception is shown
            ' in a message box and then passed on, so the load does not count as successful.
            If DaliSifra = True Then bSifra_GrKor = ObjVoStr(sqlRead("Sifra_GrKor"))
            bVnesPlata = ObjVoStr(sqlRead("VnesPlata"))


        Catch t As Exception
            MsgBox(t.Message & t.Source & t.GetBaseException.ToString)
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' When SebePodigni is True, the load uses the current key bSifra_GrKor; otherwise it uses
    ''' pSifra_GrKor, which is stored by the Podigni overload.
    ''' </summary>
    Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlCommand, ByVal SebePodigni As Boolean)
        With MojCmd
            .CommandText = "pl_PodigniPrivKoncept"
            .Parameters.Clear()
            If SebePodigni = True Then
                Call ParamKluc(MojCmd)
            Else
                Call ParamKluc_OdParam(MojCmd)
            End If
        End With
    End Sub


    ''' <summary>
    ''' The key is complete when bSifra_GrKor is not empty; the Sifra_GrKor setter trims the value
    ''' before storing it.
    ''' </summary>
    Public Overrides Function KompletenKluc(ByVal GledajBroj As Boolean) As Boolean
        If bSifra_GrKor = "" Then
            KompletenKluc = False
        Else
            KompletenKluc = True
        End If
    End Function


#End Region


#Region " Specifichen Podigni i Reset "


    ''' <summary>
    ''' The key goes into pSifra_GrKor and not bSifra_GrKor, because ParamPodigni reads pSifra_GrKor
    ''' when the self-load flag is False. DodeliOdObj is raised whether or not the load succeeded.
    ''' </summary>
    Public Overloads Function Podigni(ByVal Sifra_GrKor As String, ByVal KolkuDaFatiMesto As String, ByVal OpcPostoi As PodigniOpcii, ByRef NasaGreska As Greski) As Boolean
        'Otvori gi granitie so:
        'OpcPostoi = AkoIzgubi 

        pSifra_GrKor = Sifra_GrKor
        Podigni = Podigni(False, OpcPostoi, NasaGreska)

        RaiseEvent DodeliOdObj()
    End Function


    ''' <summary>
    ''' Reloads using the current key, discarding the error details in Temp, and then raises
    ''' DodeliOdObj.
    ''' </summary>
    Private Function SebePodigni() As Boolean
        Dim Temp As Greski

        SebePodigni = Podigni(True, PodigniOpcii.PostoiNepostoi, Temp)
        RaiseEvent DodeliOdObj()
    End Function


#End Region


#Region " Properties "


    '-------------	property Sifra_GrKor	---------
    Public Property Sifra_GrKor() As String
        Get
            Sifra_GrKor = bSifra_GrKor
        End Get
        Set(ByVal Value As String)

            ' There is no check for an unchanged value, so assigning the same non-empty key
            ' reloads the record again.
            bSifra_GrKor = Value.Trim
            If KompletenKluc(True) = True Then Call SebePodigni()
        End Set
    End Property
    '-------------	property Sifra_GrKor	---------

    '-------------	property VnesPlata	---------
    Public Property VnesPlata() As String
        Get
            VnesPlata = bVnesPlata
        End Get
        Set(ByVal Value As String)
            ' Compares trimmed values, so a value that differs only in spaces neither changes the
            ' field nor calls ObrabCepnat.
            If Value.Trim = bVnesPlata Then Exit Property

            bVnesPlata = Value.Trim
            Call ObrabCepnat(True)
        End Set
    End Property
    '-------------	property VnesPlata	---------


    '0----------------------------------	End property	---
#End Region


    Dim bSifra_GrKor As String
    Dim bVnesPlata As String

    Dim pSifra_GrKor As String

    ''' <summary>
    ''' Fills acPrivKoncept in place, since the array's elements are shared with the caller. Every
    ''' index is set to "D" except the VnesPlata index, which is set to "". Only the first returned
    ''' row is used. If the query returns no row, the VnesPlata slot stays "".
    ''' </summary>
    Public Shared Sub PrivKonceptZaKor(ByVal wSifraKor As Integer, ByVal acPrivKoncept() As String)
        Dim i As Integer
        Dim PrivKonceptCmd As New SqlCommand
        Dim PrivKonceptRead As SqlDataReader

        'Resetiraj gi za ovaa grupa dokolku korisnikot ne e vo grupa.  
        'Vo imba od privilegiii vo eden vektor se ostavaat privilegiite.  
        For i = 0 To UBound(acPrivKoncept)
            If i <> Korisnik.PrivKoncept.VnesPlata Then
                acPrivKoncept(i) = "D"
            Else
                acPrivKoncept(i) = ""
            End If
        Next

        'Zemi gi aktivnostite za ovaa grupa
        With PrivKonceptCmd
            .Connection = cn
            .CommandType = CommandType.StoredProcedure
            .CommandText = "pl_KorPrivKoncept"
            .Parameters.Clear()

            .Parameters.Add(New SqlParameter("@Sifra_Kor", wSifraKor))
        End With

        PrivKonceptRead = PrivKonceptCmd.ExecuteReader
        With PrivKonceptRead
            If .Read() = True Then
                ' A stored "N" gives "N" and any other value, including "", gives "D".
                Call SrediKoncept(ObjVoStr(PrivKonceptRead("VnesPlata")), Korisnik.PrivKoncept.VnesPlata, acPrivKoncept)
            End If
            .Close()
        End With
    End Sub

    ''' <summary>
    ''' Maps the stored value to "N" or "D" only, so an unexpected value becomes "D".
    ''' </summary>
    Private Shared Sub SrediKoncept(ByVal wPriv As String, ByVal wPrivKoncept As Korisnik.PrivKoncept, ByVal acPrivKoncept() As String)
        acPrivKoncept(wPrivKoncept) = IIf(wPriv = "N", "N", "D")
    End Sub

    ''' <summary>
    ''' Unlike SrediKoncept, this copies the stored value as it is, so "" or any other string can
    ''' reach the array.
    ''' </summary>
    Private Shared Sub SrediKonceptBridano(ByVal wPriv As String, ByVal wPrivKoncept As Korisnik.PrivKoncept, ByVal acPrivKoncept() As String)
        acPrivKoncept(wPrivKoncept) = wPriv
    End Sub

End Class
