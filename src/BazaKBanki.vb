''' <summary>
''' Holds one bank-account row of a customer, keyed by a customer code plus a row number, and gives
''' the base BazaOpstObj the procedure names and parameters to insert, update, delete and load it.
''' Assigning either key part through its property reloads the row as soon as both parts are
''' non-empty. Both Podigni methods here raise DodeliOdObj after loading. The four-argument Podigni
''' loads by an explicit key kept in pSifKup and pSifObj and leaves the object's own key fields
''' untouched.
''' </summary>
Public Class BazaKBanki
  Inherits BazaOpstObj

  Public Event DodeliOdObj()
  Public Event SmenetBroj()

  Private bSifra_Kup As String
  Private bSifObj As String
  Private bSifBan As String
  Private bSmetka As String
  Private bImeKor As String

  ''' <summary>
  ''' This is the explicit load key, set only by the four-argument Podigni; KlucReset leaves it as
  ''' it is.
  ''' </summary>
  Private pSifKup As String
  Private pSifObj As String

  Public Overrides Function InternoIme() As String
    Return "KBanki"
  End Function

  Protected Overrides Sub KlucReset()
    bSifra_Kup = ""
    bSifObj = ""
  End Sub
  Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
    bSifra_Kup = Sifra
  End Sub
  Public Overrides Sub DrugoReset()
    bSifBan = ""
    bSmetka = ""
    bImeKor = ""
  End Sub

  Protected Overrides Sub DodatnoRaise()
    RaiseEvent DodeliOdObj()
  End Sub
  Protected Overrides Sub ParamNov(ByVal MojCmd As SqlClient.SqlCommand)
    With MojCmd    'Izgradba na komandata
      .CommandText = "pl_ZacuvajKBanki"

      ParamOpst(MojCmd)
    End With
  End Sub
  Protected Overrides Sub ParamIzm(ByVal MojCmd As SqlClient.SqlCommand)
    With MojCmd    'Izgradba na komandata
      .CommandText = "pl_IzmeniKBanki"

      ParamOpst(MojCmd)
    End With
  End Sub

  ''' <summary>
  ''' Clears the parameters first so a reused command carries nothing from an earlier call, then
  ''' adds the key parameters ahead of the three data fields.
  ''' </summary>
  Protected Sub ParamOpst(ByVal MojCmd As SqlClient.SqlCommand)
    With MojCmd    'Izgradba na komandata
      .Parameters.Clear()
      ParamKluc(MojCmd)

      .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Ban", bSifBan))
      .Parameters.Add(New SqlClient.SqlParameter("@ZiroSka", bSmetka))
      .Parameters.Add(New SqlClient.SqlParameter("@ImeKor", bImeKor))
    End With
  End Sub

  Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlClient.SqlCommand)
    With MojCmd    'Izgradba na komandata
      .CommandText = "SP_BrisiMatic"
      .Parameters.Clear()

      .Parameters.Add(New SqlClient.SqlParameter("@Sifra_kup", bSifra_Kup))
      .Parameters.Add(New SqlClient.SqlParameter("@RbrBan", bSifObj))
    End With
  End Sub

  ''' <summary>
  ''' Returns False with 'Nedefiniran' when the object has no defined state. It then checks the
  ''' customer code before the row number, so only the first missing part is named. The message
  ''' joins the 'nevneseno', 'pole' and field texts with no separator.
  ''' </summary>
  Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlClient.SqlConnection) As Boolean
    'Vrsi pravilnost na podatocite za KBanki pred da zapise
    Dim PorakaGreska As String = resTek.GetStrRob("nevneseno")
    Dim PGPole As String = resTek.GetStrRob("pole")
    Dim p As String, sGreska As String
    p = ""
    If eSostojba = SostDataObj.Nedefiniran Then
      NasaGreska.Poraka = "Nedefiniran"
      Return False
    End If
    If bSifra_Kup.Trim = "" Then
      p = resTek.GetStrRob("m-kupuvac")
    ElseIf bSifObj.Trim = "" Then
      p = resTek.GetStrRob("m-obj")
    End If
    If p <> "" Then
      NasaGreska.Poraka = PorakaGreska & PGPole & p
      Return False
    End If
    Return True
  End Function
  ''' <summary>
  ''' With DaliSifra True both key columns are also copied from the reader; data columns are
  ''' trimmed, key columns are not. Any read or conversion error is shown in a message box and then
  ''' rethrown to the caller.
  ''' </summary>
  Protected Overrides Sub Smesti(ByVal sqlRead As SqlClient.SqlDataReader, ByVal DaliSifra As Boolean)
    Try
      If DaliSifra Then
        bSifra_Kup = CStr(sqlRead("Sifra_Kup"))
        bSifObj = CStr(sqlRead("RbrBan"))
      End If
      bSifBan = CStr(sqlRead("Sifra_Ban")).Trim
      bSmetka = CStr(sqlRead("ZiroSka")).Trim
      bImeKor = CStr(sqlRead("ImeKor")).Trim

    Catch ex As Exception
      MsgBox(ex.Message & ex.Source & ex.GetBaseException.ToString)
      Throw
    End Try
  End Sub

  Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlClient.SqlCommand, ByVal SebePodigni As Boolean)
    With MojCmd    'Izgradba na komandata
      .CommandText = "pl_PodigniKBanki"
      .Parameters.Clear()
      ' True sends the object's own key; False sends the key stored by the four-argument Podigni.
      If SebePodigni Then
        ParamKluc(MojCmd)
      Else
        ParamKluc_OdParam(MojCmd)
      End If
    End With
  End Sub

  Private Sub ParamKluc(ByVal MojCmd As SqlClient.SqlCommand)
    With MojCmd
      .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Kup", bSifra_Kup))
      .Parameters.Add(New SqlClient.SqlParameter("@RbrBan", Konv.TxtVoInt16(bSifObj)))    'Bidejki go vnesuva vo prasperens mora da se prevzeme
    End With                                                                                                       'vo brojka (SmenetBroj vo klucel)
  End Sub
  Private Sub ParamKluc_OdParam(ByVal MojCmd As SqlClient.SqlCommand)
    With MojCmd
      .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Kup", pSifKup))
      .Parameters.Add(New SqlClient.SqlParameter("@RbrBan", Konv.TxtVoInt16(pSifObj)))    'Bidejki go vnesuva vo prasperens mora da se prevzeme
    End With
  End Sub

  ''' <summary>
  ''' With GledajBroj False only the customer code is required. The check compares against the empty
  ''' string without trimming, so the key setters trim before calling it.
  ''' </summary>
  Overrides Function KompletenKluc(ByVal GledajBroj As Boolean) As Boolean
    If bSifra_Kup = "" Then Return False
    If GledajBroj AndAlso bSifObj = "" Then Return False
    Return True
  End Function
  ''' <summary>
  ''' The key is stored before the base load runs, since ParamPodigni reads it from pSifKup and
  ''' pSifObj. DodeliOdObj is raised whatever the load returns.
  ''' </summary>
  Overloads Function Podigni(ByVal Sifra_Kup As String, ByVal Sifra_Obj As String, _
                              ByVal OpcPostoi As PodigniOpcii, ByRef NasaGreska As Greski) As Boolean
    pSifKup = Sifra_Kup
    pSifObj = Sifra_Obj
    Podigni = Podigni(False, OpcPostoi, NasaGreska)
    RaiseEvent DodeliOdObj()
  End Function
  ''' <summary>
  ''' Loads by the object's own key with PodigniOpcii.PostoiNepostoi. The error object is local, so
  ''' only the Boolean result leaves this method.
  ''' </summary>
  Private Function SebePodigni() As Boolean
    Dim NasaGreska As New Greski
    SebePodigni = Podigni(True, PodigniOpcii.PostoiNepostoi, NasaGreska)
    RaiseEvent DodeliOdObj()
  End Function

  Public Property Sifra_Kup() As String
    Get
      Return bSifra_Kup
    End Get
    Set(ByVal Vrednost As String)
      ' Example: with RbrBan already '2', assigning ' 15 ' stores '15', finds the key complete and
      ' reloads that row at once. With RbrBan empty, nothing is loaded.
      bSifra_Kup = Vrednost.Trim
      If KompletenKluc(True) Then SebePodigni()
    End Set
  End Property
  Public Property RbrBan() As String
    Get
      Return bSifObj
    End Get
    Set(ByVal Vrednost As String)
      bSifObj = Vrednost.Trim
      If KompletenKluc(True) Then SebePodigni()
    End Set
  End Property
  ''' <summary>
  ''' Unlike the key properties, these data setters store the value untrimmed and trigger no reload.
  ''' </summary>
  Public Property ZiroSka() As String
    Get
      Return bSmetka
    End Get
    Set(ByVal Vrednost As String)
      bSmetka = Vrednost
    End Set
  End Property
  Public Property Sifra_Ban() As String
    Get
      Return bSifBan
    End Get
    Set(ByVal Vrednost As String)
      bSifBan = Vrednost
    End Set
  End Property
  Public Property ImeKor() As String
    Get
      Return bImeKor
    End Get
    Set(ByVal Vrednost As String)
      bImeKor = Vrednost
    End Set
  End Property

End Class
