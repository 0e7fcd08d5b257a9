' Holds one operation record in memory (key, name, norm, time and group) and maps it to SQL Server
' stored-procedure commands for the BazaOpstObj base class. Each override only fills the command
' it is given. ParamNov and ParamIzm set a procedure name and share one parameter list from
' ParamOpst. ParamBrisi and ParamPodigni call shared procedures and pass a table name. Smesti
' copies a read row back into the fields, property setters pass every change on through
' ObrabCepnat(True), and DrugoReset and DodatnoRaise both raise DodeliOdObj.
Option Strict On
Option Explicit On 

Public Class BazaOperac
    Inherits BazaOpstObj

    Public Event DodeliOdObj()

    ''' <summary>
    ''' Key field; it changes only through SmestiKluc, KlucReset, and Smesti when Smesti is asked to
    ''' read the key.
    ''' </summary>
    Private bSif_Oper As String
    Private bImeOper As String
    Private bBr_Norma As Decimal
    Private bSif_OperGr As Integer
    Private bVreme_Izrab As Decimal

    Public Overrides Function InternoIme() As String
        Return "Operac"
    End Function
    Protected Overrides Sub KlucReset()
        bSif_Oper = ""
    End Sub
    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        bSif_Oper = Sifra
    End Sub
    ''' <summary>
    ''' Sets every non-key field to empty or zero and leaves the key to KlucReset, then raises
    ''' DodeliOdObj.
    ''' </summary>
    Public Overrides Sub DrugoReset()
        bImeOper = ""
        bBr_Norma = 0
        bSif_OperGr = 0
        bVreme_Izrab = 0
        RaiseEvent DodeliOdObj()
    End Sub
    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub
    Protected Overrides Sub ParamNov(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajOperac"
            ParamOpst(MojCmd)
        End With
    End Sub
    Protected Overloads Overrides Sub ParamIzm(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_IzmeniOperac"
            ParamOpst(MojCmd)
        End With
    End Sub
    ''' <summary>
    ''' Clears the command's parameters before adding its own, so a reused command never carries
    ''' duplicates, and insert and update send the same five values.
    ''' </summary>
    Protected Overloads Sub ParamOpst(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Clear()
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Oper", bSif_Oper))
            .Parameters.Add(New SqlClient.SqlParameter("@ImeOper", bImeOper))
            .Parameters.Add(New SqlClient.SqlParameter("@Br_Norma", bBr_Norma))
            .Parameters.Add(New SqlClient.SqlParameter("@Vreme_Izrab", bVreme_Izrab))
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_OPerGr", bSif_OperGr))
        End With
    End Sub
    Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "Pl_BrisiMatic"
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra", bSif_Oper))
            .Parameters.Add(New SqlClient.SqlParameter("@Tabela", "OPERAC"))
        End With
    End Sub
    ''' <summary>
    ''' Fails with the literal message "Nedefiniran" when the state is Nedefiniran. Otherwise the
    ''' only rule is a non-empty name, and the message joins two resource strings and the field
    ''' label with no spaces.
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
        If bImeOper = "" Then
            sVoRed = resTek.GetString("m-ImeOperac")
            bGreska = True
        End If
        If bGreska Then
            NasaGreska.Poraka = snevneseno & spole & sVoRed
            Return False
        End If
        Return True
    End Function
    Protected Overrides Sub Smesti(ByVal sqlRead As SqlClient.SqlDataReader, ByVal DaliSifra As Boolean)
        Try
            ' The key is overwritten only when DaliSifra is True; otherwise the current key is
            ' kept and only the other columns are loaded.
            If DaliSifra Then bSif_Oper = Konv.ObjVoStr(sqlRead.Item("Sif_Oper"))
            bImeOper = Konv.ObjVoStr(sqlRead.Item("ImeOper")).Trim
            bBr_Norma = Konv.ObjVoDec(sqlRead.Item("Br_Norma"))
            bVreme_Izrab = Konv.ObjVoDec(sqlRead.Item("Vreme_Izrab"))
            bSif_OperGr = Konv.ObjVoInt(sqlRead.Item("Sif_OperGr"))
        Catch exp As Exception
            MsgBox(exp.Message & exp.Source & exp.GetBaseException.ToString)
        End Try
    End Sub
    Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlClient.SqlCommand, ByRef pSif_Oper As Integer)
        With MojCmd
            .CommandText = "pl_PodigniMatic"
            .Parameters.Clear()
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra", pSif_Oper))
            .Parameters.Add(New SqlClient.SqlParameter("@Tabela", "Operac"))
        End With
    End Sub
    ''' <summary>
    ''' Convert.ToInt16 turns the text key "42" into 42, while non-numeric text throws
    ''' FormatException and values above 32767 throw OverflowException, both before the command
    ''' runs.
    ''' </summary>
    Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlClient.SqlCommand, ByRef pSif_Oper As String)
        With MojCmd
            .CommandText = "pl_PodigniMatic"
            .Parameters.Clear()
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra", Convert.ToInt16(pSif_Oper)))
            .Parameters.Add(New SqlClient.SqlParameter("@Tabela", "Operac"))
        End With
    End Sub

    Public ReadOnly Property Sif_Oper() As String
        Get
            Return bSif_Oper
        End Get
    End Property

    Public Property ImeOper() As String
        Get
            Return bImeOper
        End Get
        Set(ByVal Value As String)
            ' The value is trimmed before the comparison, so setting " Abc " when "Abc" is stored
            ' returns early without calling ObrabCepnat. The other setters call it on every
            ' assignment, even when the value is unchanged.
            Dim sPom As String = Trim(Value)
            If sPom = bImeOper Then Exit Property
            bImeOper = sPom
            ObrabCepnat(True)
        End Set
    End Property

    Public Property Sif_OperGr() As Integer
        Get
            Return bSif_OperGr
        End Get
        Set(ByVal Value As Integer)
            bSif_OperGr = Value
            ObrabCepnat(True)
        End Set
    End Property

    Public Property Br_Norma() As Decimal
        Get
            Return bBr_Norma
        End Get
        Set(ByVal Value As Decimal)
            bBr_Norma = Value
            ObrabCepnat(True)
        End Set
    End Property

    Public Property Vreme_Izrab() As Decimal
        Get
            Return bVreme_Izrab
        End Get
        Set(ByVal Value As Decimal)
            bVreme_Izrab = Value
            ObrabCepnat(True)
        End Set
    End Property


End Class
