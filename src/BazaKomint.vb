''' <summary>
''' Represents one customer record together with its list of bank accounts, and gives the base
''' BazaOpstObj the procedures and parameters for each database action. The main row is loaded by
''' the generic pl_PodigniMatic with a table name, after which PodigniDodatno fills acKBankiStr from
''' pl_PodigniKBankiSite. Besides the main row, the Dodatno overrides maintain the account list on
''' the command the base passes in: an insert adds the entries, an update deletes every account row
''' of the customer and inserts the list again, and a delete removes them all. Most text setters
''' trim and call ObrabCepnat(True) only on a real change.
''' </summary>
Public Class BazaKomint
  Inherits BazaOpstObj

  Public Event DodeliOdObj()
  ''' <summary>
  ''' One account entry. ImeBanka is filled on load but never sent when saving, and RbrBan is saved
  ''' exactly as held, not renumbered.
  ''' </summary>
  Public Structure KBankiStr
    Public RbrBan As Integer
    Public Sifra_Ban As String
    Public Smetka As String
    Public ImeBanka As String
    Public ImeKor As String
  End Structure

  Private bSif_Komint As String        'Opis na vrednostite vo bazata
  Private bIme_Komint As String
  Private bAdresa As String
  Private bPosta As String
  Private bMesto As String
  Private bSmetka As String
  Private bDanocen As String
  Private bBanka As String
  Private bBanka2 As String
  Private bSmetka2 As String
  Private bImaBanka As String

  Private tImeOpstina As String
  ''' <summary>
  ''' Nothing means there is no account list to save. An empty array, with upper bound -1, is what a
  ''' load leaves when the customer has no account rows.
  ''' </summary>
  Private acKBankiStr() As KBankiStr

  Public Overrides Function InternoIme() As String
    Return "Komint"
  End Function
  Protected Overrides Sub KlucReset()
    bSif_Komint = ""
  End Sub
  Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
    bSif_Komint = Sifra
  End Sub
  Public Overrides Sub DrugoReset()    'Resetiraj go objektot do sostojba na NOV
    bIme_Komint = ""
    bAdresa = ""
    bMesto = ""
    bSmetka = ""
    bDanocen = ""
    bPosta = ""
    bBanka = ""
    bBanka2 = ""
    bSmetka2 = ""
    bImaBanka = "N"
    ' Clearing the list keeps a record started after a load from saving that load's accounts.
    ' DodeliOdObj is raised only after every field is cleared.
    acKBankiStr = Nothing
    RaiseEvent DodeliOdObj()
  End Sub

  Protected Overrides Sub DodatnoRaise()
    RaiseEvent DodeliOdObj()
  End Sub

  Protected Overrides Function DodatnoNov(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
    ZacuvajBanki(MojCmd)
    Return True
  End Function
  ''' <summary>
  ''' Runs on the caller's command, so each insert uses that command's connection and any
  ''' transaction it carries. Entries whose Sifra_Ban is blank after trimming are skipped. Example:
  ''' three entries where the second has Sifra_Ban '  ' give two calls of pl_ZacuvajKBanki, each
  ''' with its own RbrBan and the current customer code.
  ''' </summary>
  Private Function ZacuvajBanki(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
    Dim i As Integer, ImeK As String
    If acKBankiStr Is Nothing Then Return True
    With MojCmd
      .CommandType = CommandType.StoredProcedure
      .CommandText = "pl_ZacuvajKBanki"
      For i = 0 To UBound(acKBankiStr)
        If acKBankiStr(i).Sifra_Ban.Trim <> "" Then
          ImeK = acKBankiStr(i).ImeKor
          .Parameters.Clear()

          .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Kup", bSif_Komint))
          .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Ban", acKBankiStr(i).Sifra_Ban))
          .Parameters.Add(New SqlClient.SqlParameter("@RbrBan", acKBankiStr(i).RbrBan))
          .Parameters.Add(New SqlClient.SqlParameter("@ZiroSka", acKBankiStr(i).Smetka))
          .Parameters.Add(New SqlClient.SqlParameter("@ImeKor", acKBankiStr(i).ImeKor))
          .ExecuteNonQuery()
        End If
      Next
    End With
    Return True
  End Function
  ''' <summary>
  ''' The order matters: deleting after inserting would remove the rows just written. The replaced
  ''' rows keep the RbrBan values held in the list.
  ''' </summary>
  Protected Overrides Function DodatnoIzm(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
    DodatnoBrisi(MojCmd)
    DodatnoNov(MojCmd)
    Return True
  End Function
  Protected Overrides Function DodatnoBrisi(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
    BrisiSiteKBanki(MojCmd)
    Return True
  End Function
  ''' <summary>
  ''' Removes every account row with this customer code in one call, whatever row numbers they
  ''' carry.
  ''' </summary>
  Private Function BrisiSiteKBanki(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
    With MojCmd
      .CommandType = CommandType.StoredProcedure
      .CommandText = "pl_BrisiKBanki"
      .Parameters.Clear()
      .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Kup", bSif_Komint))
      .ExecuteNonQuery()
    End With
    Return True
  End Function

  Protected Overrides Sub PodigniDodatno(ByVal pSifra_Kup As String, ByVal cnTek As SqlClient.SqlConnection)
    PodigniSiteKBanki(pSifra_Kup, cnTek)
  End Sub
  ''' <summary>
  ''' Uses its own command on the given connection and grows the array by one slot per row with
  ''' ReDim Preserve. Example: two rows give Brojac 0 then 1 and an array with upper bound 1, while
  ''' no rows leave the empty array from ReDim (-1). The reader is closed before returning, which
  ''' frees the connection for later commands.
  ''' </summary>
  Private Function PodigniSiteKBanki(ByVal pSifra_Kup As String, ByVal cntek As SqlClient.SqlConnection) As Boolean
    Dim cmdKB As New SqlClient.SqlCommand, sqlrKB As SqlClient.SqlDataReader
    Dim Brojac As Integer
    With cmdKB
      .Connection = cntek
      .CommandType = CommandType.StoredProcedure
      .CommandText = "pl_PodigniKBankiSite"

      .Parameters.Clear()
      .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Kup", pSifra_Kup))
    End With
    sqlrKB = cmdKB.ExecuteReader
    Brojac = -1
    ReDim acKBankiStr(-1)
    Do While sqlrKB.Read
      Brojac += 1
      ReDim Preserve acKBankiStr(Brojac)

      With acKBankiStr(Brojac)
        .Sifra_Ban = CStr(sqlrKB("Sifra_Ban"))
        .ImeBanka = CStr(sqlrKB("ImeBanka"))
        ' CInt converts the column for the Integer field. A DBNull in this or any other column
        ' read here raises an exception, since CStr and CInt do not accept it.
        .RbrBan = CInt(sqlrKB("RbrBan"))
        .Smetka = CStr(sqlrKB("ZiroSka"))
        .ImeKor = CStr(sqlrKB("ImeKor"))
      End With
    Loop
    sqlrKB.Close()
    Return True
  End Function

  Protected Overrides Sub ParamNov(ByVal MojCmd As SqlClient.SqlCommand)
    With MojCmd
      .CommandText = "pl_ZacuvajKomint"
      ParamOpst(MojCmd)
    End With
  End Sub
  Protected Overrides Sub ParamIzm(ByVal MojCmd As SqlClient.SqlCommand)
    With MojCmd
      .CommandText = "pl_IzmeniKomint"
      ParamOpst(MojCmd)
    End With
  End Sub
  ''' <summary>
  ''' Empty Banka and Banka2 are sent as DBNull, while every other empty text is sent as an empty
  ''' string. IIf returns Object, so both kinds fit the parameter value.
  ''' </summary>
  Protected Sub ParamOpst(ByVal MojCmd As SqlClient.SqlCommand)
    With MojCmd
      .Parameters.Clear()
      .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Kup", bSif_Komint))
      .Parameters.Add(New SqlClient.SqlParameter("@ImeKup", bIme_Komint))
      .Parameters.Add(New SqlClient.SqlParameter("@SMesto", bMesto))
      .Parameters.Add(New SqlClient.SqlParameter("@Ziro", bSmetka))
      .Parameters.Add(New SqlClient.SqlParameter("@Banka", IIf(bBanka = "", DBNull.Value, bBanka)))
      .Parameters.Add(New SqlClient.SqlParameter("@Ziro2", bSmetka2))
      .Parameters.Add(New SqlClient.SqlParameter("@Banka2", IIf(bBanka2 = "", DBNull.Value, bBanka2)))
      .Parameters.Add(New SqlClient.SqlParameter("@Danocen", bDanocen))
      .Parameters.Add(New SqlClient.SqlParameter("@Adresa", bAdresa))
      .Parameters.Add(New SqlClient.SqlParameter("@Posta", bPosta))
      .Parameters.Add(New SqlClient.SqlParameter("@ImaBanka", bImaBanka))
    End With
  End Sub

  Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlClient.SqlCommand)
    With MojCmd
      .CommandText = "pl_BrisiMatic"
      .Parameters.Clear()
      .Parameters.Add(New SqlClient.SqlParameter("@Sifra", bSif_Komint))
      .Parameters.Add(New SqlClient.SqlParameter("@Tabela", "Komint"))
    End With
  End Sub
  ''' <summary>
  ''' Returns False with 'Nedefiniran' when no state is defined. It then checks the name before the
  ''' code, so a record missing both reports only the name. The message joins the 'nevneseno',
  ''' 'pole' and field texts with no separator.
  ''' </summary>
  Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlClient.SqlConnection) As Boolean
    Dim NesoPromeneto As Boolean = False
    Dim PorakaGreska As String = resTek.GetString("nevneseno")
    Dim PGPole As String = resTek.GetString("pole")
    Dim p As String, sGreska As String

    p = ""
    If eSostojba = SostDataObj.Nedefiniran Then
      NasaGreska.Poraka = "Nedefiniran"
      Return False
    End If
    If bIme_Komint = "" Then
      p = resTek.GetString("m-imeprim")
      NesoPromeneto = True
    ElseIf bSif_Komint = "" Then
      p = resTek.GetString("m-sifprim")
      NesoPromeneto = True
    End If

    If p <> "" OrElse NesoPromeneto Then     ' Dopolnitelna provera
      NasaGreska.Poraka = PorakaGreska & PGPole & p
      Return False
    End If
    Return True
  End Function

  ''' <summary>
  ''' Banka, Banka2 and ImaBanka go through Konv.ObjVoStr; the other columns go through CStr first.
  ''' A failure is shown in a message box and not rethrown, so fields read before it hold new values
  ''' and the later ones keep their old values.
  ''' </summary>
  Protected Overrides Sub Smesti(ByVal sqlRead As SqlClient.SqlDataReader, ByVal DaliSifra As Boolean)
    Try
      If DaliSifra Then
        bSif_Komint = CStr(sqlRead("Sifra_Kup")).Trim
      End If
      bIme_Komint = CStr(sqlRead("ImeKup")).Trim
      bMesto = CStr(sqlRead("SMesto")).Trim
      bSmetka = CStr(sqlRead("Ziro")).Trim
      bBanka = Konv.ObjVoStr(sqlRead("Banka")).Trim
      bDanocen = CStr(sqlRead("Danocen")).Trim
      bAdresa = CStr(sqlRead("Adresa")).Trim
      bPosta = CStr(sqlRead("Posta")).Trim
      bBanka2 = Konv.ObjVoStr(sqlRead("Banka2")).Trim
      bSmetka2 = CStr(sqlRead("Ziro2")).Trim
      bImaBanka = Konv.ObjVoStr(sqlRead("ImaBanka")).Trim
      bPosta = Konv.ObjVoStr(sqlRead("Posta")).Trim
    Catch ex As Exception
      MsgBox(ex.Message & ex.Source & ex.GetBaseException.ToString)
    End Try
  End Sub

  ''' <summary>
  ''' The code passes through LorriBex.SrediSifra with length 6. Because the parameter is ByRef, the
  ''' caller gets the changed code back.
  ''' </summary>
  Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlClient.SqlCommand, ByRef pSif_Komint As String)
    With MojCmd    'Izgradba na komandata
      pSif_Komint = LorriBex.SrediSifra(pSif_Komint, 6)
      .CommandText = "pl_PodigniMatic"
      .Parameters.Clear()
      .Parameters.Add(New SqlClient.SqlParameter("@Sifra", pSif_Komint))
      .Parameters.Add(New SqlClient.SqlParameter("@Tabela", "komint"))
    End With
  End Sub

  ''' <summary>
  ''' Read-only: the customer code is set only through SmestiKluc, or by Smesti when a load copies
  ''' the key.
  ''' </summary>
  Public ReadOnly Property Sif_Komint() As String
    Get
      Return bSif_Komint
    End Get
  End Property
  ''' <summary>
  ''' The setters from here to Banka2 follow this pattern. Example: with 'ABC' stored, assigning '
  ''' ABC ' trims to 'ABC', matches, and calls nothing, whereas 'ABD' is stored and
  ''' ObrabCepnat(True) runs.
  ''' </summary>
  Public Property Ime_Komint() As String
    Get
      Return bIme_Komint
    End Get
    Set(ByVal Vrednost As String)
      Dim Promena As String
      Promena = Trim(Vrednost)
      If Promena <> bIme_Komint Then
        bIme_Komint = Promena
        ObrabCepnat(True)
      End If
    End Set
  End Property
  Public Property Adresa() As String
    Get
      Return bAdresa
    End Get
    Set(ByVal Vrednost As String)
      Dim Promena As String
      Promena = Trim(Vrednost)
      If Promena <> bAdresa Then
        bAdresa = Promena
        ObrabCepnat(True)
      End If
    End Set
  End Property
  Public Property Mesto() As String
    Get
      Return bMesto
    End Get
    Set(ByVal Vrednost As String)
      Dim Promena As String
      Promena = Trim(Vrednost)
      If Promena <> bMesto Then
        bMesto = Promena
        ObrabCepnat(True)
      End If
    End Set
  End Property
  Public Property Smetka() As String
    Get
      Return bSmetka
    End Get
    Set(ByVal Vrednost As String)
      Dim Promena As String
      Promena = Trim(Vrednost)
      If Promena <> bSmetka Then
        bSmetka = Promena
        ObrabCepnat(True)
      End If
    End Set
  End Property
  Public Property Smetka2() As String
    Get
      Return bSmetka2
    End Get
    Set(ByVal Vrednost As String)
      Dim Promena As String
      Promena = Trim(Vrednost)
      If Promena <> bSmetka2 Then
        bSmetka2 = Promena
        ObrabCepnat(True)
      End If
    End Set
  End Property
  Public Property Danocen() As String
    Get
      Return bDanocen
    End Get
    Set(ByVal Vrednost As String)
      Dim Promena As String
      Promena = Trim(Vrednost)
      If Promena <> bDanocen Then
        bDanocen = Promena
        ObrabCepnat(True)
      End If
    End Set
  End Property
  Public Property Posta() As String
    Get
      Return bPosta
    End Get
    Set(ByVal Vrednost As String)
      Dim Promena As String
      Promena = Trim(Vrednost)
      If Promena <> bPosta Then
        bPosta = Promena
        ObrabCepnat(True)
      End If
    End Set
  End Property
  Public Property Banka() As String
    Get
      Return bBanka
    End Get
    Set(ByVal Vrednost As String)
      Dim Promena As String
      Promena = Trim(Vrednost)
      If Promena <> bBanka Then
        bBanka = Promena
        ObrabCepnat(True)
      End If
    End Set
  End Property
  Public Property Banka2() As String
    Get
      Return bBanka2
    End Get
    Set(ByVal Vrednost As String)
      Dim Promena As String
      Promena = Trim(Vrednost)
      If Promena <> bBanka2 Then
        bBanka2 = Promena
        ObrabCepnat(True)
      End If
    End Set
  End Property
  ''' <summary>
  ''' The getter hands out the object's own array, so changing an element through it changes the
  ''' stored entry without calling ObrabCepnat. The setter copies element by element into a fresh
  ''' array, so later edits to the caller's array do not reach this object. Assigning Nothing clears
  ''' the list.
  ''' </summary>
  Public Property KBankiSite() As KBankiStr()
    Get
      Return acKBankiStr
    End Get
    Set(ByVal Vrednost() As KBankiStr)
      Dim UB As Integer, I As Integer
      If Vrednost Is Nothing Then
        acKBankiStr = Nothing
        Return
      End If
      UB = UBound(Vrednost)
      ReDim acKBankiStr(UB)
      For I = 0 To UB
        acKBankiStr(I) = Vrednost(I)
      Next
    End Set
  End Property
  ''' <summary>
  ''' Compared and stored without trimming, so ' N' differs from 'N' and triggers ObrabCepnat(True).
  ''' </summary>
  Public Property ImaBanka() As String
    Get
      Return bImaBanka
    End Get
    Set(ByVal Vrednost As String)
      If Vrednost <> bImaBanka Then
        bImaBanka = Vrednost
        ObrabCepnat(True)
      End If
    End Set
  End Property
End Class
