' Keeps one Obrazovanie record, a string key and a name, and gives the BazaOpstObj base the
' command text and parameters to load, insert, update and delete it. Insert and update both bind
' the key and name through ParamOpst. Load and delete use generic commands that take the key plus
' the table name "Obrazovanie". Smesti copies a reader row into the two fields, and VoRed accepts
' the record only when it is defined and has a non-empty name. The key changes only through
' KlucReset, SmestiKluc or Smesti, and the Ime_Obraz setter reports real changes through
' ObrabCepnat.
Option Strict On
Option Explicit On
Public Class BazaObrazovanie
    Inherits BazaOpstObj
    Public Event DodeliOdObj()
    Dim bSif_Obraz As String
    Dim bIme_Obraz As String
    Public Overrides Function InternoIme() As String
        Return "Obrazovanie"
    End Function
    Protected Overrides Sub KlucReset()
        bSif_Obraz = ""
    End Sub
    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        bSif_Obraz = Sifra
    End Sub
    Public Overrides Sub DrugoReset()
        bIme_Obraz = ""
        PrazniTugiSifri()
        ' Listeners are told about the reset right away, so any bound display shows the empty
        ' name.
        RaiseEvent DodeliOdObj()
    End Sub
    Private Sub PrazniTugiSifri()
    End Sub
    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub
    Protected Overrides Sub ParamPodigni(ByVal MojCmd As System.Data.SqlClient.SqlCommand, _
                            ByRef pSif_Obraz As String)
        With MojCmd
            ' pSif_Obraz is ByRef here, so if SifraAdj changes it, the adjusted key is both bound
            ' to @Sifra and seen by the caller.
            Sifrovnici.SifraAdj("Obrazovanie", pSif_Obraz)
            .CommandText = "pl_PodigniMatic"
            .Parameters.Clear()
            ' The key comes from the argument and not from bSif_Obraz, so a record can be loaded
            ' by a key the object does not hold yet.
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Sifra", pSif_Obraz))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Tabela", "Obrazovanie"))
        End With
    End Sub
    Protected Overrides Sub ParamNov(ByVal MojCmd As System.Data.SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajObrazovanie"
            ParamOpst(MojCmd)
        End With
    End Sub
    Protected Overrides Sub ParamIzm(ByVal MojCmd As System.Data.SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_IzmeniObrazovanie"
            ParamOpst(MojCmd)
        End With
    End Sub
    Protected Sub ParamOpst(ByVal MojCmd As System.Data.SqlClient.SqlCommand)
        With MojCmd
            ' Clearing first lets one command object be reused across calls without parameters
            ' from an earlier load or delete piling up.
            .Parameters.Clear()
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Sif_Obraz", bSif_Obraz))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Ime_Obraz", bIme_Obraz))
        End With
    End Sub
    Protected Overrides Sub ParamBrisi(ByVal MojCmd As System.Data.SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_BrisiMatic"
            ' Delete binds the object's own key, so it acts on the record that is loaded now.
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Sifra", bSif_Obraz))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Tabela", "Obrazovanie"))
        End With
    End Sub
    Public Overrides Function VoRed( _
                            ByRef NasaGreska As Greski, _
                            ByVal cnTek As SqlClient.SqlConnection) As Boolean
        Dim m As String = resTek.GetString("nevneseno")
        Dim p As String = resTek.GetString("pole")
        Dim nt As String = ""
        If eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = "Nedefiniran"
            Return False
        End If
        ' The name is the only required field, and the message is three resource strings joined
        ' together.
        If bIme_Obraz = "" Then nt = resTek.GetString("m-imenacpres")
        If nt <> "" Then
            NasaGreska.Poraka = m + p + nt
            Return (False)
        End If
        Return (True)
    End Function
    Protected Overrides Sub Smesti( _
                            ByVal sqlRead As System.Data.SqlClient.SqlDataReader, _
                            ByVal DaliSifra As Boolean)
        Try
            If DaliSifra Then
                ' When DaliSifra is False the key already held is kept and only the name is
                ' refreshed from the row.
                bSif_Obraz = CStr(sqlRead.Item("Sif_Obraz")).Trim
            End If
            bIme_Obraz = CStr(sqlRead.Item("Ime_Obraz")).Trim
        Catch ex As Exception
            ' An error is shown and swallowed, so a field read before the failure keeps its new
            ' value and later ones keep the old.
            MsgBox(ex.Message + ex.Source + ex.GetBaseException.ToString)
        End Try
    End Sub
    Private Sub SmestiBarKodovi(ByVal sqlReadbark As SqlClient.SqlDataReader)
        'nqma bar kodovi
    End Sub
    'Holotopni
    ReadOnly Property Sif_Obraz() As String
        Get
            Return bSif_Obraz
        End Get
    End Property
    'Obrabotuvani
    Property Ime_Obraz() As String
        Get
            Return bIme_Obraz
        End Get
        Set(ByVal Value As String)
            Dim novaVr As String
            ' The value is trimmed before the comparison, so setting " x " while the name is "x"
            ' is no change and ObrabCepnat is not called.
            novaVr = Trim(Value)
            If novaVr <> bIme_Obraz Then
                bIme_Obraz = novaVr
                ObrabCepnat(True)
            End If
        End Set
    End Property
End Class
