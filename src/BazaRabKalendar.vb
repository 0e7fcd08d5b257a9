' Keeps one working-calendar entry keyed by a date, with a single text value Sto, and maps it to
' the pl_*RabKalendar stored procedures. The key starts as the current time and KlucReset sets it
' back to that. A load uses either bDatum (the self-reload triggered by setting Datum) or pDatum,
' which the public Podigni overload stores first. Both load paths raise DodeliOdObj afterwards.
' VoRed rejects a blank Sto.
Option Strict On
Option Explicit On 

Public Class BazaRabKalendar
    Inherits BazaOpstObj

    Public Event DodeliOdObj()

    Private bDatum As Date = Date.Now
    Private bSto As String
    '
    Private pDatum As Date

    Public Overrides Function InternoIme() As String
        Return "RabKalendar"
    End Function

    Protected Overrides Sub KlucReset()
        bDatum = Date.Now
    End Sub
    ''' <summary>
    ''' The string key is ignored, so the date changes only through Datum, Smesti or KlucReset.
    ''' </summary>
    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
    End Sub
    Public Overrides Sub DrugoReset()
        'Ako ima nesto vo stil bKcMnozitel as String = "" tuka se pravi
        bSto = ""
    End Sub
    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub
    Protected Overrides Sub ParamNov(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajRabKalendar"
            ParamOpst(MojCmd)
        End With
    End Sub
    Protected Overrides Sub ParamIzm(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_IzmeniRabKalendar"
            ParamOpst(MojCmd)
        End With
    End Sub
    ''' <summary>
    ''' The key goes first, and an empty Sto is sent as DBNull.
    ''' </summary>
    Protected Sub ParamOpst(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Clear()
            ParamKluc(MojCmd)
            .Parameters.Add(New SqlClient.SqlParameter("@Sto", IIf(bSto = "", DBNull.Value, bSto)))
        End With
    End Sub
    Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_BrisiRabKalendar"
            .Parameters.Clear()
            .Parameters.Add(New SqlClient.SqlParameter("@Datum", bDatum))

        End With
    End Sub
    '
    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlClient.SqlConnection) As Boolean
        Dim sProblemPole As String
        Dim sNevneseno As String = resTek.GetString("nevneseno")
        Dim sPole As String = resTek.GetString("pole")

        sProblemPole = ""

        If eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = "Nedefiniran"
            Return False
        End If

        If bSto.Trim = "" Then
            sProblemPole = resTek.GetString("m-sto")
        End If

        If sProblemPole <> "" Then
            NasaGreska.Poraka = sNevneseno & sPole & sProblemPole
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The date is taken from the row only when DaliSifra is True; otherwise the current key is
    ''' kept.
    ''' </summary>
    Protected Overrides Sub Smesti(ByVal sqlRead As SqlClient.SqlDataReader, ByVal DaliSifra As Boolean)
        Try
            '*** Zacuvaj podatoci

            If DaliSifra Then
                bDatum = Konv.ObjVoDate(sqlRead.Item("Datum"))
            End If

            ' A NULL Sto is read as an empty string.
            If IsDBNull(sqlRead.Item("Sto")) Then
                bSto = ""
            Else
                bSto = CStr(sqlRead.Item("Sto")).Trim
            End If

        Catch E As Exception
            MsgBox(E.Message & E.Source & E.GetBaseException.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' SebePodigni True loads by the current bDatum, and False loads by pDatum from the Podigni
    ''' overload.
    ''' </summary>
    Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlClient.SqlCommand, ByVal SebePodigni As Boolean)
        With MojCmd
            .CommandText = "pl_PodigniRabKalendar"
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
            .Parameters.Add(New SqlClient.SqlParameter("@Datum", bDatum))
        End With
    End Sub
    Private Sub ParamKluc_OdParam(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Add(New SqlClient.SqlParameter("@Datum", pDatum))
        End With
    End Sub
    ''' <summary>
    ''' This always returns True, so every assignment to Datum triggers a reload.
    ''' </summary>
    Public Overrides Function KompletenKluc(ByVal GledajBroj As Boolean) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' DodeliOdObj is raised after the base load whether or not the load succeeded.
    ''' </summary>
    Public Overloads Function Podigni(ByVal Datum As Date, ByVal OpcPostoi As PodigniOpcii, ByRef NasaGreska As Greski) As Boolean
        pDatum = Datum
        Podigni = MyBase.Podigni(False, OpcPostoi, NasaGreska)
        RaiseEvent DodeliOdObj()
    End Function

    Private Function SebePodigni() As Boolean
        Dim tGreska As Greski
        SebePodigni = MyBase.Podigni(True, PodigniOpcii.PostoiNepostoi, tGreska)
        RaiseEvent DodeliOdObj()
    End Function


    Public Property Datum() As Date
        Get
            Return bDatum
        End Get
        Set(ByVal Value As Date)
            ' The value is not compared with the old one, so even an unchanged date reloads.
            bDatum = Value

            If KompletenKluc(True) Then SebePodigni()
        End Set
    End Property
    Public Property Sto() As String
        Get
            Return bSto
        End Get
        Set(ByVal Value As String)
            Dim x As String
            x = Trim(Value)
            ' The trimmed value is compared, so ObrabCepnat(True) runs only on a real change.
            If (x <> bSto) Then
                bSto = x
                ObrabCepnat(True)
            End If
        End Set
    End Property

End Class
