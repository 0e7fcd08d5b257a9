''' <summary>
''' Holds one health-examination record for a worker, keyed by worker code and date, and maps it to
''' the pl_*ZdravPreglVrab stored procedures. Setting Sif_Rabot or Datum reloads the record through
''' SebePodigni whenever the worker code is non-empty. Setting any other field trims the value and
''' calls ObrabCepnat(True) only when the value actually changes. The public Podigni overload passes
''' its key through the p-fields, and ParamPodigni chooses between those and the current key. On
''' save, empty text fields go to the database as DBNull. Each load raises DodeliOdObj.
''' </summary>
Public Class BazaZdravPreglVrab
    Inherits BazaOpstObj
    Public Event DodeliOdObj()

    ''' <summary>
    ''' The b-prefixed fields hold the current record; bSif_Rabot and bDatum together form the key
    ''' sent by ParamKluc.
    ''' </summary>
    Private bSif_Rabot As String
    Private bTip_Pregl As String
    Private bSifra_Kup As String
    Private bRezultat_Opis As String
    Private bRezultat_Tip As String
    Private bZaklucok As String
    Private bDatum As Date

    ''' <summary>
    ''' Key requested through the public Podigni overload, kept apart from the current key; pDatum
    ''' starts at Today.
    ''' </summary>
    Private pSif_Rabot As String
    Private pDatum As Date = Today

    Overrides Function InternoIme() As String
        InternoIme = "ZdravPreglVrab"
    End Function
    Protected Overrides Sub KlucReset()
        bSif_Rabot = ""
        bDatum = Today
    End Sub
    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        bSif_Rabot = Sifra
    End Sub
    ''' <summary>
    ''' Clears only the non-key fields; the worker code and date survive a reset.
    ''' </summary>
    Overrides Sub DrugoReset()
        bTip_Pregl = ""
        bSifra_Kup = ""
        bRezultat_Opis = ""
        bRezultat_Tip = ""
        bZaklucok = ""
        RaiseEvent DodeliOdObj() 'za da si iscsti ekranot do kaj do kraj Broj ne staja
    End Sub
    Protected Overrides Sub DodatnoRaise() 'za popoliv
        RaiseEvent DodeliOdObj() 'so refreshiranjeto na Kluc ke se popolat dugmnjata
    End Sub
    Protected Overrides Sub ParamNov(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajZdravPreglVrab"
            ParamOpst(MojCmd)
        End With
    End Sub
    Protected Overrides Sub ParamIzm(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_IzmeniZdravPreglVrab"
            ParamOpst(MojCmd)
        End With
    End Sub
    ''' <summary>
    ''' Clears the parameters, adds the two key parameters, then adds the five data fields. Each
    ''' empty string becomes DBNull, so Tip_Pregl "" is stored as NULL while "A" is sent as "A".
    ''' </summary>
    Protected Sub ParamOpst(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Clear()
            ParamKluc(MojCmd)
            .Parameters.Add(New SqlClient.SqlParameter("@Tip_Pregl", IIf(bTip_Pregl = "", DBNull.Value, bTip_Pregl)))
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Kup", IIf(bSifra_Kup = "", DBNull.Value, bSifra_Kup)))
            .Parameters.Add(New SqlClient.SqlParameter("@Rezultat_Opis", IIf(bRezultat_Opis = "", DBNull.Value, bRezultat_Opis)))
            .Parameters.Add(New SqlClient.SqlParameter("@Rezultat_Tip", IIf(bRezultat_Tip = "", DBNull.Value, bRezultat_Tip)))
            .Parameters.Add(New SqlClient.SqlParameter("@Zaklucok", IIf(bZaklucok = "", DBNull.Value, bZaklucok)))
        End With
    End Sub
    Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_BrisiZdravPreglVrab"
            .Parameters.Clear()
            ParamKluc(MojCmd)
        End With
    End Sub

    ''' <summary>
    ''' An early Exit Function returns the default False. The check fails on an undefined state or
    ''' an empty worker code. In the second case the message joins the nevneseno, pole and m-sifrab
    ''' resource strings.
    ''' </summary>
    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlClient.SqlConnection) As Boolean
        'daliSreden klapa? dali desen? dali bukva po bukva...
        Dim Poraka As String = modPrv.resTek.GetString("nevneseno")
        Dim Porakata As String = modPrv.resTek.GetString("pole")
        Dim x As String = ""
        Dim Prazno As Boolean = False

        If eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = "Nedefiniran"
            Exit Function
        End If
        If bSif_Rabot = "" Then
            x = modPrv.resTek.GetString("m-sifrab")
            Prazno = True
        End If
        If x <> "" OrElse Prazno Then
            NasaGreska.Poraka = Poraka & Porakata & x
            Exit Function
        End If
        Return True
    End Function
    ''' <summary>
    ''' When DaliSifra is set, the key columns are read as well. Convert.ToString turns a NULL
    ''' column into "", which matches the DBNull sent for empty fields on save. A NULL Datum throws
    ''' inside the Try, so the message is shown and the fields after it keep their old values.
    ''' </summary>
    Protected Overrides Sub Smesti(ByVal sqlRead As SqlClient.SqlDataReader, ByVal DaliSifra As Boolean)
        Try
            If DaliSifra Then
                bSif_Rabot = Convert.ToString(sqlRead("Sif_Rabot")).Trim
                bDatum = Convert.ToDateTime(sqlRead("Datum"))
            End If
            bTip_Pregl = Convert.ToString(sqlRead("Tip_Pregl")).Trim
            bSifra_Kup = Convert.ToString(sqlRead("Sifra_Kup")).Trim
            bRezultat_Opis = Convert.ToString(sqlRead("Rezultat_Opis")).Trim
            bRezultat_Tip = Convert.ToString(sqlRead("Rezultat_Tip")).Trim
            bZaklucok = Convert.ToString(sqlRead("Zaklucok")).Trim
        Catch ex As Exception
            MsgBox(ex.Message & ex.Source & ex.GetBaseException.ToString)
        End Try
    End Sub

#Region " Parametri "
    ''' <summary>
    ''' SebePodigni True loads by the current b-key; False loads by the pSif_Rabot and pDatum values
    ''' set in the public Podigni overload.
    ''' </summary>
    Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlClient.SqlCommand, ByVal SebePodigni As Boolean)
        With MojCmd
            .CommandText = "pl_PodigniZdravPreglVrab"
            .Parameters.Clear()
            If SebePodigni Then
                ParamKluc(MojCmd)
            Else
                ParamKluc_OdParam(MojCmd)
            End If
        End With
    End Sub
    Private Sub ParamKluc(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Rabot", bSif_Rabot))
            .Parameters.Add(New SqlClient.SqlParameter("@Datum", bDatum))
        End With
    End Sub
    Private Sub ParamKluc_OdParam(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Rabot", pSif_Rabot))
            .Parameters.Add(New SqlClient.SqlParameter("@Datum", pDatum))
        End With
    End Sub
#End Region
    Public Overrides Function KompletenKluc(ByVal GledajBroj As Boolean) As Boolean
        If bSif_Rabot = "" Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Stores the requested key in the p-fields before calling the base Podigni with False, which
    ''' makes ParamPodigni use that key instead of the current one.
    ''' </summary>
    Public Overloads Function Podigni(ByVal Sif_Rabotot As String, ByVal Datum As DateTime, ByVal OpcPostoi As PodigniOpcii, ByRef NasaGreska As Greski) As Boolean
        pSif_Rabot = Sif_Rabotot
        pDatum = Datum
        Podigni = Podigni(False, OpcPostoi, NasaGreska)
        RaiseEvent DodeliOdObj() 'dodadov found#
    End Function
    ''' <summary>
    ''' Reloads by the current key. The error object it builds is discarded, so callers only see the
    ''' Boolean result.
    ''' </summary>
    Private Function SebePodigni() As Boolean
        Dim NasaGreska As New Greski
        SebePodigni = Podigni(True, PodigniOpcii.PostoiNepostoi, NasaGreska)
        RaiseEvent DodeliOdObj() 'dodadov found#
    End Function
    ''' <summary>
    ''' Any assignment reloads once the worker code is non-empty, even if the value is unchanged.
    ''' KompletenKluc ignores both GledajBroj and the date.
    ''' </summary>
    Property Sif_Rabot() As String
        Get
            Return bSif_Rabot
        End Get
        Set(ByVal Value As String)
            bSif_Rabot = Value
            If KompletenKluc(True) Then SebePodigni()
        End Set
    End Property

    ''' <summary>
    ''' With an empty worker code, the new date is only stored and no load happens.
    ''' </summary>
    Property Datum() As DateTime
        Get
            Return bDatum
        End Get
        Set(ByVal Value As DateTime)
            bDatum = Value
            If KompletenKluc(True) Then SebePodigni()
        End Set
    End Property

    ''' <summary>
    ''' The incoming value is trimmed before it is compared, so assigning "  X " over a stored "X"
    ''' counts as no change. The same pattern applies to the four setters below.
    ''' </summary>
    Property Tip_Pregl() As String
        Get
            Return bTip_Pregl
        End Get
        Set(ByVal Value As String)
            Dim TrimValue As String = Trim(Value)
            If TrimValue <> bTip_Pregl Then
                bTip_Pregl = TrimValue
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Property Sifra_Kup() As String
        Get
            Return bSifra_Kup
        End Get
        Set(ByVal Value As String)
            Dim TrimValue As String = Trim(Value)
            If TrimValue <> bSifra_Kup Then
                bSifra_Kup = TrimValue
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Property Rezultat_Opis() As String
        Get
            Return bRezultat_Opis
        End Get
        Set(ByVal Value As String)
            Dim TrimValue As String = Trim(Value)
            If TrimValue <> bRezultat_Opis Then
                bRezultat_Opis = TrimValue
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Property Rezultat_Tip() As String
        Get
            Return bRezultat_Tip
        End Get
        Set(ByVal Value As String)
            Dim TrimValue As String = Trim(Value)
            If TrimValue <> bRezultat_Tip Then
                bRezultat_Tip = TrimValue
                ObrabCepnat(True)
            End If
        End Set
    End Property
    Property Zaklucok() As String
        Get
            Return bZaklucok
        End Get
        Set(ByVal Value As String)
            Dim TrimValue As String = Trim(Value)
            If TrimValue <> bZaklucok Then
                bZaklucok = TrimValue
                ObrabCepnat(True)
            End If
        End Set
    End Property

End Class
