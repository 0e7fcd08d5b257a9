''' <summary>
''' Holds one record of the "TipObuki" table, keyed by a string code and carrying a single name
''' field. Smesti fills it from a reader row, and ParamNov and ParamIzm pick the save or update
''' procedure while sharing ParamOpst for the two parameters. ParamBrisi and ParamPodigni set up the
''' delete and load calls, and VoRed requires a name. The Ime_TipObuka setter trims its input and
''' calls ObrabCepnat(True) only when the value really changes.
''' </summary>
Public Class BazaTipObuki
    Inherits BazaOpstObj

    Private bSif_TipObuka As String
    Private bIme_TipObuka As String

    Public Overrides Function InternoIme() As String
        Return "TipObuki"
    End Function

    Protected Overrides Sub KlucReset()
        Me.bSif_TipObuka = ""
    End Sub

    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        Me.bSif_TipObuka = Sifra
    End Sub

    Public Overrides Sub DrugoReset()
        Me.bIme_TipObuka = ""
        RaiseEvent DodeliOdObj()
    End Sub

    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub

    ''' <summary>
    ''' The incoming code is first passed to Sifrovnici.SifraAdj together with the name "TipObuki",
    ''' and the parameter is built afterwards. Whatever the code holds after that call is what the
    ''' procedure receives; swapping the two steps would send the code as it was before the call.
    ''' </summary>
    Protected Overrides Sub ParamPodigni(ByVal MojCmd As System.Data.SqlClient.SqlCommand, ByRef pSif_TipResVrab As String)
        With MojCmd
            Sifrovnici.SifraAdj(Me.InternoIme(), pSif_TipResVrab)
            .CommandText = "pl_PodigniTipObuki"
            .Parameters.Clear()
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_TipObuka", pSif_TipResVrab))
        End With
    End Sub

    Protected Overrides Sub ParamNov(ByVal MojCmd As System.Data.SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajTipObuki"
            ParamOpst(MojCmd)
        End With
    End Sub

    Protected Overrides Sub ParamIzm(ByVal MojCmd As System.Data.SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_IzmeniTipObuki"
            ParamOpst(MojCmd)
        End With
    End Sub
    ''' <summary>
    ''' Clears earlier parameters first, then sends the key and the name, so the same list serves
    ''' both save and update.
    ''' </summary>
    Protected Overloads Sub ParamOpst(ByVal MojCmd As System.Data.SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Clear()
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_TipObuka", Me.bSif_TipObuka))
            .Parameters.Add(New SqlClient.SqlParameter("@Ime_TipObuka", Me.bIme_TipObuka))
        End With
    End Sub

    Protected Overrides Sub ParamBrisi(ByVal MojCmd As System.Data.SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_BrisiTipObuki"
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_TipObuka", Me.bSif_TipObuka))
        End With
    End Sub

    ''' <summary>
    ''' An undefined state yields "Nedefiniran"; otherwise an empty name is the only rule, reported
    ''' as the "nevneseno" and "pole" texts followed by "m-imenacpres".
    ''' </summary>
    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As System.Data.SqlClient.SqlConnection) As Boolean
        Dim NevnesenoPole As String = resTek.GetString("nevneseno")
        Dim VoPole As String = resTek.GetString("pole")
        Dim Greska As String = ""

        If Me.eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = "Nedefiniran"
            Return False
        End If

        If Me.bIme_TipObuka = "" Then
            Greska = resTek.GetString("m-imenacpres")
        End If

        If Greska <> "" Then
            NasaGreska.Poraka = NevnesenoPole & VoPole & Greska
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Errors are shown in a message box and not passed on, so after a failure the method returns
    ''' normally and fields set before the failing column keep their new values. For example, if
    ''' reading Ime_TipObuka fails, the key is already set when DaliSifra is True, while the name
    ''' keeps its previous value.
    ''' </summary>
    Protected Overrides Sub Smesti(ByVal sqlRead As System.Data.SqlClient.SqlDataReader, ByVal DaliSifra As Boolean)
        Try
            If DaliSifra Then Me.bSif_TipObuka = Konv.ObjVoStr(sqlRead.Item("Sif_TipObuka")).Trim
            Me.bIme_TipObuka = Konv.ObjVoStr(sqlRead.Item("Ime_TipObuka")).Trim
        Catch ex As Exception
            MsgBox(ex.Message & ex.Source & ex.GetBaseException.ToString)
        End Try
    End Sub

    Public Event DodeliOdObj()

    Public ReadOnly Property Sif_TipObuka() As String
        Get
            Sif_TipObuka = bSif_TipObuka
        End Get

    End Property

    Public Property Ime_TipObuka() As String
        Get
            Ime_TipObuka = bIme_TipObuka
        End Get

        Set(ByVal Value As String)
            Dim TempVal As String

            TempVal = Trim(Value)
            If TempVal <> bIme_TipObuka Then
                bIme_TipObuka = TempVal
                ObrabCepnat(True)
            End If
        End Set
    End Property
End Class
