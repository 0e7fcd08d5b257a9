' Holds one row keyed by the four strings Sifra_Firma, Sif_Rabot, GodMes and Sif_Isplata, and
' gives the base class BazaOpstObj the stored procedure names and parameters it needs to load,
' insert, update and delete that row. Setting Sifra_Firma, Sif_Rabot or Sif_Isplata reloads the
' row through SebePodigni once all four key fields are non-empty. Setting a non-key value calls
' ObrabCepnat(True) instead. Both ZasebnaTransDodatno overrides pass the current key to
' PresmAvans.ObrabotiDrIsplati. DodeliOdObj is raised after resets and loads so listeners can
' re-read the properties.
Option Strict On
Imports System.Data.SqlClient

Public Class BazaDrIsplati
    Inherits BazaOpstObj


    ''' <summary>
    ''' Carries no data, so handlers read the properties. It is raised by DrugoReset, DodatnoRaise,
    ''' SebePodigni and the public Podigni overload.
    ''' </summary>
    Public Event DodeliOdObj()

    ''' <summary>
    ''' The b-prefixed fields hold the current row. The four key fields among them are what
    ''' ParamOpst and ParamKluc send.
    ''' </summary>
    Private bSifra_Firma As String
    Private bSif_Rabot As String
    Private bSif_Isplata As String
    Private bGodMes As String
    ''' <summary>
    ''' Decides in ParamDod which of the two amounts is stored. Neither reset clears it and Smesti
    ''' does not read it, so it keeps whatever was last set through Bruto_Neto.
    ''' </summary>
    Private bBrutoNeto As String
    Private bSifra_Oe As String
    Private bSif_Progr As String


    Private bIznosBruto As Decimal
    Private bIznosNeto As Decimal
    Private bDanOsl As Decimal


    ''' <summary>
    ''' The p-prefixed fields hold the key passed to the public Podigni overload. ParamKluc_OdParam
    ''' sends them instead of the b-prefixed key.
    ''' </summary>
    Private pSifra_Firma As String
    Private pSif_Rabot As String
    Private pSif_Isplata As String
    Private pGodMes As String

    ''' <summary>
    ''' A display-only name with no setter. Smesti fills it when ImeBridanoSifra is set and blanks
    ''' it otherwise.
    ''' </summary>
    Private tIme_Progr As String


    Public Overrides Function InternoIme() As String
        Return "Isplati"
    End Function

    ''' <summary>
    ''' Clears only the four key parts. Amounts and the program code are cleared by DrugoReset.
    ''' </summary>
    Protected Overrides Sub KlucReset()
        bSifra_Firma = ""
        bSif_Rabot = ""
        bGodMes = ""
        bSif_Isplata = ""
    End Sub


    ''' <summary>
    ''' Zeroes both amounts and the day count, blanks the program code and its name, then notifies
    ''' listeners. bSifra_Oe and bBrutoNeto are left as they were.
    ''' </summary>
    Public Overrides Sub DrugoReset()
        bIznosBruto = 0
        bIznosNeto = 0
        bDanOsl = 0
        bSif_Progr = ""
        PrazniTugiSifri()
        RaiseEvent DodeliOdObj()
    End Sub
    Private Sub PrazniTugiSifri()
        tIme_Progr = ""
    End Sub
    ''' <summary>
    ''' When SebePodigni is True the load uses the object's own key through ParamOpst. Otherwise it
    ''' uses the p-prefixed key. Both paths send the same four parameter names.
    ''' </summary>
    Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlCommand, ByVal SebePodigni As Boolean)
        With MojCmd
            .CommandText = "pl_PodigniDrIsplati"
            .Parameters.Clear()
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

    ''' <summary>
    ''' The result is exactly what ObrabotiDrIsplati returns for the current key. The earlier False
    ''' is always overwritten.
    ''' </summary>
    Protected Overrides Function ZasebnaTransDodatnoNov() As Boolean
        Dim res As Boolean
        res = False
        res = PresmAvans.ObrabotiDrIsplati(bSifra_Firma, bSif_Rabot, bGodMes, bSif_Isplata)
        Return res

    End Function

    ''' <summary>
    ''' Runs the same call as the insert path, so inserts and updates get identical follow-up
    ''' processing.
    ''' </summary>
    Protected Overrides Function ZasebnaTransDodatnoIzm() As Boolean
        Dim res As Boolean
        res = False
        res = PresmAvans.ObrabotiDrIsplati(bSifra_Firma, bSif_Rabot, bGodMes, bSif_Isplata)
        Return res

    End Function


    ''' <summary>
    ''' Insert and update send the same parameter set: the four key values from ParamOpst followed
    ''' by the values from ParamDod.
    ''' </summary>
    Protected Overrides Sub ParamNov(ByVal MojCmd As SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajDrIsplati"
            .Parameters.Clear()

            ParamOpst(MojCmd)
            ParamDod(MojCmd)
        End With
    End Sub

    Protected Overrides Sub ParamIzm(ByVal MojCmd As SqlCommand)
        With MojCmd
            .CommandText = "pl_IzmeniDrIsplati"
            .Parameters.Clear()

            ParamOpst(MojCmd)
            ParamDod(MojCmd)
        End With
    End Sub


    ''' <summary>
    ''' A delete needs only the key, so ParamDod is not called.
    ''' </summary>
    Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlCommand)
        With MojCmd
            .CommandText = "pl_BrisiDrIsplati"
            .Parameters.Clear()

            ParamKluc(MojCmd)
        End With
    End Sub

    Public Sub ForsCepnat()
        ObrabCepnat(True)
    End Sub


    ''' <summary>
    ''' Clears the parameter list itself, so it must run before ParamDod, which only appends.
    ''' </summary>
    Protected Sub ParamOpst(ByVal MojCmd As SqlCommand)
        With MojCmd
            .Parameters.Clear()
            .Parameters.Add(New SqlParameter("@Sifra_Firma", bSifra_Firma))
            .Parameters.Add(New SqlParameter("@Sif_Rabot", bSif_Rabot))
            .Parameters.Add(New SqlParameter("@GodMes", bGodMes))
            .Parameters.Add(New SqlParameter("@Sif_Isplata", bSif_Isplata))
        End With
    End Sub

    Protected Sub ParamDod(ByVal MojCmd As SqlCommand)
        With MojCmd

            .Parameters.Add(New SqlParameter("@Sifra_Oe", bSifra_Oe))
            ' An empty program code is stored as NULL rather than as an empty string.
            .Parameters.Add(New SqlParameter("@Sif_Progr", IIf(bSif_Progr = "", DBNull.Value, bSif_Progr)))

            ' Only one amount is stored and the other goes as NULL. For example, with bBrutoNeto
            ' "N" and IznosNeto 1500, @Iznos_Bruto is NULL and @Iznos_Neto is 1500. Any other
            ' value, including an unset one, sends the gross amount and a NULL net.
            If bBrutoNeto = "N" Then
                .Parameters.Add(New SqlParameter("@Iznos_Bruto", DBNull.Value))
                .Parameters.Add(New SqlParameter("@Iznos_Neto", bIznosNeto))
            Else
                .Parameters.Add(New SqlParameter("@Iznos_Bruto", bIznosBruto))
                .Parameters.Add(New SqlParameter("@Iznos_Neto", DBNull.Value))
            End If

            .Parameters.Add(New SqlParameter("@Dan_Osl", bDanOsl))

        End With
    End Sub
    ''' <summary>
    ''' Fails on an undefined state, then checks the key parts in the order firm, payment, worker
    ''' and reports only the first empty one. For example, a firm of "01" with an empty payment and
    ''' worker reports m-sifispl. GodMes is not checked here.
    ''' </summary>
    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As System.Data.SqlClient.SqlConnection) As Boolean

        Dim sLok As String = modPrv.resTek.GetString("nevneseno")
        Dim sPole As String = modPrv.resTek.GetString("pole")

        Dim ImaGreska As String
        ImaGreska = ""

        If eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = ("Nedefiniran")
            Return False
        End If

        If bSifra_Firma = "" Then
            ImaGreska = modPrv.resTek.GetString("m-siffirma")
        ElseIf bSif_Isplata = "" Then
            ImaGreska = modPrv.resTek.GetString("m-sifispl")
        ElseIf bSif_Rabot = "" Then
            ImaGreska = modPrv.resTek.GetString("m-sifrab")
        End If


        If ImaGreska <> "" Then
            NasaGreska.Poraka = (sLok & sPole & ImaGreska)
            Return False
        End If

        Return True

    End Function
    ''' <summary>
    ''' When DaliSifra is True the key is overwritten from the row as well. Any exception is shown
    ''' in a message box and swallowed, so columns read before the failing one keep their new
    ''' values.
    ''' </summary>
    Protected Overrides Sub Smesti(ByVal sqlRead As SqlClient.SqlDataReader, ByVal DaliSifra As Boolean)

        Dim kolona As Integer = -1
        Try
            If DaliSifra Then
                bSifra_Firma = Convert.ToString(sqlRead("Sifra_Firma"))
                bSif_Rabot = Convert.ToString(sqlRead("Sif_Rabot"))
                bGodMes = Convert.ToString(sqlRead("GodMes"))
                bSif_Isplata = Convert.ToString(sqlRead("Sif_Isplata"))
            End If
            bSifra_Oe = Convert.ToString(sqlRead("Sifra_Oe"))
            bSif_Progr = Konv.ObjVoStr(sqlRead("Sif_Progr")).Trim
            bIznosNeto = Konv.ObjVoDec(sqlRead("Iznos_Neto"))
            bIznosBruto = Konv.ObjVoDec(sqlRead("Iznos_Bruto"))
            ' The column name is spelled Dan_OSl here. SqlDataReader name lookup falls back to a
            ' case-insensitive match, so it still finds the column when the case differs.
            bDanOsl = Konv.ObjVoDec(sqlRead("Dan_OSl"))


            ' The program name is read only when ImeBridanoSifra is set. Otherwise it is blanked, so
            ' no name from an earlier row remains.
            If ImeBridanoSifra Then
                tIme_Progr = Konv.ObjVoStr(sqlRead("Ime_Progr"))
            Else
                PrazniTugiSifri()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & ex.Source & ex.GetBaseException.ToString)
        End Try

    End Sub


    ''' <summary>
    ''' Sends the same names as ParamOpst in a different order. Stored procedure parameters are
    ''' bound by name, so the order does not matter.
    ''' </summary>
    Private Sub ParamKluc(ByVal MojCmd As SqlCommand)
        With MojCmd
            .Parameters.Add(New SqlParameter("@Sif_Rabot", bSif_Rabot))
            .Parameters.Add(New SqlParameter("@Sifra_Firma", bSifra_Firma))
            .Parameters.Add(New SqlParameter("@GodMes", bGodMes))
            .Parameters.Add(New SqlParameter("@Sif_Isplata", bSif_Isplata))
        End With
    End Sub

    Private Sub ParamKluc_OdParam(ByVal MojCmd As SqlCommand)
        With MojCmd
            .Parameters.Add(New SqlParameter("@Sif_Rabot", pSif_Rabot))
            .Parameters.Add(New SqlParameter("@Sifra_Firma", pSifra_Firma))
            .Parameters.Add(New SqlParameter("@GodMes", pGodMes))
            .Parameters.Add(New SqlParameter("@Sif_Isplata", pSif_Isplata))
        End With
    End Sub

    ''' <summary>
    ''' GledajBroj is ignored. All four key parts must be non-empty for the key to count as
    ''' complete.
    ''' </summary>
    Public Overrides Function KompletenKluc(ByVal GledajBroj As Boolean) As Boolean
        If bSifra_Firma = "" Or bSif_Rabot = "" Or bSif_Isplata = "" Or bGodMes = "" Then Return False
        Return True

    End Function

    ''' <summary>
    ''' Sif_Zadr becomes the payment key. The load runs from the p-prefixed fields with SebePodigni
    ''' False, listeners are notified, and the result is the base Podigni result.
    ''' </summary>
    Public Overloads Function Podigni(ByVal Sifra_Firma As String, ByVal Sif_Rabot As String, ByVal GodMes As String, ByVal Sif_Zadr As String, ByVal OpcPostoi As PodigniOpcii, ByRef NasaGreska As Greski) As Boolean
        pSifra_Firma = Sifra_Firma
        pGodMes = GodMes
        pSif_Rabot = Sif_Rabot
        pSif_Isplata = Sif_Zadr
        Podigni = Podigni(False, OpcPostoi, NasaGreska)
        RaiseEvent DodeliOdObj()
    End Function

    ''' <summary>
    ''' Reloads from the object's own key with PostoiNepostoi. The error object is local and
    ''' discarded, so callers see only the Boolean.
    ''' </summary>
    Private Function SebePodigni() As Boolean
        Dim NasaGreska As New Greski
        Dim res As Boolean

        res = Podigni(True, PodigniOpcii.PostoiNepostoi, NasaGreska)

        RaiseEvent DodeliOdObj()

        Return res

    End Function


#Region "Properties"

    ''' <summary>
    ''' Stores the trimmed value and reloads once the key is complete.
    ''' </summary>
    Public Property Sifra_Firma() As String
        Get
            Return bSifra_Firma
        End Get
        Set(ByVal Value As String)
            bSifra_Firma = Value.Trim
            If KompletenKluc(True) Then
                SebePodigni()
            End If
        End Set
    End Property

    ''' <summary>
    ''' The unit is not a key part: setting it marks the row changed and does not reload.
    ''' </summary>
    Public Property Sifra_Oe() As String
        Get
            Return bSifra_Oe
        End Get
        Set(ByVal Value As String)
            bSifra_Oe = Value.Trim
            ObrabCepnat(True)
        End Set
    End Property


    ''' <summary>
    ''' For example, with the firm, worker and GodMes already set, assigning " 5 " stores "5" and
    ''' loads that row.
    ''' </summary>
    Public Property Sif_Isplata() As String
        Get
            Return bSif_Isplata
        End Get
        Set(ByVal Value As String)
            bSif_Isplata = Value.Trim
            If KompletenKluc(True) Then
                SebePodigni()
            End If
        End Set
    End Property

    Public Property Sif_Rabot() As String
        Get
            Return bSif_Rabot
        End Get
        Set(ByVal Value As String)
            bSif_Rabot = Value.Trim
            If KompletenKluc(True) Then
                SebePodigni()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Unlike the other key parts, this setter only stores the value and never reloads. It must be
    ''' set before the last of the other three for their setters to trigger a load.
    ''' </summary>
    Public Property GodMes() As String
        Get
            Return bGodMes
        End Get
        Set(ByVal Value As String)
            bGodMes = Value.Trim
        End Set
    End Property
    ''' <summary>
    ''' Each assignment marks the row changed, even when the value is the same.
    ''' </summary>
    Public Property IznosBruto() As Decimal
        Get
            Return bIznosBruto
        End Get
        Set(ByVal Value As Decimal)
            bIznosBruto = Value
            ObrabCepnat(True)
        End Set
    End Property

    Public Property IznosNeto() As Decimal
        Get
            Return bIznosNeto
        End Get
        Set(ByVal Value As Decimal)
            bIznosNeto = Value
            ObrabCepnat(True)
        End Set
    End Property
    ''' <summary>
    ''' The value is not trimmed, and only an exact "N" selects the net amount in ParamDod.
    ''' </summary>
    Public Property Bruto_Neto() As String
        Get
            Return bBrutoNeto
        End Get
        Set(ByVal Value As String)
            bBrutoNeto = Value
            ObrabCepnat(True)
        End Set
    End Property

    Public Property Dan_Osl() As Decimal
        Get
            Return bDanOsl
        End Get
        Set(ByVal Value As Decimal)
            bDanOsl = Value
            ObrabCepnat(True)
        End Set
    End Property

    ''' <summary>
    ''' Marks the row changed only when the trimmed value actually differs, unlike the amount
    ''' setters.
    ''' </summary>
    Public Property Sif_Progr() As String
        Get
            Return bSif_Progr
        End Get
        Set(ByVal Value As String)
            Dim nVal As String
            nVal = Trim(Value)
            If nVal <> bSif_Progr Then
                bSif_Progr = nVal
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public ReadOnly Property ImeProgr() As String
        Get
            Return tIme_Progr
        End Get
    End Property

#End Region

End Class
