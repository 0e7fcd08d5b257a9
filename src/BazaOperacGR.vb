' Holds one group record (key, Bodovi and Iznos) and fills SQL Server stored-procedure commands
' for the BazaOpstObj base class. ParamNov and ParamIzm choose the procedure and share ParamOpst's
' three parameters. ParamBrisi and ParamPodigni pass a table name to shared procedures, and Smesti
' fills the fields from a read row. Setters call ObrabCepnat(True) on each assignment, and
' DrugoReset and DodatnoRaise raise DodeliOdObj.
Option Strict On
Option Explicit On 

Public Class BazaOperacGR
    Inherits BazaOpstObj

    Public Event DodeliOdObj()

    ''' <summary>
    ''' Key field; it is read-only from outside and changes only through SmestiKluc, KlucReset and
    ''' Smesti.
    ''' </summary>
    Private bSif_OperGR As String
    Private bBodovi As Decimal
    Private bIznos As Decimal

    Public Overrides Function InternoIme() As String
        Return "Operac"
    End Function
    Protected Overrides Sub KlucReset()
        bSif_OperGR = ""
    End Sub
    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        bSif_OperGR = Sifra
    End Sub
    ''' <summary>
    ''' Zeroes Bodovi and Iznos, keeps the key, and raises DodeliOdObj.
    ''' </summary>
    Public Overrides Sub DrugoReset()
        bBodovi = 0
        bIznos = 0
        RaiseEvent DodeliOdObj()
    End Sub
    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub
    Protected Overrides Sub ParamNov(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajOperacGR"
            ParamOpst(MojCmd)
        End With
    End Sub
    Protected Overloads Overrides Sub ParamIzm(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_IzmeniOperacGR"
            ParamOpst(MojCmd)
        End With
    End Sub
    ''' <summary>
    ''' Clears existing parameters before adding the key, Bodovi and Iznos, so insert and update
    ''' always send the same three values.
    ''' </summary>
    Protected Overloads Sub ParamOpst(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Clear()
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_OperGR", bSif_OperGR))
            .Parameters.Add(New SqlClient.SqlParameter("@Bodovi", bBodovi))
            .Parameters.Add(New SqlClient.SqlParameter("@Iznos", bIznos))
        End With
    End Sub
    Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "Pl_BrisiMatic"
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra", bSif_OperGR))
            .Parameters.Add(New SqlClient.SqlParameter("@Tabela", "OPERACGR"))
        End With
    End Sub
    ''' <summary>
    ''' After the Nedefiniran state check, the only rule is that Bodovi is not zero, so negative
    ''' values pass. The failure message joins the two resource strings and the label with single
    ''' spaces.
    ''' </summary>
    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlClient.SqlConnection) As Boolean
        Dim bGreska As Boolean = False
        Dim sVoRed As String

        Dim snevneseno As String = resTek.GetString("nevneseno")
        Dim spole As String = resTek.GetString("pole")

        sVoRed = ""
        If eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = "Nedefiniran"
            Return False
        End If
        If bBodovi = 0 Then
            sVoRed = resTek.GetString("m-ImeOperac")
            bGreska = True
        End If
        If bGreska Then
            NasaGreska.Poraka = snevneseno & " " & spole & " " & sVoRed
            Return False
        End If
        Return True
    End Function
    Protected Overrides Sub Smesti(ByVal sqlRead As SqlClient.SqlDataReader, ByVal DaliSifra As Boolean)
        Try
            ' The key is read, from column Sif_OperGr, only when DaliSifra is True; both decimals
            ' are always read.
            If DaliSifra Then bSif_OperGR = Konv.ObjVoStr(sqlRead.Item("Sif_OperGr"))
            bBodovi = Konv.ObjVoDec(sqlRead.Item("Bodovi"))
            bIznos = Konv.ObjVoDec(sqlRead.Item("Iznos"))
        Catch exp As Exception
            MsgBox(exp.Message & exp.Source & exp.GetBaseException.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' The integer key is passed to the parameter unchanged, while the text overload converts its
    ''' key first.
    ''' </summary>
    Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlClient.SqlCommand, ByRef pSif_OperGr As Integer)
        With MojCmd
            .CommandText = "pl_PodigniMatic"
            .Parameters.Clear()
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra", pSif_OperGr))
            .Parameters.Add(New SqlClient.SqlParameter("@Tabela", "OperacGR"))
        End With
    End Sub
    Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlClient.SqlCommand, ByRef pSif_OperGR As String)
        With MojCmd
            .CommandText = "pl_PodigniMatic"
            .Parameters.Clear()
            ' Convert.ToInt16 turns "7" into 7 but throws on non-numeric text or on values outside
            ' -32768 to 32767, and it does so before the command runs.
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra", Convert.ToInt16(pSif_OperGR)))
            .Parameters.Add(New SqlClient.SqlParameter("@Tabela", "OperacGR"))
        End With
    End Sub

    Public ReadOnly Property Sif_OperGr() As String
        Get
            Return bSif_OperGR
        End Get
    End Property

    ''' <summary>
    ''' There is no equality check, so assigning the current value again still calls
    ''' ObrabCepnat(True).
    ''' </summary>
    Public Property Bodovi() As Decimal
        Get
            Return bBodovi
        End Get
        Set(ByVal Value As Decimal)
            bBodovi = Value
            ObrabCepnat(True)
        End Set
    End Property

    Public Property Iznos() As Decimal
        Get
            Return bIznos
        End Get
        Set(ByVal Value As Decimal)
            bIznos = Value
            ObrabCepnat(True)
        End Set
    End Property

End Class
