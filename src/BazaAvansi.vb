' Holds one advance record keyed by Sifra_Firma, Sif_Rabot, GodMes and Sif_Zadr, and gives the
' BazaOpstObj base the stored procedures and parameters to load, save, change and delete it. Once
' the key properties form a complete key, the record reloads itself from those b fields. The
' public Podigni instead loads by keys passed in and kept in the p fields. Saving sends either the
' gross or the net amount, chosen by Bruto_Neto. The overrides for new and changed records both
' hand the key to PresmAvans.ObrabotiAvansi, and loads and resets raise DodeliOdObj.
Option Strict On
Option Explicit On 

Imports System.Data.SqlClient

Public Class BazaAvansi
    Inherits BazaOpstObj

    ' Настани
    Public Event DodeliOdObj()

    ' Клучни полиња
    Private bSifra_Firma As String
    Private bSif_Rabot As String
    Private bSif_Zadr As String
    Private bGodMes As String


    ' Податоци
    Private bBrutoNeto As String ' b - B, n - N
    ''' <summary>
    ''' ParamDod writes only one of bIznosBruto and bIznosNeto; the other goes to the database as
    ''' NULL.
    ''' </summary>
    Private bIznosBruto As Decimal
    Private bProcent As Decimal
    Private bIznosNeto As Decimal

    ' За параметри
    Private pSifra_Firma As String
    ''' <summary>
    ''' These p fields hold the key passed to the public Podigni. They are read only when
    ''' ParamPodigni is told not to use the object's own key.
    ''' </summary>
    Private pSif_Rabot As String
    Private pSif_Zadr As String
    Private pGodMes As String

    ' Иннтерно име
    Public Overrides Function InternoIme() As String
        Return "Avansi"
    End Function

    ' Инаку, функции за работа
    Protected Overrides Sub KlucReset()
        bSifra_Firma = ""
        bSif_Rabot = ""
        bGodMes = ""
        bSif_Zadr = ""
    End Sub
    Public Overrides Sub DrugoReset()
        ' Assigning Nothing to a Decimal gives 0, so all three amounts read 0 after a reset.
        ' Bruto_Neto and the key fields keep their values.
        bIznosBruto = Nothing
        bIznosNeto = Nothing
        bProcent = Nothing
        RaiseEvent DodeliOdObj()
    End Sub

    Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlCommand, ByVal SebePodigni As Boolean)
        With MojCmd
            .CommandText = "pl_PodigniAvansi"
            .Parameters.Clear()

            ' True loads by the object's own b key fields, as SebePodigni does after a property
            ' change. False loads by the p fields set in the public Podigni, appended to the list
            ' cleared just above.
            If SebePodigni Then
                ParamOpst(MojCmd)
            Else
                ParamKluc_OdParam(MojCmd)
            End If
        End With
    End Sub
    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub
    Protected Overrides Function ZasebnaTransDodatnoNov() As Boolean
        ' Да додадеме Avansi во Pres_mak
        Dim bRez As Boolean
        bRez = False
        ' Uses the current key, and its Boolean result is returned unchanged, so a False from
        ' ObrabotiAvansi becomes this override's result.
        bRez = PresmAvans.ObrabotiAvansi(Me.bSifra_Firma, bSif_Rabot, bGodMes, bSif_Zadr)

        Return bRez
    End Function
    Protected Overrides Function ZasebnaTransDodatnoIzm() As Boolean
        ' Да додадеме Avansi во Pres_mak
        Dim bRez As Boolean
        bRez = False
        ' Same post-processing as for a new record.
        bRez = PresmAvans.ObrabotiAvansi(Me.bSifra_Firma, bSif_Rabot, bGodMes, bSif_Zadr)

        Return bRez
    End Function
    Protected Overrides Sub ParamNov(ByVal MojCmd As SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajAvansi"
            .Parameters.Clear()
            ParamOpst(MojCmd)
            ' Key parameters go first, because ParamOpst clears the list again; the amounts are
            ' added after them.
            ParamDod(MojCmd)

        End With
    End Sub
    Protected Overrides Sub ParamIzm(ByVal MojCmd As SqlCommand)
        With MojCmd
            .CommandText = "pl_IzmeniAvansi"
            .Parameters.Clear()
            ParamOpst(MojCmd)
            ParamDod(MojCmd)
        End With
    End Sub
    Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlCommand)
        With MojCmd
            .CommandText = "pl_BrisiAvansi"
            .Parameters.Clear()
            ParamKluc(MojCmd)
        End With
    End Sub
    ''' <summary>
    ''' Public route to the base ObrabCepnat with True, for callers outside the class hierarchy.
    ''' </summary>
    Public Sub ForsCepnat()
        ObrabCepnat(True)
    End Sub

    Protected Sub ParamOpst(ByVal MojCmd As SqlCommand)
        With MojCmd
            .Parameters.Clear()

            .Parameters.Add(New SqlParameter("@Sifra_Firma", bSifra_Firma))
            .Parameters.Add(New SqlParameter("@Sif_Rabot", bSif_Rabot))
            .Parameters.Add(New SqlParameter("@GodMes", bGodMes))
            .Parameters.Add(New SqlParameter("@Sif_Zadr", bSif_Zadr))
        End With
    End Sub
    Protected Sub ParamDod(ByVal MojCmd As SqlCommand)

        With MojCmd
            ' Only an exact "N" selects net. With "N" and IznosNeto 30000, 30000 goes to
            ' @Iznos_Neto and @Iznos_Bruto is NULL. With "B", Nothing or lowercase "n", IznosBruto
            ' is sent and @Iznos_Neto is NULL. @Procent is sent in every case.
            If bBrutoNeto = "N" Then
                .Parameters.Add(New SqlParameter("@Iznos_Bruto", DBNull.Value))
                .Parameters.Add(New SqlParameter("@Iznos_Neto", bIznosNeto))
            Else
                .Parameters.Add(New SqlParameter("@Iznos_Bruto", bIznosBruto))
                .Parameters.Add(New SqlParameter("@Iznos_Neto", DBNull.Value))
            End If
            .Parameters.Add(New SqlParameter("@Procent", bProcent))
        End With


    End Sub
    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlConnection) As Boolean
        Dim msgNev As String = resTek.GetString("nevneseno")
        Dim msgPole As String = resTek.GetString("pole")
        Dim msgChk As String

        msgChk = ""
        ' An object in the Nedefiniran state fails at once with that fixed text rather than a
        ' resource message.
        If eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = "Nedefiniran"
            Return False
        End If
        ' Reports only the first missing field, checked in the order Sifra_Firma, Sif_Zadr,
        ' Sif_Rabot. GodMes is not checked here, although KompletenKluc requires it.
        If bSifra_Firma = "" Then
            msgChk = resTek.GetString("m-siffirma")
        ElseIf bSif_Zadr = "" Then
            msgChk = resTek.GetString("m-sifzadr")
        ElseIf bSif_Rabot = "" Then
            msgChk = resTek.GetString("m-sifrab")
        End If
     
        If msgChk <> "" Then
            NasaGreska.Poraka = msgNev & msgPole & msgChk
            Return False
        End If
        Return True
    End Function
    Protected Overrides Sub Smesti(ByVal sqlRead As SqlDataReader, ByVal DaliSifra As Boolean)
        ' Локална промелива
        Dim i As Integer = -1

        Try
            ' When DaliSifra is False, the current key stays as it is and only the amounts and
            ' Bruto_Neto come from the row.
            If DaliSifra Then
                bSifra_Firma = Convert.ToString(sqlRead("Sifra_Firma"))
                bSif_Rabot = Convert.ToString(sqlRead("Sif_Rabot"))
                bGodMes = Convert.ToString(sqlRead("GodMes"))
                bSif_Zadr = Convert.ToString(sqlRead("sif_Zadr"))
            End If
            ' The gross amount comes from column "Iznos", the gross/net choice the advance was
            ' entered with from "Bruto_Neto". If a column is missing, the error is shown in a message
            ' box and the fields assigned before it keep their new values.
            bIznosBruto = Konv.ObjVoDec(sqlRead("Iznos"))
            bIznosNeto = Konv.ObjVoDec(sqlRead("Iznos_Neto"))
            bProcent = Konv.ObjVoDec(sqlRead("Procent"))
            bBrutoNeto = Konv.ObjVoStr(sqlRead("Bruto_Neto"))

        Catch ex As Exception
            MsgBox(ex.Message & ex.Source & ex.GetBaseException().ToString)
        End Try
    End Sub
    ' Параметри
    Private Sub ParamKluc(ByVal MojCmd As SqlCommand)
        ' Adds parameters without clearing, so the caller clears the list first, as ParamBrisi
        ' does.
        With MojCmd
            .Parameters.Add(New SqlParameter("@Sif_Rabot", bSif_Rabot))
            .Parameters.Add(New SqlParameter("@Sifra_Firma", bSifra_Firma))
            .Parameters.Add(New SqlParameter("@GodMes", bGodMes))
            .Parameters.Add(New SqlParameter("@Sif_Zadr", bSif_Zadr))
        End With
    End Sub
    Private Sub ParamKluc_OdParam(ByVal MojCmd As SqlCommand)
        With MojCmd
            .Parameters.Add(New SqlParameter("@Sif_Rabot", pSif_Rabot))
            .Parameters.Add(New SqlParameter("@Sifra_Firma", pSifra_Firma))
            .Parameters.Add(New SqlParameter("@GodMes", pGodMes))
            .Parameters.Add(New SqlParameter("@Sif_Zadr", pSif_Zadr))
        End With
    End Sub
    Public Overrides Function KompletenKluc(ByVal GledajBroj As Boolean) As Boolean
        ' Every key field must be non-empty, and GledajBroj is ignored. Or evaluates all four
        ' comparisons, which is harmless for plain string tests.
        If bSifra_Firma = "" Or bSif_Rabot = "" Or _
           bSif_Zadr = "" Or bGodMes = "" Then Return False
        Return True
    End Function
    ' Property Procedures
    '  ПОДИГНИ
    Public Overloads Function Podigni(ByVal Sifra_Firma As String, ByVal Sif_Rabot As String, _
          ByVal GodMes As String, ByVal Sif_Zadr As String, _
           ByVal OpcPostoi As PodigniOpcii, ByRef NasaGreska As Greski) As Boolean
        ' The p fields are filled before loading so that the False branch of ParamPodigni can read
        ' them. DodeliOdObj is raised after the load whether it succeeded or not.
        pSifra_Firma = Sifra_Firma
        pGodMes = GodMes
        pSif_Rabot = Sif_Rabot
        pSif_Zadr = Sif_Zadr

        ' Промена во сифра или код
        Podigni = Podigni(False, OpcPostoi, NasaGreska)

        ' Јави го настанот
        RaiseEvent DodeliOdObj()
    End Function
    ''' <summary>
    ''' Loads by the object's own key with PostoiNepostoi. The error details in the local NasaGreska
    ''' are discarded and only the Boolean is returned.
    ''' </summary>
    Private Function SebePodigni() As Boolean
        Dim NasaGreska As Greski

        ' Промена во сифра или код
        SebePodigni = Podigni(True, PodigniOpcii.PostoiNepostoi, NasaGreska)

        ' Јави го настанот
        RaiseEvent DodeliOdObj()
    End Function
    '   Sifra_Firma()
    '
    Public Property Sifra_Firma() As String
        Get
            Return bSifra_Firma
        End Get
        Set(ByVal Value As String)
            bSifra_Firma = Value.Trim
            ' Each key setter except GodMes reloads once the key is complete. If GodMes is set
            ' first and then Sifra_Firma, Sif_Zadr and Sif_Rabot, only the last assignment loads.
            ' If GodMes is set last, nothing loads until another key field is assigned.
            If KompletenKluc(True) Then SebePodigni()
        End Set
    End Property
    '   Sif_Zadr()
    '
    Public Property Sif_Zadr() As String
        Get
            Return bSif_Zadr
        End Get
        Set(ByVal Value As String)
            bSif_Zadr = Value.Trim

            If KompletenKluc(True) Then SebePodigni()
        End Set
    End Property
    '  Sif_Rabot()
    '
    Public Property Sif_Rabot() As String
        Get
            Return bSif_Rabot
        End Get
        Set(ByVal Value As String)
            bSif_Rabot = Value.Trim
            If KompletenKluc(True) Then SebePodigni()
        End Set
    End Property
    '
    Public Property GodMes() As String
        Get
            Return bGodMes
        End Get
        Set(ByVal Value As String)
            ' Changing GodMes never triggers a load, even when it completes the key.
            bGodMes = Value.Trim
        End Set
    End Property
    'IznosBruto()
    Public Property IznosBruto() As Decimal
        Get
            Return bIznosBruto
        End Get
        Set(ByVal Value As Decimal)
            bIznosBruto = Value
        End Set
    End Property
    'IznosNeto()
    Public Property IznosNeto() As Decimal
        Get
            Return bIznosNeto
        End Get
        Set(ByVal Value As Decimal)
            bIznosNeto = Value
        End Set
    End Property
    'Procent()
    Public Property Procent() As Decimal
        Get
            Return bProcent
        End Get
        Set(ByVal Value As Decimal)
            bProcent = Value
        End Set
    End Property
    ''' <summary>
    ''' ParamDod reads this value, and only "N" means net.
    ''' </summary>
    Public Property Bruto_Neto() As String
        Get
            Return bBrutoNeto
        End Get
        Set(ByVal Value As String)
            bBrutoNeto = Value
        End Set
    End Property

End Class
