' Maps one bank record between its private fields and SQL stored procedure parameters for the
' shared base class. Loading builds the command in ParamPodigni and copies the returned row in
' Smesti. Inserts and updates differ only in procedure name and share ParamOpst, and deletion goes
' through the generic pl_BrisiMatic with the table name. The key field is kept apart from the
' other fields: KlucReset and SmestiKluc touch only the key, and DrugoReset touches only the rest.
' VoRed is the validation hook, and the public setters trim input and call ObrabCepnat(True) only
' when a value really changes.
Option Strict On

Public Class BazaBanki
    Inherits BazaOpstObj

    Public Event DodeliOdObj()

    ''' <summary>
    ''' Key of the bank; it has no public setter, so it changes only through SmestiKluc, KlucReset
    ''' or Smesti with DaliSifra set.
    ''' </summary>
    Dim bSifra_Ban As String
    Dim bImeBan, bZiro, bZabel, bDDVBroj As String
    Dim bOznaka As String

    Public Overrides Function InternoIme() As String
        Return "Banki"
    End Function

    Protected Overrides Sub KlucReset()
        bSifra_Ban = ""
    End Sub

    ''' <summary>
    ''' Stores the key unchanged; padding is applied only when loading through ParamPodigni.
    ''' </summary>
    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        bSifra_Ban = Sifra
    End Sub

    ''' <summary>
    ''' Clears every non-key field to an empty string, leaving the key as it is.
    ''' </summary>
    Public Overrides Sub DrugoReset()
        bImeBan = ""
        bZiro = ""
        bZabel = ""
        bDDVBroj = ""
        bOznaka = ""
    End Sub

    ''' <summary>
    ''' Raises DodeliOdObj whenever the base class calls this hook.
    ''' </summary>
    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub

    ''' <summary>
    ''' Loading uses the shared procedure pl_PodigniMatic with the table name. The key is passed
    ''' through LorriBex.SrediSifra with length 6 first. Because pSifra_Ban is ByRef, the caller gets
    ''' back the key that was actually searched.
    ''' </summary>
    Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlClient.SqlCommand, ByRef pSifra_Ban As String)
        With MojCmd
            pSifra_Ban = LorriBex.SrediSifra(pSifra_Ban, 6)
            .CommandText = "pl_PodigniMatic"
            .Parameters.Clear()
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra", pSifra_Ban))
            .Parameters.Add(New SqlClient.SqlParameter("@Tabela", "Banki"))
        End With
    End Sub

    Protected Overrides Sub ParamNov(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajBanki"
            ParamOpst(MojCmd)
        End With
    End Sub

    Protected Overrides Sub ParamIzm(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_IzmeniBanki"
            ParamOpst(MojCmd)
        End With
    End Sub

    ''' <summary>
    ''' Clears the parameters first, because the same command may already carry parameters from
    ''' another call. The parameter names must match both pl_ZacuvajBanki and pl_IzmeniBanki, since
    ''' both use this list.
    ''' </summary>
    Protected Sub ParamOpst(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Clear()
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Ban", bSifra_Ban))
            .Parameters.Add(New SqlClient.SqlParameter("@ImeBanka", bImeBan))
            .Parameters.Add(New SqlClient.SqlParameter("@ZiroSkaNBRM", bZiro))
            .Parameters.Add(New SqlClient.SqlParameter("@Zabeleska", bZabel))
            .Parameters.Add(New SqlClient.SqlParameter("@DanocenBr", bDDVBroj))
            .Parameters.Add(New SqlClient.SqlParameter("@Oznaka", bOznaka))
        End With
    End Sub


    ''' <summary>
    ''' Uses the same generic procedure pattern as loading, identifying the row by key plus the
    ''' literal table name "Banki".
    ''' </summary>
    Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_BrisiMatic"
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra", bSifra_Ban))
            .Parameters.Add(New SqlClient.SqlParameter("@Tabela", "Banki"))
        End With
    End Sub

    ''' <summary>
    ''' Only the bank name is required; account, note, tax number and mark may all be empty. The
    ''' message is the two resource texts followed by the field's resource text, for example
    ''' "nevneseno" + "pole" + "m-ImePodGr".
    ''' </summary>
    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As System.Data.SqlClient.SqlConnection) As Boolean
        Dim sPrazno As String
        Dim sPole As String
        Dim sGreska As String
        sPrazno = resTek.GetString("nevneseno")
        sPole = resTek.GetString("pole")
        sGreska = ""

        ' An undefined object fails with a fixed literal message rather than a resource string.
        If eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = "Nedefiniran"
            Return False
        End If

        If bImeBan = "" Then sGreska = resTek.GetString("m-ImePodGr")

        If sGreska <> "" Then
            NasaGreska.Poraka = sPrazno & sPole & sGreska : Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' When DaliSifra is False, the current key is kept and only the other fields are replaced from
    ''' the row. Every value is trimmed, so padded database columns come back without trailing
    ''' spaces.
    ''' </summary>
    Protected Overrides Sub Smesti(ByVal sqlRead As System.Data.SqlClient.SqlDataReader, ByVal DaliSifra As Boolean)
        Try
            If DaliSifra Then
                bSifra_Ban = Konv.ObjVoStr(sqlRead("Sifra_Ban")).Trim
            End If
            bImeBan = Konv.ObjVoStr(sqlRead("ImeBanka")).Trim()
            bZiro = Konv.ObjVoStr(sqlRead("ZiroSkaNBRM")).Trim()
            bZabel = Konv.ObjVoStr(sqlRead("Zabeleska")).Trim()
            bDDVBroj = Konv.ObjVoStr(sqlRead("DanocenBr")).Trim()
            bOznaka = Konv.ObjVoStr(sqlRead("Oznaka")).Trim()

        Catch vErr As Exception
            ' The error is shown and rethrown, so the caller does not go on with a partly read row.
            MsgBox(vErr.Message & vErr.Source & vErr.GetBaseException.ToString())
            Throw
        End Try
    End Sub

    Public ReadOnly Property SifBan() As String
        Get
            Return bSifra_Ban
        End Get
    End Property
    ''' <summary>
    ''' Each setter below follows the same pattern. Assigning "  ABC " stores "ABC"; assigning "ABC"
    ''' again, or " ABC", matches the stored value, so ObrabCepnat is not called.
    ''' </summary>
    Public Property ImeBan() As String
        Get
            Return bImeBan
        End Get

        Set(ByVal Value As String)
            Dim sVrednost As String

            sVrednost = Trim(Value)
            If sVrednost <> bImeBan Then
                bImeBan = sVrednost
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Ziro() As String
        Get
            Return bZiro
        End Get

        Set(ByVal Value As String)
            Dim sVrednost As String

            sVrednost = Trim(Value)
            If sVrednost <> bZiro Then
                bZiro = sVrednost
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Zabel() As String
        Get
            Return bZabel
        End Get

        Set(ByVal Value As String)
            Dim sVrednost As String

            sVrednost = Trim(Value)
            If sVrednost <> bZabel Then
                bZabel = sVrednost
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property DDVBroj() As String
        Get
            Return bDDVBroj
        End Get

        Set(ByVal Value As String)
            Dim sVrednost As String

            sVrednost = Trim(Value)
            If sVrednost <> bDDVBroj Then
                bDDVBroj = sVrednost
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Oznaka() As String
        Get
            Return bOznaka
        End Get

        Set(ByVal Value As String)
            Dim sVrednost As String

            sVrednost = Trim(Value)
            If sVrednost <> bOznaka Then
                bOznaka = sVrednost
                ObrabCepnat(True)
            End If
        End Set
    End Property

End Class
