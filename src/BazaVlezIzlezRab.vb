''' <summary>
''' Holds one record keyed by Sifra_Rab and Datum, with Kod and So_Ured as its data, and fills
''' stored-procedure commands from those fields through the base class's parameter hooks. Setting
''' Sifra_Rab or Datum reloads the record through SebePodigni once the key is complete. Setting Kod
''' or So_Ured trims the value and calls ObrabCepnat(True) only when it actually changed.
''' ParamPodigni takes the key either from the fields or from pSifra_Rab/pDatum, which only the
''' public Podigni overload fills before it passes False. DodeliOdObj is raised after every load and
''' after DrugoReset.
''' </summary>
Public Class BazaVlezIzlezRab
    Inherits BazaOpstObj

    Public Event DodeliOdObj()

    Private bSifra_Rab As String
    Private bKod As String
    Private bSo_Ured As String
    Private bDatum As Date
    ''' <summary>
    ''' Key given to the public Podigni overload, kept apart from bSifra_Rab/bDatum so a lookup by
    ''' parameter does not overwrite the current key first.
    ''' </summary>
    Private pSifra_Rab As String 'Parametri
    Private pDatum As Date 'Parametri

    Private tImeRab As String

    Public Overrides Function InternoIme() As String
        Return "VlezIzlezRab"
    End Function

    Protected Overrides Sub KlucReset()
        bSifra_Rab = ""
        ' A reset key gets the current date and time of day, not midnight, so Datum is never empty
        ' and only Sifra_Rab decides completeness.
        bDatum = DateTime.Now
    End Sub

    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        bSifra_Rab = Sifra
    End Sub

    Public Overrides Sub DrugoReset()
        bKod = ""
        bSo_Ured = ""
        ' Raised after clearing so listeners read the emptied Kod and So_Ured.
        RaiseEvent DodeliOdObj()
    End Sub

    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub

    Protected Overrides Sub ParamNov(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajVlezIzlezRab"
            ParamOpst(MojCmd)
        End With
    End Sub

    Protected Overrides Sub ParamIzm(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            ' Only the command text is set here. Parameters already on MojCmd are neither cleared
            ' nor added.
            .CommandText = "pl_ZacuvajNisto"
        End With
    End Sub

    Protected Sub ParamOpst(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            ' Cleared first so reusing one command does not duplicate parameters. The key goes in
            ' first, then the data. An empty Kod or So_Ured is sent as DBNull, for example ""
            ' gives NULL and "A1" gives "A1".
            .Parameters.Clear()
            ParamKluc(MojCmd)
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Kod", IIf(bKod = "", DBNull.Value, bKod)))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@So_Ured", IIf(bSo_Ured = "", DBNull.Value, bSo_Ured)))
        End With
    End Sub

    Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajNisto"
        End With
    End Sub

    ''' <summary>
    '''   Vraka true ako momentalnite vrednosti vo memorija zadovoluvaat
    '''   ogranuvanja na tabelata.
    ''' </summary>
    Public Overloads Overrides Function VoRed(ByRef NasaGreska As Greski, _
                                ByVal cnTek As SqlClient.SqlConnection) As Boolean
        Dim imaNevneseno As Boolean = False
        Dim tNev As String = modPrv.resTek.GetString("nevneseno")
        Dim tPole As String = modPrv.resTek.GetString("pole")
        Dim sPpol As String = ""

        ' An undefined object fails before any field is checked.
        If eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = "Nedefiniran"
            Return False
        End If

        If bSifra_Rab = "" Then
            sPpol = modPrv.resTek.GetString("m-sifrab")
            imaNevneseno = True
        End If

        ' Only Sifra_Rab is required. The message joins the "nevneseno" and "pole" resources with
        ' the label of the missing field.
        If sPpol <> "" Or imaNevneseno Then
            NasaGreska.Poraka = tNev & tPole & sPpol
            Return False
        End If
        Return True
    End Function

    Protected Overloads Overrides Sub Smesti(ByVal sqlRead As SqlClient.SqlDataReader, _
                                            ByVal DaliSifra As Boolean)
        Try
            If DaliSifra Then
                ' Key columns are read only when DaliSifra is set. The code is trimmed so that it
                ' compares cleanly against "" in KompletenKluc.
                bSifra_Rab = Convert.ToString(sqlRead("Sifra_rab")).Trim
                bDatum = Convert.ToDateTime(sqlRead("Datum"))
            End If

            bKod = Convert.ToString(sqlRead("Kod")).Trim
            bSo_Ured = Convert.ToString(sqlRead("So_Ured")).Trim
            'Kraj informacii vo objektot
        Catch ex As Exception
            ' A read error is shown and swallowed, so fields assigned before the failing column
            ' keep their new values.
            MsgBox(ex.Message & ex.Source & ex.GetBaseException.ToString)
        End Try
    End Sub

    Protected Overrides Sub ParamPodigni(ByVal MojCmd As System.Data.SqlClient.SqlCommand, ByVal SebePodigni As Boolean)
        With MojCmd
            .CommandText = "pl_PodigniVlezIzlezRab"
            .Parameters.Clear()
            ' True keys the load on the current fields, False on the values stored by the public
            ' Podigni overload.
            If SebePodigni Then
                ParamKluc(MojCmd)
            Else
                ParamKluc_OdParam(MojCmd)
            End If
        End With
    End Sub

    Private Sub ParamKluc(ByVal MojCmd As System.Data.SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Sifra_Rab", bSifra_Rab))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Datum", bDatum))
        End With
    End Sub

    Private Sub ParamKluc_OdParam(ByVal MojCmd As System.Data.SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Sifra_Rab", pSifra_Rab))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Datum", pDatum))
        End With
    End Sub

    Public Overrides Function KompletenKluc(ByVal GledajBroj As Boolean) As Boolean
        ' GledajBroj is ignored. Datum always holds a value, so a non-empty Sifra_Rab alone makes
        ' the key complete.
        If bSifra_Rab = "" Then Return False
        Return True
    End Function

    Public Overloads Function Podigni(ByVal Sifra_rab As String, ByVal Datum As Date, _
                            ByVal OpcPostoi As PodigniOpcii, _
                            ByRef NasaGreska As Greski) As Boolean

        pSifra_Rab = Sifra_rab
        pDatum = Datum

        Dim dalira As Boolean = Podigni(False, OpcPostoi, NasaGreska)
        ' Raised whether or not the load succeeded.
        RaiseEvent DodeliOdObj()
        Return dalira
    End Function

    Private Function SebePodigni() As Boolean
        Dim dalira As Boolean = Podigni(True, PodigniOpcii.PostoiNepostoi, Nothing)
        RaiseEvent DodeliOdObj()
        Return dalira
    End Function

    Public Property Sifra_Rab() As String
        Get
            Return bSifra_Rab
        End Get
        Set(ByVal Value As String)
            bSifra_Rab = Value
            ' Setting a non-empty Sifra_Rab loads at once. Setting Datum while Sifra_Rab is ""
            ' loads nothing.
            If KompletenKluc(True) Then
                SebePodigni()
            End If
        End Set
    End Property

    Public Property Datum() As Date
        Get
            Return bDatum
        End Get
        Set(ByVal Value As Date)
            bDatum = Value
            If KompletenKluc(True) Then
                SebePodigni()
            End If
        End Set
    End Property

    Public Property Kod() As String
        Get
            Return bKod
        End Get
        Set(ByVal Value As String)
            ' Trimming before the comparison means "  X " over "X" counts as no change and does
            ' not call ObrabCepnat.
            Dim tempStr As String = Trim(Value)
            If tempStr <> bKod Then
                bKod = tempStr
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property So_Ured() As String
        Get
            Return bSo_Ured
        End Get
        Set(ByVal Value As String)
            Dim tempStr As String = Trim(Value)
            If tempStr <> bSo_Ured Then
                bSo_Ured = tempStr
                ObrabCepnat(True)
            End If
        End Set
    End Property
End Class
