' Holds application-wide shared state as module-level globals: the current font choice, a
' configuration DataSet, the barcode length, company header fields and a Procenti instance. The
' ImeTabela structure gathers database table names as constants, and the enums and delegate give
' shared types for menu sets, mask layouts and parameterless callbacks. Small helpers classify and
' normalise code strings, and ZemiParamUrlSrv fills SrvUrl from an XML file in PatekaKonfig,
' falling back to a built-in address when reading fails.
Option Strict Off
Option Explicit On 
Imports System.Data.SqlClient
Public Module LorriBex

  ''' <summary>
  ''' fontTek is the font currently in use; the Stavi... subs overwrite it with one of the
  ''' alternatives below, and the initial value is not kept anywhere else in this module.
  ''' </summary>
  Public fontTek As String = "MAC C Swiss"
  Public fontTekLat As String = "Tahoma"
  Public fontTekLatYU As String = "YU L Swiss"
  Public fontTekNum As String = "Tahoma"
  Public fontGol As Single = 9
  Public sDecCh As String

  Public KonfigDataSet As DataSet = New DataSet
  Public GoleminaBarKod As Integer = 12

  Public TekImeFirma As String = ""
  Public TekAdresaFirma As String = ""
  Public TekMestoFirma As String = ""
  Public Procenti As New CProcenti

  ''' <summary>
  ''' Callers write ImeTabela.X instead of repeating table-name literals; a few constants differ
  ''' from their member name, e.g. AnalKta gives "Anal", Proekti gives "glsProekti" and OperacGR
  ''' gives "OperacGr".
  ''' </summary>
  Public Structure ImeTabela
    Dim iIT As Short
    Const Podgrupi As String = "Podgrupi"
    Const Grupi As String = "Grupi"
    Const Katart As String = "Katart"
    Const GTipKup As String = "GTipKup"
    Const GrOrg As String = "GrOrg"
    Const Nivo As String = "Nivo"
    Const Komint As String = "Komint"
    Const OrgEd As String = "OrgEd"
    Const AnalKta As String = "Anal"
    Const Zarab As String = "Zarab"
    Const KrsLista As String = "KrsLista"
    Const Banki As String = "Banki"
    Const NadvKor As String = "NadvKor"


    Const BankSmetki As String = "BankSmetki"
    Const Rabotnik As String = "Rabotnik"
    Const Opstini As String = "Opstini"
    Const Primateli As String = "Primateli"
    Const PodGod As String = "PodGod"
    Const Operatori As String = "Operatori"
    Const NacPlak As String = "NacPlak"

    Const Drugo1 As String = "Drugo1"
    Const Drugo2 As String = "Drugo2"
    Const Drugo3 As String = "Drugo3"
    Const Drugo4 As String = "Drugo4"
    Const Drugo5 As String = "Drugo5"

    Const DrgPodel As String = "DrgPodel"
    Const DrgPodel1 As String = "DrgPodel1"

    Const GrpIzbor As String = "GrpIzbor"

    Const Patnici As String = "Patnici"
    Const TipNarac As String = "TipNarac"
    Const Grad As String = "Grad"
    Const GRegion As String = "GRegion"

    Const Tarifi As String = "Tarifi"
    Const TipDok As String = "TipDok"
    Const Region As String = "Region"
    Const Zadrski As String = "Zadrski"

    Const Programi As String = "Programi"

    Const Firmi As String = "Firmi"

    Const NacinPresmZ As String = "NacinPresmZ"
    Const PodMes As String = "PodMes"


    'Kadrovo

    Const RabKalendar As String = "RabKalendar"
    Const StrSprema As String = "StrSprema"
    Const RabMesta As String = "RabMesta"
    Const Obrazovanie As String = "Obrazovanie"
    Const StsRabMesto As String = "StsRabMesto"
    Const TipResenijaVrab As String = "TipResenijaVrab"
    Const ZdravPreglVrab As String = "ZdravPreglVrab"
    Const ObukiVrab As String = "ObukiVrab"
    Const ResenijaVrab As String = "ResenijaVrab"

    Const MesParam As String = "MesParam"
    Const VnZadr As String = "VnZadr"
    Const Isplati As String = "Isplati"

    'Rab
    Const Oprema As String = "Oprema"
    Const ClenSemejstvo As String = "ClenSemejstvo"
    Const RabZadolzOprema As String = "RabZadolzOprema"

    Const KonfKolKartVrab As String = "KonfKolKartVrab"

    Const KritEvalRab As String = "KritEvalRab"
    Const EvPotRabot As String = "EvPotRabot"

    Const TipNal As String = "TipNal"

    Const Proekti As String = "glsProekti"
    Const Jazici As String = "Jazici"
    Const Smeni As String = "Smeni"

    Const OperacListaArt As String = "OperacListaArt"
    Const KartKor As String = "KartKor"

    Const Operac As String = "Operac"
    Const OperacGR As String = "OperacGr"
    Const KonfPlFile As String = "KonfPlFile"
    Const PodMesFile As String = "PodMesFile"
    Const TipObuki As String = "TipObuki"
  End Structure

  ''' <summary>
  ''' TekParam.OderdiMenija sets this from the codes "P", "K", "2" and "R".
  ''' </summary>
  Public Enum OpcProgram
    Plata
    Kadrovo
    PlataIKadrovo
    RabVreme
  End Enum

  Public Enum TipoviMaski
    Gusta ' default
    Mala
    Sredna
  End Enum

  Public Delegate Sub PovikAktRutina()

  ''' <summary>
  ''' Code that reads fontTek afterwards picks up the switch; nothing here restores the previous
  ''' font.
  ''' </summary>
  Public Sub StaviLatYUFontKakoTekoven()
    fontTek = fontTekLatYU
  End Sub

  Public Sub StaviLatTahomaKakoTekoven()
    fontTek = fontTekLat
  End Sub

  Public Sub StaviKirilicaFontKakoTekoven()
    fontTek = fontTek
  End Sub

  'site ovoa da brojam dali ima samo broevi vo string
  Public Function DaliPoIme(ByVal sPole As String) As Boolean

    ' Only the first character decides: "" gives True, "A12" gives True and "12A" gives False, so
    ' a string like "1AB" is not treated as a name even though it is not all digits.
    If sPole = "" Then Return True
    If Char.IsDigit(sPole.Chars(0)) Then
      Return False
    Else
      Return True
    End If
  End Function

  ''' <summary>
  ''' Keeps digits in order and drops other characters, stops at the first "+" or ".", then
  ''' left-pads with zeros; e.g. "A12.5" with iDolz 6 gives digits "12" and returns "000012".
  ''' </summary>
  Public Function SrediSifra(ByVal sBaraj As String, ByVal iDolz As Integer) As String
    Dim sIzlez As String
    Dim i As Integer
    Dim ch As Char


    sIzlez = ""
    For i = 0 To sBaraj.Length - 1
      ch = sBaraj.Chars(i)
      If ch >= "0" AndAlso ch <= "9" Then
        sIzlez = sIzlez & ch
      ElseIf ch = "+"c OrElse ch = "."c Then
        Exit For
      End If
    Next i
    ' PadLeft never truncates, so "1234567" with iDolz 4 stays 7 characters; input without digits
    ' becomes all zeros, e.g. "0000".
    sBaraj = sIzlez.PadLeft(iDolz, "0"c)

    Return sBaraj
  End Function

  ''' <summary>
  ''' An empty string returns True because the loop never runs; only ASCII 0 to 9 count, unlike
  ''' Char.IsDigit used in DaliPoIme.
  ''' </summary>
  Public Function SamoNumVoStr(ByVal sBaraj As String) As Boolean
    Dim ch As Char
    Dim i As Integer
    For i = 0 To sBaraj.Length - 1
      ch = sBaraj.Chars(i)
      If Not (ch >= "0" AndAlso ch <= "9") Then Return (False)
    Next i
    Return (True)
  End Function
  Public SrvUrl As String
  ''' <summary>
  ''' Reads the "Srv" column of the first row of the first table; any failure, such as a missing
  ''' file, no rows or no such column, lands in the Catch and sets the built-in default.
  ''' </summary>
  Public Sub ZemiParamUrlSrv()

    Dim ds As New System.Data.DataSet
    Try
      ds.ReadXml(PatekaKonfig & "SrvUrl.xml")

      SrvUrl = ds.Tables(0).Rows(0)("Srv").ToString
    Catch ex As Exception
      SrvUrl = "http://server.example/SrvTutun/SrvTut.asmx"
    End Try

  End Sub
  Public MachineName As String
End Module
