' Holds one Zadrski record keyed by Sif_Zadr, with Ime_Zadr, NacinObr and Valuta, and maps it to
' stored procedures through the BazaOpstObj overrides. Insert and update use dedicated procedures
' filled by ParamOpst. Load and delete go through the shared pl_PodigniMatic and pl_BrisiMatic
' procedures, with the table name passed as @Tabela. The editable setters trim their input and
' call ObrabCepnat only when the trimmed value differs from the stored one.
Option Strict On
Imports System.Data.SqlClient
Public Class BazaZadrski
    Inherits BazaOpstObj
    Public Event DodeliOdObj()
    Dim bSif_Zadr As String
    Dim bIme_Zadr As String
    Dim bNacinObr As String
    Dim bValuta As String

    Public Overrides Function InternoIme() As String
        Return "Zadrski"
    End Function
    Protected Overrides Sub KlucReset()
        bSif_Zadr = ""
    End Sub
    ''' <summary>
    ''' The key can be set only through this override or through Smesti with DaliSifra, because the
    ''' Sif_Zadr property is read-only.
    ''' </summary>
    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        bSif_Zadr = Sifra
    End Sub
    Public Overrides Sub DrugoReset()
        bIme_Zadr = ""
        bNacinObr = ""
        bValuta = ""
        RaiseEvent DodeliOdObj()
    End Sub
    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub

    Protected Overrides Sub ParamNov(ByVal MojCmd As SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajZadrski"
            ParamOpst(MojCmd)
        End With
    End Sub
    Protected Overrides Sub ParamIzm(ByVal MojCmd As SqlCommand)
        With MojCmd
            .CommandText = "pl_IzmeniZadrski"
            ParamOpst(MojCmd)
        End With
    End Sub
    ''' <summary>
    ''' Insert and update send the same four parameters, and only the procedure name set by the
    ''' caller differs.
    ''' </summary>
    Protected Sub ParamOpst(ByVal MojCmd As SqlCommand)
        With MojCmd
            .Parameters.Clear()
            .Parameters.Add(New SqlParameter("@Sif_Zadr", bSif_Zadr))
            .Parameters.Add(New SqlParameter("@Ime_Zadr", bIme_Zadr))
            .Parameters.Add(New SqlParameter("@NacinObr", bNacinObr))
            .Parameters.Add(New SqlParameter("@Valuta", bValuta))
        End With
    End Sub
    Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlCommand)
        With MojCmd
            .CommandText = "pl_BrisiMatic"
            .Parameters.Add(New SqlParameter("@Sifra", bSif_Zadr))
            .Parameters.Add(New SqlParameter("@Tabela", "Zadrski"))
        End With
    End Sub
    ''' <summary>
    ''' Ime_Zadr is checked before Sif_Zadr, so when both are empty the message names only Ime_Zadr.
    ''' </summary>
    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlConnection) As Boolean
        Dim ImaGreska As Boolean = False
        Dim PorakaToj As String = resTek.GetString("nevneseno")
        Dim Poraka As String = resTek.GetString("pole")
        Dim A As String = ""
        If eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = "Nedefiniran"
            Return False
        End If
        If bIme_Zadr = "" Then
            A = resTek.GetString("m-imezadr")
            ImaGreska = True
        ElseIf bSif_Zadr = "" Then
            A = resTek.GetString("m-sifzadr")
            ImaGreska = True
        End If
        If (A <> "") OrElse ImaGreska Then
            NasaGreska.Poraka = PorakaToj & Poraka & A
            Return False
        End If
        Return True
    End Function
    Protected Overrides Sub Smesti(ByVal sqlRead As SqlDataReader, ByVal DaliSifra As Boolean)

        Try
            ' Values are trimmed on load, so they compare equal to the trimmed values the setters
            ' store.
            If DaliSifra Then bSif_Zadr = Convert.ToString(sqlRead("Sif_Zadr")).Trim
            bIme_Zadr = Convert.ToString(sqlRead("Ime_Zadr")).Trim
            bNacinObr = Convert.ToString(sqlRead("NacinObr")).Trim
            bValuta = Convert.ToString(sqlRead("Valuta")).Trim
        Catch ex As Exception
            MsgBox(ex.Message & ex.Source & ex.GetBaseException.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' The code comes in through pSif_Zadr rather than bSif_Zadr, so a record can be requested
    ''' before the object's own key is set.
    ''' </summary>
    Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlCommand, ByRef pSif_Zadr As String)
        With MojCmd
            .CommandText = "pl_PodigniMatic"
            .Parameters.Clear()
            .Parameters.Add(New SqlParameter("@Sifra", pSif_Zadr))
            .Parameters.Add(New SqlParameter("@Tabela", "Zadrski"))
        End With
    End Sub
    Public ReadOnly Property Sif_Zadr() As String
        Get
            Return bSif_Zadr
        End Get
    End Property
    Public Property Ime_Zadr() As String
        Get
            Return bIme_Zadr
        End Get
        Set(ByVal Value As String)
            ' For example, assigning " A " while "A" is stored trims to "A", matches, and leaves
            ' both the value and the change state as they are.
            Dim Proba As String = Trim(Value)
            If Proba <> bIme_Zadr Then
                bIme_Zadr = Proba
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property NacinObr() As String
        Get
            Return bNacinObr
        End Get
        Set(ByVal Value As String)
            Dim Proba As String = Trim(Value)
            If Proba <> bNacinObr Then
                bNacinObr = Proba
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Public Property Valuta() As String
        Get
            Return bValuta
        End Get
        Set(ByVal Value As String)
            Dim Proba As String = Trim(Value)
            If Proba <> bValuta Then
                bValuta = Proba
                ObrabCepnat(True)
            End If
        End Set
    End Property
End Class
