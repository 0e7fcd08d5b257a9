' Holds one RabMesta record in private fields and supplies the table-specific pieces that the
' BazaOpstObj base class calls: command setup for load, insert, update and delete, copying a
' reader row into the fields, and validation. A load binds pl_PodigniMatic in ParamPodigni, and
' Smesti then copies the returned row in. A save uses ParamNov or ParamIzm, and both bind the same
' field list through ParamOpst. Most text setters trim their input, and every setter calls
' ObrabCepnat(True) only when the value actually changes. The key and the other fields are cleared
' by separate reset methods, and DodeliOdObj is raised after DrugoReset and from DodatnoRaise.
Imports System.Data.SqlClient

Public Class BazaRabMesto
    Inherits BazaOpstObj

    ''' <summary>
    ''' Raised with no arguments, so handlers must read the properties themselves to see the new
    ''' state.
    ''' </summary>
    Public Event DodeliOdObj()

    Public Overrides Function InternoIme() As String
        ' The same "RabMesta" literal is sent as @Tabela in ParamPodigni and ParamBrisi and is
        ' passed to Sifrovnici.SifraAdj, so renaming the table means changing all of these
        ' together.
        Return "RabMesta"
    End Function

#Region " Privatni Varijabli i Properties "
    Private bSif_StrSprema As String
    Private bIme_RabMesto As String
    Private bSif_RabMesto As String
    Private bMes_BenStaz As String
    Private bDen_GodOdm As String
    Private bMes_SistPregl As String
    Private bKoef_Sloz As Decimal
    Private bBr_Boda As Decimal
    Private bProc_BenStaz As Decimal
    ''' <summary>
    ''' This looked-up name is filled only by Smesti when ImeBridanoSifra is set and is cleared by
    ''' PrazniTugiSifri; no setter writes it.
    ''' </summary>
    Private bImeStrSpr As String = ""
    Private bOpis As String


    ''' <summary>
    ''' Only the key is cleared here; DrugoReset clears the remaining fields, so a full reset needs
    ''' both.
    ''' </summary>
    Protected Overrides Sub KlucReset()
        bSif_RabMesto = ""
    End Sub

    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        bSif_RabMesto = Sifra
    End Sub

    ''' <summary>
    ''' Clears every data field except the key, including the looked-up name through
    ''' PrazniTugiSifri, and raises DodeliOdObj last so handlers see the emptied values.
    ''' </summary>
    Public Overrides Sub DrugoReset()
        bIme_RabMesto = ""
        bSif_StrSprema = ""
        bMes_BenStaz = ""
        bDen_GodOdm = ""
        bKoef_Sloz = 0
        bBr_Boda = 0
        bProc_BenStaz = 0
        bMes_SistPregl = ""
        bOpis = ""

        Me.PrazniTugiSifri()
        RaiseEvent DodeliOdObj()
    End Sub

    Private Sub PrazniTugiSifri()
        bImeStrSpr = ""
    End Sub

    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub

    Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlCommand, ByRef pSif_RabMesto As String)
        With MojCmd
            Sifrovnici.SifraAdj("RabMesta", pSif_RabMesto)
            .CommandText = "pl_PodigniMatic"
            ' Clearing first drops any parameters left on MojCmd from an earlier use, so @Sifra is
            ' not bound twice.
            .Parameters.Clear()
            .Parameters.Add(New SqlParameter("@Sifra", pSif_RabMesto))
            .Parameters.Add(New SqlParameter("@Tabela", "RabMesta"))
            ' The flag is added only when ImeBridanoSifra is set. Keep it in step with the
            ' Ime_StrSprema read in Smesti.
            If ImeBridanoSifra Then .Parameters.Add(New SqlParameter("@ImeBridanoSifra", "D"))
        End With
    End Sub
    ''' <summary>
    ''' Insert and update differ only in the procedure name and bind the identical list from
    ''' ParamOpst, so both procedures must accept the same parameters.
    ''' </summary>
    Protected Overrides Sub ParamNov(ByVal MojCmd As SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajRabMesta"
            Call ParamOpst(MojCmd)
        End With
    End Sub


    Protected Overrides Sub ParamIzm(ByVal MojCmd As SqlCommand)
        With MojCmd
            .CommandText = "pl_IzmeniRabMesta"
            Call ParamOpst(MojCmd)
        End With
    End Sub


    ''' <summary>
    ''' The fields sent here mirror the columns read in Smesti, except Ime_StrSprema, which this
    ''' object only reads.
    ''' </summary>
    Protected Sub ParamOpst(ByVal MojCmd As SqlCommand)
        With MojCmd
            .Parameters.Clear()
            .Parameters.Add(New SqlParameter("@Sif_RabMesto", bSif_RabMesto))
            .Parameters.Add(New SqlParameter("@Ime_RabMesto", bIme_RabMesto))
            .Parameters.Add(New SqlParameter("@Sif_StrSprema", bSif_StrSprema))
            .Parameters.Add(New SqlParameter("@Koef_Sloz", bKoef_Sloz))
            .Parameters.Add(New SqlParameter("@Br_Boda", bBr_Boda))
            .Parameters.Add(New SqlParameter("@Proc_BenStaz", bProc_BenStaz))
            .Parameters.Add(New SqlParameter("@Mes_BenStaz", bMes_BenStaz))
            .Parameters.Add(New SqlParameter("@Den_GodOdm", bDen_GodOdm))
            .Parameters.Add(New SqlParameter("@Mes_SistPregl", bMes_SistPregl))
            ' Example: a NULL Opis column reads back through Convert.ToString as "", and on save
            ' "" becomes DBNull again, so an empty description stays NULL in the table instead of
            ' turning into an empty string.
            .Parameters.Add(New SqlParameter("@Opis", IIf(bOpis = "", DBNull.Value, bOpis)))
        End With
    End Sub


    ''' <summary>
    ''' Deletion is keyed on the bSif_RabMesto field rather than on a passed-in key, so the object
    ''' must already hold the record to delete.
    ''' </summary>
    Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlCommand)
        With MojCmd
            .CommandText = "pl_BrisiMatic"
            .Parameters.Add(New SqlParameter("@Sifra", bSif_RabMesto))
            .Parameters.Add(New SqlParameter("@Tabela", "RabMesta"))
        End With
    End Sub


    ''' <summary>
    ''' Returns False with a message in NasaGreska when the state is Nedefiniran or the name is
    ''' blank; no other field is checked. Example: with bIme_RabMesto = "", the message is the
    ''' "nevneseno" text, then the "pole" text, then the "m-imenacpres" text, joined with no
    ''' separator.
    ''' </summary>
    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlConnection) As Boolean
        Dim AllPorackaNevneseno As String = resTek.GetString("nevneseno")
        Dim AllPolePrefix As String = resTek.GetString("pole")
        Dim PoraDop As String = ""
        If eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = "Nedefiniran"
            Return False
        End If
        If bIme_RabMesto = "" Then
            PoraDop = resTek.GetString("m-imenacpres")
        End If
        ' PoraDop collects the missing-field text; only the name check feeds it, so it is either
        ' empty or holds the name message.
        If PoraDop <> "" Then
            NasaGreska.Poraka = AllPorackaNevneseno & AllPolePrefix & PoraDop
            Return False
        End If
        Return True
    End Function
#End Region

    ''' <summary>
    ''' When DaliSifra is False, the key column is not copied and the key already held is kept.
    ''' </summary>
    Protected Overrides Sub Smesti(ByVal sqlRead As SqlDataReader, ByVal DaliSifra As Boolean)
        Try
            If DaliSifra Then bSif_RabMesto = Convert.ToString(sqlRead.Item("Sif_RabMesto")).Trim
            bIme_RabMesto = Convert.ToString(sqlRead.Item("Ime_RabMesto")).Trim
            bKoef_Sloz = Konv.ObjVoDec(sqlRead.Item("Koef_Sloz"))
            bSif_StrSprema = Convert.ToString(sqlRead.Item("Sif_StrSprema")).Trim
            bBr_Boda = Konv.ObjVoDec(sqlRead.Item("Br_Boda"))
            bProc_BenStaz = Konv.ObjVoDec(sqlRead.Item("Proc_BenStaz"))
            bMes_BenStaz = Convert.ToString(sqlRead.Item("Mes_BenStaz")).Trim
            bDen_GodOdm = Convert.ToString(sqlRead.Item("Den_GodOdm")).Trim
            bMes_SistPregl = Convert.ToString(sqlRead.Item("Mes_SistPregl")).Trim
            bOpis = Convert.ToString(sqlRead.Item("Opis")).Trim

            ' The Ime_StrSprema column is read only when ImeBridanoSifra is set, which matches the
            ' @ImeBridanoSifra flag sent at load. Otherwise the name is cleared so a name from an
            ' earlier record does not linger.
            If ImeBridanoSifra Then
                bImeStrSpr = Konv.ObjVoStr(sqlRead.Item("Ime_StrSprema"))
            Else
                Me.PrazniTugiSifri()
            End If

        Catch ex As Exception
            MsgBox(ex.Message & ex.Source & ex.GetBaseException.ToString)
        End Try
    End Sub

    Private Sub SmestiBarKodovi(ByVal sqlReadbark As SqlDataReader)

    End Sub

#Region " Public Properties "
    Public ReadOnly Property Sif_RabMesto() As String
        Get
            Return bSif_RabMesto
        End Get
    End Property

    Public Property Ime_RabMesto() As String
        Get
            Return bIme_RabMesto
        End Get
        Set(ByVal Value As String)
            ' The value is trimmed before the comparison, so " Ime" and "Ime" count as equal and
            ' do not trigger ObrabCepnat.
            Dim VrNov As String = Trim(Value)
            If VrNov <> bIme_RabMesto Then
                bIme_RabMesto = VrNov
                Call ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property Sif_StrSprema() As String
        Get
            Return bSif_StrSprema
        End Get
        Set(ByVal Value As String)
            Dim VrNov As String = Trim(Value)
            If VrNov <> bSif_StrSprema Then
                bSif_StrSprema = VrNov
                Call ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property Mes_BenStaz() As String
        Get
            Return bMes_BenStaz
        End Get
        Set(ByVal Value As String)
            Dim VrNov As String = Trim(Value)
            If VrNov <> bMes_BenStaz Then
                bMes_BenStaz = VrNov
                Call ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property Den_GodOdm() As String
        Get
            Return bDen_GodOdm
        End Get
        Set(ByVal Value As String)
            Dim VrNov As String = Trim(Value)
            If VrNov <> bDen_GodOdm Then
                bDen_GodOdm = VrNov
                Call ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property Mes_SistPregl() As String
        Get
            Return bMes_SistPregl
        End Get
        Set(ByVal Value As String)
            Dim VrNov As String = Trim(Value)
            If VrNov <> bMes_SistPregl Then
                bMes_SistPregl = VrNov
                Call ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property Koef_Sloz() As Decimal
        Get
            Return bKoef_Sloz
        End Get
        Set(ByVal Value As Decimal)
            ' The decimal setters compare values exactly, so assigning the same number again does
            ' not call ObrabCepnat.
            If Value <> bKoef_Sloz Then
                bKoef_Sloz = Value
                Call ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property Br_Boda() As Decimal
        Get
            Return bBr_Boda
        End Get
        Set(ByVal Value As Decimal)
            If Value <> bBr_Boda Then
                bBr_Boda = Value
                Call ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property Proc_BenStaz() As Decimal
        Get
            Return bProc_BenStaz
        End Get
        Set(ByVal Value As Decimal)
            If Value <> bProc_BenStaz Then
                bProc_BenStaz = Value
                Call ObrabCepnat(True)
            End If
        End Set
    End Property


    Public Property Opis() As String
        Get
            Return bOpis
        End Get
        Set(ByVal Value As String)
            ' Unlike the other text setters, Opis is stored untrimmed, so a change in surrounding
            ' spaces alone counts as a change.
            If Value <> bOpis Then
                bOpis = Value
                Call ObrabCepnat(True)
            End If
        End Set
    End Property


    ''' <summary>
    ''' This property has no setter; its value comes only from Smesti and is empty when
    ''' ImeBridanoSifra was not set at load.
    ''' </summary>
    Public ReadOnly Property Ime_StrSprema() As String
        Get
            Return bImeStrSpr
        End Get
    End Property
#End Region

End Class
