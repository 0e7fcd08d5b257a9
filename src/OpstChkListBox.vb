''' <summary>
''' Extends the checked list box with a list of ArrListBox entries held in arrMatic, which is bound
''' as the DataSource so that each item shows getIme and yields getKod as its value. Every fill runs
''' in the same order: PopolniListaPocni clears arrMatic, rows come in through DodajElement or
''' DodajElementBezID, and PopolniListaZavrsi binds the list. The ItemCheck handler copies each
''' check change into the entry's Cekiran flag, so the entries and the on-screen checks stay in
''' step. The Daj methods read the checked items back as comma-separated strings or as an array, and
''' put quotes around values when ValAlfa is set.
''' </summary>
Public Class OpstChkListBox : Inherits CheckedListBox
  ''' <summary>
  ''' Only read and written through the DelOdKluc property; nothing else in this class uses it.
  ''' </summary>
  Private bDelOdKluc As Boolean = False
  ''' <summary>
  ''' When True, the Daj string methods wrap each value in single quotes.
  ''' </summary>
  Private ValAlfa As Boolean = False
  ''' <summary>
  ''' Backing list of ArrListBox entries; the fill methods clear and refill this same object, and it
  ''' is also the control's DataSource.
  ''' </summary>
  Private arrMatic As New ArrayList
  ''' <summary>
  ''' Set by each add and cleared by PopolniListaPocni, so PopolniListaZavrsi rebinds only when at
  ''' least one row was added since the fill began.
  ''' </summary>
  Private bImaZapis As Boolean = False
  Structure ListElement
    Public Kluc As String
    Public Ime As String
  End Structure

  ''' <summary>
  ''' This constructor sets only ValAlfa; the border and CheckOnClick settings are made only by the
  ''' parameterless constructor.
  ''' </summary>
  Public Sub New(ByVal ValueAlfa As Boolean)
    ValAlfa = ValueAlfa
  End Sub

  Private Function ListBoxVoRed() As Boolean
    Return True
  End Function

  ''' <summary>
  ''' ValAlfa keeps its default False here, so values come back unquoted.
  ''' </summary>
  Public Sub New()
    BorderStyle = BorderStyle.FixedSingle
    CheckOnClick = True
  End Sub

  ''' <summary>
  ''' After this call the fill methods clear and refill the caller's ArrayList itself, because
  ''' arrMatic then refers to the same object.
  ''' </summary>
  Sub DodeliEksternoArr(ByVal Arr As ArrayList)
    arrMatic = Arr
  End Sub

  Public Property DelOdKluc() As Boolean
    Get
      Return (bDelOdKluc)
    End Get
    Set(ByVal Value As Boolean)
      bDelOdKluc = Value
    End Set
  End Property

  ''' <summary>
  ''' Reads the Cekiran flags kept by the ItemCheck handler instead of the control's check state,
  ''' taking entry i of arrMatic for item i.
  ''' </summary>
  Function DajCekiraniPoNovo() As String
    Dim i As Integer
    Dim NovIt As ArrListBox
    Dim CekString As String = ""

    For i = 0 To Items.Count - 1
      NovIt = CType(arrMatic.Item(i), ArrListBox)

      If (NovIt.Cekiran()) Then
        ' The separator is added before every value except the first, giving a result such as "3,
        ' 7".
        If CekString <> "" Then CekString = CekString & ", "
        If ValAlfa Then
          CekString = CekString & "'" & Convert.ToString(NovIt.getKod) & "'"
        Else
          CekString = CekString & Convert.ToString(NovIt.getKod)
        End If
      End If

    Next

    Return (CekString)
  End Function

  ''' <summary>
  ''' With codes 3 and 7 checked, this returns "'3', '7'" when ValAlfa is set and "3, 7" otherwise;
  ''' it returns "" when nothing is checked.
  ''' </summary>
  Function DajCekirani() As String
    Dim i As Integer
    Dim CekString As String = ""

    For i = 0 To Items.Count - 1
      If GetItemChecked(i) Then
        ' Selecting the item makes SelectedValue return its getKod; a side effect is that the
        ' selection ends on the last checked item.
        SetSelected(i, True)
        If CekString <> "" Then CekString = CekString & ", "
        If ValAlfa Then
          CekString = CekString & "'" & Convert.ToString(SelectedValue) & "'"
        Else
          CekString = CekString & Convert.ToString(SelectedValue)
        End If
      End If
    Next

    Return (CekString)
  End Function

  ''' <summary>
  ''' Same as DajCekirani but collects the displayed text, so codes added through DodajElement come
  ''' back in the form "(12) Cash".
  ''' </summary>
  Function DajImeCekirani() As String
    Dim i As Integer
    Dim CekString As String = ""

    For i = 0 To Items.Count - 1
      If GetItemChecked(i) Then
        SetSelected(i, True)
        If CekString <> "" Then CekString = CekString & ", "
        If ValAlfa Then
          CekString = CekString & "'" & Convert.ToString(GetItemText(SelectedItem)) & "'"
        Else
          ' Only the unquoted form is trimmed; the quoted form keeps any surrounding spaces.
          CekString = CekString & Convert.ToString(GetItemText(SelectedItem)).Trim
        End If
      End If
    Next

    Return (CekString)
  End Function

  ''' <summary>
  ''' Quotes every value whatever ValAlfa says, so both branches build the same text.
  ''' </summary>
  Function DajCekiraniSoNavodnici() As String
    Dim i As Integer
    Dim CekString As String = ""

    For i = 0 To Items.Count - 1
      If GetItemChecked(i) Then
        SetSelected(i, True)
        If CekString <> "" Then CekString = CekString & ", "
        If ValAlfa Then
          CekString = CekString & "'" & Convert.ToString(SelectedValue) & "'"
        Else
          CekString = CekString & "'" & Convert.ToString(SelectedValue) & "'"
        End If
      End If
    Next

    Return (CekString)
  End Function

  ''' <summary>
  ''' Returns True at the first checked item and False when none is checked, including when the list
  ''' is empty.
  ''' </summary>
  Function DaliECekirano() As Boolean
    Dim i As Integer
    Dim CekString As Boolean = False

    For i = 0 To Items.Count - 1
      If GetItemChecked(i) Then
        CekString = True
        Return (CekString)
      Else
        CekString = False
      End If
    Next

    Return (CekString)

  End Function

  ''' <summary>
  ''' The array is sized for every item, filled in order with the values of the checked ones, then
  ''' cut down to NB + 1 entries.
  ''' </summary>
  Public Function DajListaCekirani() As String()
    Dim i, NB As Integer


    NB = -1
    Dim ListaStr() As String
    ReDim ListaStr(Items.Count - 1)
    For i = 0 To Items.Count - 1
      If GetItemChecked(i) Then
        NB = NB + 1
        SetSelected(i, True)
        ListaStr(NB) = Convert.ToString(SelectedValue)
      End If
    Next
    ' With nothing checked NB stays -1, and the result is an array with no elements.
    ReDim Preserve ListaStr(NB)
    DajListaCekirani = ListaStr

  End Function

  Sub Decekiraj()
    Dim i As Integer

    ' Only items that are checked are changed, so ItemCheck fires only for real changes.
    For i = 0 To Items.Count - 1
      If (GetItemChecked(i) = True) Then
        SetItemCheckState(i, CheckState.Unchecked)
      End If
    Next

  End Sub

  Sub CekirajSve()
    Dim i As Integer

    For i = 0 To Items.Count - 1
      If (GetItemChecked(i) = False) Then
        SetItemCheckState(i, CheckState.Checked)
      End If
    Next
  End Sub
  Function KolkuImaCekirani() As Integer
    Dim Cnt As Integer = 0
    Dim i As Integer

    For i = 0 To Items.Count - 1
      If (GetItemChecked(i) = True) Then
        Cnt = Cnt + 1
      End If
    Next
    Return Cnt
  End Function

  Public Sub PopolniLista(ByVal ImeTabelaLst As String)
    Dim cmdPomosna As New SqlClient.SqlCommand
    Dim rdrPomosen As SqlClient.SqlDataReader
    Dim Sifra, Ime As String

    ' Clears arrMatic before reading; if the procedure returns no rows, PopolniListaZavrsi leaves
    ' the binding as it was.
    PopolniListaPocni()

    With cmdPomosna
      .Connection = cn
      .CommandType = CommandType.StoredProcedure
      .CommandText = "pl_Matic_Pregled"
      .Parameters.Clear()
      .Parameters.Add(New SqlClient.SqlParameter("@Tabela", ImeTabelaLst))
    End With
    rdrPomosen = cmdPomosna.ExecuteReader()

    While rdrPomosen.Read
      Sifra = Convert.ToString(rdrPomosen.Item(0))
      Ime = Convert.ToString(rdrPomosen.Item(1))
      DodajElement(Ime, Sifra)
    End While
    rdrPomosen.Close()

    PopolniListaZavrsi()
  End Sub

  ''' <summary>
  ''' Runs the named procedure and adds rows whose ImeKolona value equals Uslov exactly; passing
  ''' "-1" as Uslov adds every row.
  ''' </summary>
  Public Sub PopolLstOdProcedura(ByVal ImeProcedura As String, ByVal ImeKolona As String, ByVal Uslov As String)
    Dim cmdPomosna As New SqlClient.SqlCommand
    Dim rdrPomosen As SqlClient.SqlDataReader
    Dim Sifra, Ime As String
    Dim Uslov2 As String


    PopolniListaPocni()

    With cmdPomosna
      .Connection = cn
      .CommandType = CommandType.StoredProcedure
      .CommandText = ImeProcedura
      ' Only pl_matic_pregled, compared without regard to case, gets a parameter, and it is always
      ' @Tabela set to TIPDOK.
      If LCase(ImeProcedura) = "pl_matic_pregled" Then
        .Parameters.Clear()
        .Parameters.Add(New SqlClient.SqlParameter("@Tabela", "TIPDOK"))
      End If
    End With
    rdrPomosen = cmdPomosna.ExecuteReader()

    While rdrPomosen.Read
      Sifra = Convert.ToString(rdrPomosen.Item(0)).Trim
      Ime = Convert.ToString(rdrPomosen.Item(1))
      If Uslov.Trim = "-1" Then
        DodajElement(Ime, Sifra)
      Else
        Uslov2 = Convert.ToString(rdrPomosen.Item(ImeKolona))
        If Uslov2 = Uslov Then
          DodajElement(Ime, Sifra)
        End If
      End If
    End While
    rdrPomosen.Close()

    PopolniListaZavrsi()


  End Sub

  ''' <summary>
  ''' Like PopolLstOdProcedura, but a row is kept when its ImeKolona value occurs anywhere inside
  ''' Uslov; for example, Uslov "1,4,9" keeps rows whose column holds "4".
  ''' </summary>
  Public Sub PopolLstSoDelim(ByVal ImeProcedura As String, ByVal ImeKolona As String, ByVal Uslov As String)
    Dim cmdPomosna As New SqlClient.SqlCommand
    Dim rdrPomosen As SqlClient.SqlDataReader
    Dim Sifra, Ime As String
    Dim kolkuInstr As Integer
    Dim Uslov2 As String


    PopolniListaPocni()

    With cmdPomosna
      .Connection = cn
      .CommandType = CommandType.StoredProcedure
      .CommandText = ImeProcedura
      If LCase(ImeProcedura) = "pl_matic_pregled" Then
        .Parameters.Clear()
        .Parameters.Add(New SqlClient.SqlParameter("@Tabela", "TIPDOK"))
      End If
    End With
    rdrPomosen = cmdPomosna.ExecuteReader()

    While rdrPomosen.Read
      Sifra = Convert.ToString(rdrPomosen.Item(0)).Trim
      Ime = Convert.ToString(rdrPomosen.Item(1))
      If Uslov.Trim = "-1" Then
        DodajElement(Ime, Sifra)
      Else
        Uslov2 = Convert.ToString(rdrPomosen.Item(ImeKolona))
        kolkuInstr = InStr(Uslov, Uslov2)
        'Ajde, samo ja sfakjam zosto....
        If InStr(Uslov, Convert.ToString(rdrPomosen.Item(ImeKolona))) > 0 Then
          DodajElement(Ime, Sifra)
        End If
      End If
    End While
    rdrPomosen.Close()

    PopolniListaZavrsi()


  End Sub

  ''' <summary>
  ''' Keeps rows whose ImeKolona value equals Uslov or Uslov2; "-1" in Uslov disables the filter.
  ''' </summary>
  Public Sub PopLstOdProc2Uslovi(ByVal ImeProcedura As String, ByVal ImeKolona As String, ByVal Uslov As String, ByVal Uslov2 As String)
    Dim cmdPomosna As New SqlClient.SqlCommand
    Dim rdrPomosen As SqlClient.SqlDataReader
    Dim Sifra, Ime As String
    Dim UslovVoProc As String

    PopolniListaPocni()

    With cmdPomosna
      .Connection = cn
      .CommandType = CommandType.StoredProcedure
      .CommandText = ImeProcedura
      If LCase(ImeProcedura) = "pl_matic_pregled" Then
        .Parameters.Clear()
        .Parameters.Add(New SqlClient.SqlParameter("@Tabela", "TIPDOK"))
      End If
    End With
    rdrPomosen = cmdPomosna.ExecuteReader()

    While rdrPomosen.Read
      Sifra = Convert.ToString(rdrPomosen.Item(0)).Trim
      Ime = Convert.ToString(rdrPomosen.Item(1))
      If Uslov.Trim = "-1" Then
        DodajElement(Ime, Sifra)
      Else
        UslovVoProc = Convert.ToString(rdrPomosen.Item(ImeKolona))
        If UslovVoProc = Uslov OrElse UslovVoProc = Uslov2 Then
          DodajElement(Ime, Sifra)
        End If
      End If
    End While
    rdrPomosen.Close()

    PopolniListaZavrsi()


  End Sub

  ''' <summary>
  ''' Must be called before adding elements so a fill starts from an empty list.
  ''' </summary>
  Public Sub PopolniListaPocni()

    arrMatic.Clear()
    bImaZapis = False

  End Sub

  Public Sub PopolLstOdProcSporPop(ByVal ImeProcedura As String, ByVal DatOd As String, ByVal Param2 As String, ByVal DatDo As String)
    Dim cmdPomosna As New SqlClient.SqlCommand
    Dim rdrPomosen As SqlClient.SqlDataReader
    Dim Sifra, Ime As String


    PopolniListaPocni()

    With cmdPomosna
      .Connection = cn
      .CommandType = CommandType.StoredProcedure
      .CommandText = ImeProcedura
      .Parameters.Clear()
      If DatOd = "" Then
        .Parameters.Add(New SqlClient.SqlParameter("@DatumOd", System.DBNull.Value))
      Else
        .Parameters.Add(New SqlClient.SqlParameter("@DatumOd", Convert.ToDateTime(DatOd)))
      End If
      If DatDo = "" Then
        .Parameters.Add(New SqlClient.SqlParameter("@DatumDo", System.DBNull.Value))
      Else
        .Parameters.Add(New SqlClient.SqlParameter("@DatumDo", Convert.ToDateTime(DatDo)))
      End If
      If Param2 = "" Then
        .Parameters.Add(New SqlClient.SqlParameter("@Koi_OE", System.DBNull.Value))
      Else
        .Parameters.Add(New SqlClient.SqlParameter("@Koi_OE", Param2))
      End If
    End With
    rdrPomosen = cmdPomosna.ExecuteReader()

    While rdrPomosen.Read
      Sifra = Convert.ToString(rdrPomosen.Item(0)).Trim
      Ime = Convert.ToString(rdrPomosen.Item(1))
      ' Rows are added without the code prefix, so only the name is shown.
      DodajElementBezID(Ime, Sifra)
    End While
    rdrPomosen.Close()

    PopolniListaZavrsi()
  End Sub

  Public Sub DodajElement(ByVal Ime As String, ByVal Sifra As String)

    ' Shows the code in front of the name, so Sifra "12" and Ime "Cash" display as "(12) Cash"
    ' while the value stays "12".
    arrMatic.Add(New ArrListBox("(" & Sifra & ") " & Ime, Sifra))
    bImaZapis = True

  End Sub

  Public Sub DodajElementBezID(ByVal Ime As String, ByVal Sifra As String)

    arrMatic.Add(New ArrListBox(Ime, Sifra))
    bImaZapis = True

  End Sub
  Public Sub PopolniListaZavrsi()
    If bImaZapis Then
      With Me
        ' Clearing DataSource first forces a rebind, because arrMatic is the same list object that
        ' was already bound.
        .DataSource = Nothing
        .DataSource = arrMatic
        .DisplayMember = "getIme"
        .ValueMember = "getKod"
      End With
    End If
  End Sub

  ''' <summary>
  ''' Fills the list from an in-memory array of ListElement, using Kluc as the code and Ime as the
  ''' name.
  ''' </summary>
  Public Sub PopolniLista(ByVal Tabela() As ListElement)
    Dim i As Integer
    Dim Ime, Sifra As String


    PopolniListaPocni()
    For i = 0 To UBound(Tabela)
      Sifra = Convert.ToString(Tabela(i).Kluc)
      Ime = Convert.ToString(Tabela(i).Ime)
      DodajElement(Ime, Sifra)
    Next

    PopolniListaZavrsi()

  End Sub

  ''' <summary>
  ''' Unchecks everything, then checks the first item whose code equals each trimmed key; an empty
  ''' array gives UBound -1 and leaves all items unchecked.
  ''' </summary>
  Sub CekirajOdLista(ByVal sLista() As String)
    Dim j, i, NBroj As Integer
    Dim bNasol As Boolean
    Dim NovEl As ArrListBox
    Dim sKluc As String

    NBroj = UBound(sLista)
    ' BeginUpdate and EndUpdate stop the control from repainting during the many check changes.
    BeginUpdate()
    For j = 0 To Items.Count - 1
      SetItemChecked(j, False)
    Next

    For i = 0 To NBroj
      bNasol = False
      For j = 0 To Items.Count - 1
        NovEl = CType(arrMatic.Item(j), ArrListBox)
        sKluc = NovEl.getKod
        If (Convert.ToString(sKluc) = sLista(i).Trim) Then
          SetItemChecked(j, True)
          bNasol = True
        End If
        ' Leaves the inner loop after the first match, so a duplicate code in the list is checked
        ' only once.
        If (bNasol = True) Then Exit For
      Next
    Next

    EndUpdate()

  End Sub

  ''' <summary>
  ''' Mirrors every check change into the bound entry's Cekiran flag, which DajCekiraniPoNovo and
  ''' CekirajPoZapameteno read later.
  ''' </summary>
  Private Sub OpstChkListBox_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles Me.ItemCheck
    Dim Zapis As ArrListBox

    Zapis = CType(Me.Items.Item(e.Index), ArrListBox)
    If e.NewValue = CheckState.Checked Then
      Zapis.Cekiran = True
    Else
      Zapis.Cekiran = False
    End If
  End Sub

  ' Cekiranje na Checked list box opfat po momentalnoto stanje vo Zapisot!
  Public Sub CekirajPoZapameteno()
    Dim i As Integer
    Dim NovZap As ArrListBox
    Dim IvicariVo As Boolean

    ' Walks arrMatic by index and applies entry i to item i, relying on the bound list order
    ' matching the displayed order.
    For i = 0 To arrMatic.Count - 1
      NovZap = CType(arrMatic(i), ArrListBox)
      IvicariVo = NovZap.Cekiran
      If IvicariVo Then
        SetItemCheckState(i, CheckState.Checked)
      Else
        SetItemCheckState(i, CheckState.Unchecked)
      End If
    Next

  End Sub


  ''' <summary>
  ''' Typing 1 checks the selected item and 0 or 2 unchecks it; nothing happens when no item is
  ''' selected.
  ''' </summary>
  Private Sub OpstChkListBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
    Dim KojElemCek As Integer

    If Me.SelectedIndex < 0 Then Exit Sub
    If e.KeyChar = "1" Then
      KojElemCek = Me.SelectedIndex
      SetItemCheckState(KojElemCek, CheckState.Checked)
    ElseIf e.KeyChar = "0" OrElse e.KeyChar = "2" Then
      KojElemCek = Me.SelectedIndex
      SetItemCheckState(KojElemCek, CheckState.Unchecked)
    End If

  End Sub

  ''' <summary>
  ''' Unchecks all items, then checks those whose code, as given by Konv.ObjVoInt, is below SifraDo;
  ''' SifraDo 5 checks codes 1 to 4.
  ''' </summary>
  Public Sub CekirajDoSifra(ByVal SifraDo As Integer)
    Dim i As Integer
    Dim NovIt As ArrListBox
    Dim sSif As String

    BeginUpdate()

    For i = 0 To Items.Count - 1
      SetItemChecked(i, False)
    Next

    For i = 0 To Items.Count - 1
      NovIt = CType(arrMatic.Item(i), ArrListBox)
      sSif = NovIt.getKod
      If Konv.ObjVoInt(sSif) < SifraDo Then SetItemChecked(i, True)
    Next

    EndUpdate()
  End Sub

End Class
