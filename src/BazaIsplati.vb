' Loads, validates and saves a single row keyed by bSif_Isplata, with one data field,
' bVid_Isplata, through overrides of BazaOpstObj hooks. Insert and update use their own stored
' procedures with the same two parameters. Load and delete go through the shared pl_PodigniMatic
' and pl_BrisiMatic procedures, which receive the table name Isplati along with the code.
' DodeliOdObj is raised on reset and from DodatnoRaise.
Option Explicit On

Public Class BazaIsplati
    Inherits BazaOpstObj

    Public Event DodeliOdObj()


    ''' <summary>
    ''' The key is exposed read-only, so it changes only through KlucReset, SmestiKluc or Smesti.
    ''' </summary>
    Private bSif_Isplata As String
    Private bVid_Isplata As String


    Public Overrides Function InternoIme() As String
        Return "Isplati"
    End Function


    Protected Overrides Sub KlucReset()
        bSif_Isplata = ""
    End Sub


    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        bSif_Isplata = Sifra
    End Sub


    Public Overrides Sub DrugoReset()
        bVid_Isplata = ""
        RaiseEvent DodeliOdObj()
    End Sub

    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub


    Protected Overrides Sub ParamNov(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajIsplati"
            ParamOpst(MojCmd)
        End With
    End Sub

    Protected Overrides Sub ParamIzm(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_IzmeniIsplati"
            ParamOpst(MojCmd)
        End With
    End Sub


    Protected Sub ParamOpst(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Clear()
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Isplata", bSif_Isplata))
            .Parameters.Add(New SqlClient.SqlParameter("@Vid_Isplata", bVid_Isplata))
        End With
    End Sub


    Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_BrisiMatic"
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra", bSif_Isplata))
            .Parameters.Add(New SqlClient.SqlParameter("@Tabela", "Isplati"))
        End With
    End Sub


    ''' <summary>
    ''' Checks Vid_Isplata before the key and reports only the first missing field, so an object
    ''' missing both gets the message for Vid_Isplata alone.
    ''' </summary>
    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlClient.SqlConnection) As Boolean
        Dim ret As Boolean = False
        Dim txtNeVnes As String = modPrv.resTek.GetString("nevneseno")
        Dim txtPole As String = modPrv.resTek.GetString("pole")
        Dim txtLista As String = ""

        If eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = "Nedefiniran"
            Return False
        End If

        If bVid_Isplata = "" Then
            txtLista = modPrv.resTek.GetString("m-imezadr")
            ret = True
        ElseIf bSif_Isplata = "" Then
            txtLista = modPrv.resTek.GetString("m-sifzadr")
            ret = True
        End If

        If txtLista <> "" Or ret Then
            NasaGreska.Poraka = txtNeVnes & txtPole & txtLista
            Return False
        End If

        Return True

    End Function

    Protected Overrides Sub Smesti(ByVal sqlRead As SqlClient.SqlDataReader, ByVal DaliSifra As Boolean)

        Try

            ' The key is taken from the row only when DaliSifra is True, and both values are
            ' trimmed. Exceptions are shown in a message box and swallowed.
            If DaliSifra Then bSif_Isplata = Convert.ToString(sqlRead("Sif_Isplata")).Trim()
            bVid_Isplata = Convert.ToString(sqlRead("Vid_Isplata")).Trim()

        Catch ex As Exception
            MsgBox(ex.Message & ex.Source & ex.GetBaseException().ToString())
        End Try

    End Sub

    Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlClient.SqlCommand, ByRef pSif_Isplata As String)
        With MojCmd

            ' The code is passed through LorriBex.SrediSifra with argument 2 before it is sent;
            ' because the parameter is ByRef, the caller sees that value.
            pSif_Isplata = LorriBex.SrediSifra(pSif_Isplata, 2)
            .CommandText = "pl_PodigniMatic"
            .Parameters.Clear()
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra", pSif_Isplata))
            .Parameters.Add(New SqlClient.SqlParameter("@Tabela", "Isplati"))

        End With
    End Sub


    Public ReadOnly Property Sif_Isplata() As String
        Get
            Return bSif_Isplata
        End Get
    End Property


    Public Property Vid_Isplata() As String
        Get
            Return bVid_Isplata
        End Get
        Set(ByVal Value As String)
            Dim NovaVred As String
            NovaVred = Trim(Value)
            ' ObrabCepnat runs only on a real change after trimming, so assigning "A " over "A"
            ' does not count as a change.
            If Not (NovaVred = bVid_Isplata) Then
                bVid_Isplata = NovaVred
                ObrabCepnat(True)
            End If
        End Set
    End Property


End Class
