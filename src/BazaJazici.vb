' Holds one language record, its code and name. Loading and deleting go through the shared
' pl_PodigniMatic and pl_BrisiMatic procedures, which take the table name "Jazici". Inserts and
' edits use their own procedures, and both build their parameters through ParamOpst. Changing the
' name marks the object through ObrabCepnat(True).
Option Explicit On 

Imports System.Data.SqlClient
Public Class BazaJazici
    Inherits BazaOpstObj
    Public Overrides Function InternoIme() As String
        Return "Jazici"
    End Function
    Public Event DodeliOdObj()

    Private bSif_Jazici As String
    Private bImeJazik As String

    Protected Overrides Sub KlucReset()
        bSif_Jazici = ""
    End Sub

    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        bSif_Jazici = Sifra
    End Sub

    Public Overrides Sub DrugoReset()
        bImeJazik = ""
        RaiseEvent DodeliOdObj()
    End Sub

    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub

    Protected Overrides Sub ParamNov(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajJazici"
            ParamOpst(MojCmd)
        End With
    End Sub

    Protected Overrides Sub ParamIzm(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_IzmeniJazici"
            ParamOpst(MojCmd)
        End With
    End Sub

    ''' <summary>
    ''' Clears the command's parameters first, so a reused command carries only the code and name.
    ''' </summary>
    Protected Sub ParamOpst(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Clear()
            .Parameters.Add(New SqlParameter("@Sif_Jazik", bSif_Jazici))
            .Parameters.Add(New SqlParameter("@ImeJazik", bImeJazik))
        End With
    End Sub

    Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_BrisiMatic"
            .Parameters.Add(New SqlParameter("@Sifra", bSif_Jazici))
            .Parameters.Add(New SqlParameter("@Tabela", "Jazici"))
        End With
    End Sub

    ''' <summary>
    ''' The name is checked before the code, so when both are missing only the name message is
    ''' reported.
    ''' </summary>
    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlClient.SqlConnection) As Boolean

        Dim NemaNaziv As Boolean = False
        Dim PorPorNek As String
        Dim Poraka As String = modPrv.resTek.GetString("nevneseno")
        Dim Pole As String = modPrv.resTek.GetString("pole")

        PorPorNek = ""

        If eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = "Nedefiniran"
            Return False
        End If

        If bImeJazik = "" Then
            PorPorNek = modPrv.resTek.GetString("m-imeprogr")
            NemaNaziv = True
        ElseIf bSif_Jazici = "" Then
            PorPorNek = modPrv.resTek.GetString("m-sifprogr")
            NemaNaziv = True
        End If

        If PorPorNek <> "" OrElse NemaNaziv Then
            NasaGreska.Poraka = Poraka + Pole + PorPorNek
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Convert.ToString turns DBNull into an empty string, so a NULL column becomes "" rather than
    ''' raising an error.
    ''' </summary>
    Protected Overrides Sub Smesti(ByVal sqlRead As System.Data.SqlClient.SqlDataReader, _
            ByVal DaliSifra As Boolean)
        Dim except As Exception
        Try
            If DaliSifra Then
                bSif_Jazici = Convert.ToString(sqlRead!Sif_Jazik).Trim
            End If
            bImeJazik = Convert.ToString(sqlRead!ImeJazik).Trim
        Catch except
            MsgBox(except.Message + except.Source + except.GetBaseException.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Loads through the shared procedure by passing the requested code and the table name
    ''' "Jazici".
    ''' </summary>
    Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlClient.SqlCommand, _
            ByRef pSif_Progr As String)
        With MojCmd
            pSif_Progr = pSif_Progr
            .CommandText = "pl_PodigniMatic"
            .Parameters.Clear()
            .Parameters.Add(New SqlParameter("@Sifra", pSif_Progr))
            .Parameters.Add(New SqlParameter("@Tabela", "Jazici"))
        End With
    End Sub

    ''' <summary>
    ''' Has no setter; the code changes only through KlucReset, SmestiKluc and Smesti.
    ''' </summary>
    Public ReadOnly Property Sif_Jazici() As String
        Get
            Return bSif_Jazici
        End Get
    End Property

    ''' <summary>
    ''' The value is trimmed before comparing, so setting "  EN " when the name is already "EN"
    ''' changes nothing and does not call ObrabCepnat.
    ''' </summary>
    Public Property ImeJazik() As String
        Get
            Return bImeJazik
        End Get
        Set(ByVal Value As String)
            Dim s As String
            s = Trim(Value)
            If s <> bImeJazik Then
                bImeJazik = s
                ObrabCepnat(True)
            End If
        End Set
    End Property
End Class
