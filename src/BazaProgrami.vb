' Keeps one row of the programs table, a code and a name, and maps it to stored procedures. Insert
' uses pl_ZacuvajProgrami and update uses pl_IzmeniProgrami, while load and delete go through the
' shared pl_PodigniMatic and pl_BrisiMatic with @Tabela "Programi". Smesti copies a read row into
' the fields, and the Ime_Progr setter reports real changes through ObrabCepnat. VoRed requires
' both fields to be filled before a save.
Option Strict On
Option Explicit On 

Public Class BazaProgrami
    Inherits BazaOpstObj

    Public Event DodeliOdObj()
    Private bSif_Progr As String
    Private bIme_Progr As String
    Sub New()
    End Sub

    Public Overrides Function InternoIme() As String
        Return "Programi"
    End Function

    Protected Overrides Sub KlucReset()
        bSif_Progr = ""
    End Sub
    ''' <summary>
    ''' The key is stored exactly as given, without trimming.
    ''' </summary>
    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        bSif_Progr = Sifra
    End Sub
    Public Overrides Sub DrugoReset()
        'Ako ima nesto vo stil bKcMnozitel as String = "" tuka se pravi
        bIme_Progr = ""
        RaiseEvent DodeliOdObj()
    End Sub
    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub

    Protected Overrides Sub ParamNov(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajProgrami"
            ParamOpst(MojCmd)
        End With
    End Sub
    Protected Overrides Sub ParamIzm(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_IzmeniProgrami"
            ParamOpst(MojCmd)
        End With
    End Sub

    ''' <summary>
    ''' Insert and update send the same two parameters; they differ only in the procedure name.
    ''' </summary>
    Protected Sub ParamOpst(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Clear()

            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Progr", bSif_Progr))
            .Parameters.Add(New SqlClient.SqlParameter("@Ime_Progr", bIme_Progr))

        End With
    End Sub
    Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_BrisiMatic"
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra", bSif_Progr))
            .Parameters.Add(New SqlClient.SqlParameter("@Tabela", "Programi"))
        End With
    End Sub

    ''' <summary>
    ''' The name is checked before the code, so when both are empty only the name's label is
    ''' reported. The message joins the nevneseno, pole and field-label strings from resTek.
    ''' </summary>
    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlClient.SqlConnection) As Boolean
        Dim Greshka As Boolean = False
        Dim sProblemPole As String
        Dim sNevneseno As String = resTek.GetString("nevneseno")
        Dim sPole As String = resTek.GetString("pole")
        sProblemPole = ""

        If eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = "Nedefiniran"
            Return False
        End If

        If bIme_Progr = "" Then
            sProblemPole = resTek.GetString("m-imeprogr")
            Greshka = True
        ElseIf (bSif_Progr = "") Then
            sProblemPole = resTek.GetString("m-sifprogr")
            Greshka = True
        End If
        If sProblemPole <> "" OrElse Greshka Then
            NasaGreska.Poraka = sNevneseno & sPole & sProblemPole
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' With DaliSifra False only the name is replaced and the current key is kept. An exception,
    ''' for example CStr on a NULL column, is shown in a message box and not rethrown.
    ''' </summary>
    Protected Overrides Sub Smesti(ByVal sqlRead As SqlClient.SqlDataReader, ByVal DaliSifra As Boolean)
        Try
            '*** Zacuvaj podatoci
            If DaliSifra Then
                bSif_Progr = CStr(sqlRead.Item("Sif_Progr")).Trim
            End If

            bIme_Progr = CStr(sqlRead.Item("Ime_Progr")).Trim

        Catch E As Exception
            MsgBox(E.Message & E.Source & E.GetBaseException.ToString)
        End Try
    End Sub

    Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlClient.SqlCommand, ByRef pSif_Progr As String)
        With MojCmd
            pSif_Progr = pSif_Progr
            .CommandText = "pl_PodigniMatic"
            .Parameters.Clear()

            .Parameters.Add(New SqlClient.SqlParameter("@Sifra", pSif_Progr))
            .Parameters.Add(New SqlClient.SqlParameter("@Tabela", "Programi"))
        End With
    End Sub

    Public ReadOnly Property Sif_Progr() As String
        Get
            Return bSif_Progr
        End Get
    End Property
    Public Property Ime_Progr() As String
        Get
            Return bIme_Progr
        End Get
        Set(ByVal Value As String)
            Dim x As String
            x = Trim(Value)
            ' ObrabCepnat(True) runs only when the trimmed name differs from the stored one.
            If (x <> bIme_Progr) Then
                bIme_Progr = x
                ObrabCepnat(True)
            End If
        End Set
    End Property
End Class
