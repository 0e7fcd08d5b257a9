' Keeps the program's current configuration as shared fields loaded from the KonfPL table over the
' shared connection cn. DefaultOpciiSQL sets fallback values; ZemiOdKonfigSQL then reads the first
' KonfPL row, routes each non-null column by lowercase name through EdenParam, which converts,
' clamps or remaps it, and finally looks up the default firm's name. Calling DefaultOpciiSQL first
' makes null or unknown columns keep those defaults, since the loader skips them. ZemiStr and
' ZemiInt fetch a single column on demand, and OderdiMenija picks the menu set.
Option Strict Off
Option Explicit On 
Imports System.Data.SqlClient
Public Class TekParam
  Public Shared ImePret As String
  Public Shared AdresaPret As String
  Public Shared MestoPret As String
  Public Shared EDB As String
  Public Shared ArtSir As Integer
  Public Shared PotvPlOdTemplate As String
  Public Shared P_SlSifArt As Integer
  Public Shared P_SlSifKup As Integer
  Public Shared P_SlSifRab As Integer
  Public Shared P_KirLatImeArt As String
  Public Shared MaxDniNanazad As Integer
  Public Shared MaxDniNanapred As Integer
  Public Shared EkranDef As String
  Public Shared DefOrg As String
  Public Shared DefGrOrg As String
  Public Shared DefFirma As String
  Public Shared AlfaKatart As String
  Public Shared AlfaKatartPoc As String
  Public Shared AlfaPodgrupa As String
  Public Shared KDec As Integer
  Public Shared DefTimeOut As Integer
  Public Shared DefTimeOutIzv As Integer

  Public Shared PreduprDniNanapred As Integer
  Public Shared PreduprDniNanazad As Integer
  Public Shared PreduprDni As String
  Public Shared DelovGod As Integer

  Public Shared ProgramOpciiMenija As OpcProgram = OpcProgram.Plata

  Public Shared MeniSistem As String
  Public Shared KolkuFirmiMoze As Integer = 0
  Public Shared KojaFirma As String

  Public Shared Ime2Boja As String
  Public Shared DefImeFirma As String = ""
  ''' <summary>
  ''' Private fallback country used by DefaultOpciiSQL and whenever the drzava column is blank.
  ''' </summary>
  Private Shared DefDrzava As String = "MK"
  Public Shared Drzava As String = DefDrzava
  Public Shared StazVoMeseci As String
  Public Shared ImaProgrami As String
  Public Shared IzvedPoPrijava As String
  Public Shared NamaliBrutoZaStaz As String
  Public Shared PatekaCentrala As String
  Public Shared PresmStazSamoOdPreth As String
  Public Shared MinatTrudOdBodovi As String
  Public Shared ImaKomentarZarab As String
  Public Shared FirmaRPT As String

  'default opcii preku konstanta
  Public Shared Sub DefaultOpciiSQL()
    ' DefOrg, DefGrOrg, DefFirma, KolkuFirmiMoze, PotvPlOdTemplate, ProgramOpciiMenija and the
    ' staz and program flags are not reset here, so they keep whatever an earlier load left.
    ImePret = ""
    AdresaPret = ""
    MestoPret = ""
    EDB = ""
    ArtSir = 6
    P_SlSifArt = 0
    P_SlSifKup = 0
    P_SlSifRab = 0
    P_KirLatImeArt = "K"
    MaxDniNanazad = 4000
    MaxDniNanapred = 5
    EkranDef = ""
    AlfaKatart = "N"
    AlfaKatartPoc = "N"
    AlfaPodgrupa = "N"
    KDec = 3
    DefTimeOut = 30
    DefTimeOutIzv = 60
    PreduprDniNanapred = 5
    PreduprDniNanazad = 4000
    PreduprDni = ""
    MeniSistem = ""
    DelovGod = 0
    KojaFirma = ""
    Ime2Boja = ""
    Drzava = DefDrzava
    PatekaCentrala = "C:\ib"
    FirmaRPT = ""
  End Sub

  ''' <summary>
  ''' Runs a fresh query each call and reads only the first row; cn must already be open. Returns ""
  ''' when there are no rows or on any exception, e.g. an unknown column name. The otvoreno flag
  ''' lets the Catch close the reader only when ExecuteReader succeeded, since a connection normally
  ''' allows only one open reader.
  ''' </summary>
  Public Shared Function ZemiStr(ByVal ImePole As String) As String
    Dim Cm As New SqlCommand
    Dim rs As SqlDataReader
    Dim Ime As String
    Dim otvoreno As Boolean = False
    Ime = ""
    otvoreno = False
    Try
      With Cm
        .Connection = cn
        .CommandType = CommandType.Text
        .CommandText = "SELECT * FROM KonfPL"
        rs = .ExecuteReader
        otvoreno = True
      End With
      With rs
        If (.Read) Then
          Ime = Konv.ObjVoStr(rs(ImePole))
        End If
        rs.Close()
      End With
    Catch ex As Exception
      If otvoreno Then rs.Close()
    End Try
    Return (Ime)
  End Function


  ''' <summary>
  ''' Same pattern as ZemiStr, converting through Konv.ObjVoInt and returning 0 on no row or error.
  ''' </summary>
  Public Shared Function ZemiInt(ByVal ImePole As String) As Integer
    Dim Cm As New SqlCommand
    Dim rs As SqlDataReader
    Dim Ime As Integer
    Dim otvoreno As Boolean = False
    Ime = 0
    otvoreno = False
    Try
      With Cm
        .Connection = cn
        .CommandType = CommandType.Text
        .CommandText = "SELECT * FROM KonfPL"
        rs = .ExecuteReader
        otvoreno = True
      End With
      With rs
        If (.Read) Then
          Ime = Konv.ObjVoInt(rs(ImePole))
        End If
        rs.Close()
      End With
    Catch ex As Exception
      If otvoreno Then rs.Close()
    End Try
    Return (Ime)
  End Function


  ''' <summary>
  ''' Unlike ZemiStr, there is no Try here, so query errors reach the caller.
  ''' </summary>
  Public Shared Sub ZemiOdKonfigSQL()
    Dim Cm As New SqlCommand
    Dim rs As SqlDataReader
    Dim s As String
    Dim i, br As Integer


    With Cm
      .Connection = cn
      .CommandType = CommandType.Text
      .CommandText = "SELECT * FROM KonfPL"
      rs = .ExecuteReader
    End With
    With rs
      If (.Read) Then
        br = rs.FieldCount
        For i = 0 To br - 1
          ' Null columns are skipped, so the matching field keeps its current value.
          If rs(i) Is DBNull.Value Then
          Else
            ' Lowercasing makes a column such as "DEF_FIRMA" match the "def_firma" case in
            ' EdenParam.
            s = LCase(Convert.ToString(rs.GetName(i)))

            Call EdenParam(s, rs(i))
          End If
        Next i
      End If
      rs.Close()
    End With

    ' Runs after the loop because def_firma must be loaded first; DefImeFirma changes only when
    ' Podigni succeeds.
    If TekParam.DefFirma <> "" Then
      Dim klas1 As New BazaFirmi
      Dim gr As Greski
      If (klas1.Podigni(TekParam.DefFirma, PodigniOpcii.Postoecki, gr)) Then
        TekParam.DefImeFirma = klas1.ImeFirma
      End If
    End If
  End Sub
  ''' <summary>
  ''' Column names with no Case fall through with no effect.
  ''' </summary>
  Private Shared Sub EdenParam(ByVal sImePole As String, ByVal Itemot As Object)
    Dim i As Integer
    Select Case sImePole
      Case "slednasifartdo" : P_SlSifArt = Konv.ObjVoInt(Itemot)
      Case "slednasifkupdo" : P_SlSifKup = Konv.ObjVoInt(Itemot)
      Case "slednasifrabdo" : P_SlSifRab = Konv.ObjVoInt(Itemot)
      Case "kirlatimeart" : P_KirLatImeArt = Konv.ObjVoStr(Itemot)
      Case "imepret" : ImePret = Konv.ObjVoStr(Itemot)
      Case "adresa" : AdresaPret = Konv.ObjVoStr(Itemot)
      Case "smesto" : MestoPret = Konv.ObjVoStr(Itemot)
      Case "edb" : EDB = Konv.ObjVoStr(Itemot)
      Case "max_dni_nanazad" : MaxDniNanazad = Konv.ObjVoInt(Itemot)
      Case "max_dni_nanapred" : MaxDniNanapred = Konv.ObjVoInt(Itemot)
      Case "ekrandef" : EkranDef = Konv.ObjVoStr(Itemot)
      Case "def_org" : DefOrg = Konv.ObjVoStr(Itemot)
        ' A stored "0" means no default organisation.
        If DefOrg = "0" Then DefOrg = ""
      Case "def_grorg" : DefGrOrg = Konv.ObjVoStr(Itemot)
      Case "def_firma" : DefFirma = Konv.ObjVoStr(Itemot)
      ' "A" becomes AlfaKatart "D" with AlfaKatartPoc "D", and "C" becomes "D" with "C"; any other
      ' value is kept as read and AlfaKatartPoc stays unchanged.
      Case "alfakatart"
        AlfaKatart = Konv.ObjVoStr(Itemot)
        If AlfaKatart = "A" Then
          AlfaKatart = "D" : AlfaKatartPoc = "D"
        ElseIf AlfaKatart = "C" Then
          AlfaKatart = "D" : AlfaKatartPoc = "C"
        End If
      Case "alfapodgrupa" : AlfaPodgrupa = Konv.ObjVoStr(Itemot)
      Case "kdec" : KDec = Konv.ObjVoInt(Itemot)
      ' Both timeouts have a floor of 10, so a stored 5 becomes 10.
      Case "deftimeout" : DefTimeOut = Konv.ObjVoInt(Itemot) : If DefTimeOut < 10 Then DefTimeOut = 10
      Case "deftimeoutizv" : DefTimeOutIzv = Konv.ObjVoInt(Itemot) : If DefTimeOutIzv < 10 Then DefTimeOutIzv = 10

      Case "predupr_dni_nanapred" : PreduprDniNanapred = Konv.ObjVoInt(Itemot)
      Case "predupr_dni_nanazad" : PreduprDniNanazad = Konv.ObjVoInt(Itemot)
      Case "predupr_dni" : PreduprDni = Konv.ObjVoStr(Itemot)
      Case "meni_sistem" : MeniSistem = Konv.ObjVoStr(Itemot)
      Case "delov_god" : DelovGod = Konv.ObjVoInt(Itemot)

      ' Values outside 1 to 20, e.g. 0 or 25, are ignored and ArtSir keeps its previous value (6
      ' after DefaultOpciiSQL).
      Case "artsir"
        i = Konv.ObjVoInt(Itemot)
        If i >= 1 AndAlso i <= 20 Then
          ArtSir = i
        End If


      Case "kojafirma" : KojaFirma = Konv.ObjVoStr(Itemot).Trim
      Case "ime2boja" : Ime2Boja = Konv.ObjVoStr(Itemot).Trim
      Case "kolkufirmimoze" : KolkuFirmiMoze = Konv.ObjVoInt(Itemot)
      Case "potvplodtemplate" : PotvPlOdTemplate = Konv.ObjVoStr(Itemot)

      Case "drzava"
        Drzava = Konv.ObjVoStr(Itemot).Trim
        If (Drzava = "") Then Drzava = DefDrzava

      Case "stazvomeseci" : StazVoMeseci = Konv.ObjVoStr(Itemot).Trim

      ' The column's value is not used here; only Zemi.JazikEkr picks the font, "SR" choosing the
      ' Latin YU font. The menu choice itself is made in OderdiMenija.
      Case "programopciimenija"
        If (Zemi.JazikEkr = "SR") Then
          LorriBex.StaviLatYUFontKakoTekoven()
        Else
          LorriBex.StaviKirilicaFontKakoTekoven()
        End If


      Case "imaprogrami" : ImaProgrami = Konv.ObjVoStr(Itemot).Trim
      Case "izvedpoprijava" : IzvedPoPrijava = Konv.ObjVoStr(Itemot).Trim
      Case "namalibrutozastaz" : NamaliBrutoZaStaz = Konv.ObjVoStr(Itemot).Trim
      Case "patekacentrala"
        PatekaCentrala = Konv.ObjVoStr(Itemot).Trim

      Case "presmstazsamoodpreth" : PresmStazSamoOdPreth = Konv.ObjVoStr(Itemot).Trim
      Case "minattrudodbodovi" : MinatTrudOdBodovi = Konv.ObjVoStr(Itemot).Trim
      Case "firmarpt" : FirmaRPT = Konv.ObjVoStr(Itemot).Trim
    End Select
  End Sub

  ''' <summary>
  ''' Zemi.DaliRabPL "P", "K" or "2" takes priority; otherwise the programopciimenija column
  ''' decides, and "R" is only reachable that way. If neither matches, ProgramOpciiMenija is left
  ''' unchanged (Plata initially). Each ZemiStr call issues its own query.
  ''' </summary>
  Public Shared Sub OderdiMenija()

    ' zemi gi parametrite od bazata:
    Dim licnobi As String = ZemiStr("programopciimenija")
    Dim sDrzava As String = ZemiStr("drzava").Trim
    Dim DaliRabPL As String = Zemi.DaliRabPL

    ' Assigned trimmed; an empty value (blank column or failed read) keeps the current Drzava.
    If sDrzava <> "" Then TekParam.Drzava = sDrzava
    If DaliRabPL = "P" Then
      TekParam.ProgramOpciiMenija = OpcProgram.Plata
    ElseIf DaliRabPL = "K" Then
      TekParam.ProgramOpciiMenija = OpcProgram.Kadrovo
    ElseIf DaliRabPL = "2" Then
      TekParam.ProgramOpciiMenija = OpcProgram.PlataIKadrovo
    Else
      If (licnobi = "P") Then
        TekParam.ProgramOpciiMenija = OpcProgram.Plata
      ElseIf (licnobi = "K") Then
        TekParam.ProgramOpciiMenija = OpcProgram.Kadrovo
      ElseIf (licnobi = "2") Then
        TekParam.ProgramOpciiMenija = OpcProgram.PlataIKadrovo
      ElseIf (licnobi = "R") Then
        TekParam.ProgramOpciiMenija = OpcProgram.RabVreme
      End If
    End If
  End Sub

End Class
