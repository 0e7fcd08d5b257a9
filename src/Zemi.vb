Imports System.Xml

Public Class Zemi
    Public Shared MojaOrgEd As String = ""
    Public Shared AltPrn As String = ""
    Public Shared DrugDefPrn As String = ""

    Private Const JazikIzvDef As String = "MK"
    ''' <summary>
    ''' The default is kept in a constant so loading can restore it when the setting is blank.
    ''' </summary>
    Public Shared JazikIzv As String = JazikIzvDef
    Private Const JazikEkrDef As String = "MK"
    Public Shared JazikEkr As String = JazikEkrDef

    Public Shared DefPaperSize As String = ""

    Public Shared OgraniciSamoNaOrgedIzv As String = ""
    Public Shared OgraniciSamoNaOrgedVns As String = ""
    Public Shared VoObjektSme As String = ""
    Public Shared KadeSaveExcel As String = "C:\"
    Public Shared PocDatKartEkr As String = "01/01/2003"
    Public Shared UsrPreferDozv As String = "D"
    Public Shared PrikVredn As String = "D"

    ''' <summary>
    ''' These fields have no initialiser, so they stay Nothing until the configuration is loaded.
    ''' </summary>
    Public Shared ImePret As String
    Public Shared AdresaPret As String
    Public Shared MestoPret As String

    Public Shared AltRgb1 As Integer
    Public Shared AltRgb2 As Integer
    Public Shared AltRgb3 As Integer

    Public Shared MeniProdDali As String = ""

    Public Shared MeniProdMatDok As String = ""

    Public Shared FiksenBrend As String = ""

    Public Shared PosebniMaski As String = ""

    Public Shared MeniOznPC As String = ""
    Public Shared POE_PC As String = ""
    Public Shared ZOE_PC As String = ""
    Public Shared NOE_PC As String = ""

    Public Shared DaliRabPL As String = ""

    Public Shared IzmMatPredupredi As String
    Public Shared IzmFinPredupredi As String

    Public Shared Function ZemiKonfig(ByVal sPole As String) As String
        Dim iXML As New XmlTextReader(PatekaKonfig & "Konfig.xml")
        ' Clearing the resolver stops the reader from fetching external resources that the file
        ' refers to.
        iXML.XmlResolver = Nothing
        Try
        Do While (iXML.Read())
            ' The match is against Name, which includes any prefix, at any depth, and the first
            ' element in document order wins.
            iXML.MoveToContent()
            If (iXML.NodeType = _
              XmlNodeType.Element _
               And iXML.Name = sPole) Then
                ' Inner markup is returned as written, so child tags and entity references such as
                ' &amp; come back unparsed.
                Dim sRez As String = iXML.ReadInnerXml
                iXML.Close()
                Return sRez
            End If
        Loop
        Finally
            ' This also closes the reader when the scan ends without a match or throws; with no
            ' match the function returns Nothing.
            iXML.Close()
        End Try
    End Function

    Public Shared Function ZemiDrugXML(ByVal PatekaXML As String, ByVal ImeXML As String, ByVal sPole As String) As String
        Dim iXML As New XmlTextReader(PatekaXML & ImeXML)
        iXML.XmlResolver = Nothing
        Do While (iXML.Read())
            iXML.MoveToContent()
            If (iXML.NodeType = _
              XmlNodeType.Element _
               And iXML.Name = sPole) Then
                Dim sRez As String = iXML.ReadInnerXml
                iXML.Close()
                Return sRez
            End If
        Loop
        ' Reached only when no element matches, so the result is Nothing.
        iXML.Close()
    End Function

    Public Shared Sub ZemiOsnPodOdKonfig()
        ImePret = ZemiKonfig("IMEPRET")
        AdresaPret = ZemiKonfig("ADRESA")
        MestoPret = ZemiKonfig("SMESTO")

        AltRgb1 = Konv.TxtVoInt(ZemiKonfig("AltBoja1"))
        AltRgb2 = Konv.TxtVoInt(ZemiKonfig("AltBoja2"))
        AltRgb3 = Konv.TxtVoInt(ZemiKonfig("AltBoja3"))

        MojaOrgEd = ZemiKonfig("MojaOrgEd")
        ' Trim is guarded because a missing element yields Nothing.
        If Not MojaOrgEd Is Nothing Then MojaOrgEd = MojaOrgEd.Trim()
        AltPrn = ZemiKonfig("AltPrn")
        DrugDefPrn = ZemiKonfig("DrugDefPrn")

        JazikIzv = ZemiKonfig("JazikIzv")
        ' A missing, empty or all-space value falls back to "MK", e.g. "  " becomes "MK".
        If JazikIzv Is Nothing OrElse JazikIzv.Trim = "" Then JazikIzv = JazikIzvDef
        JazikEkr = ZemiKonfig("JazikEkr")
        If JazikEkr Is Nothing OrElse JazikEkr.Trim = "" Then JazikEkr = JazikEkrDef

        DefPaperSize = ZemiKonfig("DefPaperSize")
        PrikVredn = ZemiKonfig("PrikVredn")

        OgraniciSamoNaOrgedIzv = ZemiKonfig("OgraniciSamoNaOrgedIzv")

        OgraniciSamoNaOrgedVns = ZemiKonfig("OgraniciSamoNaOrgedVns")
        VoObjektSme = ZemiKonfig("VoObjektSme")
        MeniProdDali = ZemiKonfig("MeniProdDali")
        MeniProdMatDok = ZemiKonfig("MeniProdMatDok")

        KadeSaveExcel = ZemiKonfig("KadeSaveExcel")

        Dim sTmp As String = ZemiKonfig("PocDatKartEkr")
        ' VB string comparison treats Nothing as "", so a missing element keeps the "01/01/2003"
        ' default.
        If sTmp <> "" Then PocDatKartEkr = sTmp

        UsrPreferDozv = ZemiKonfig("UsrPreferDozv")
        ' By the same rule, a missing element yields "D" here.
        If UsrPreferDozv = "" Then UsrPreferDozv = "D"

        FiksenBrend = ZemiKonfig("FiksenBrend")

        PosebniMaski = ZemiKonfig("PosebniMaski")
        If PosebniMaski Is Nothing Then PosebniMaski = ""

        MeniOznPC = Konv.ObjVoStr(ZemiKonfig("MeniOznPC"))
        POE_PC = Konv.ObjVoStr(ZemiKonfig("POE")) 'Poveke Od Edno PC
        ZOE_PC = Konv.ObjVoStr(ZemiKonfig("ZOE")) 'Zabranet Od Edno PC
        NOE_PC = Konv.ObjVoStr(ZemiKonfig("NOE")) 'Nikako Od Edno PC

        DaliRabPL = Konv.ObjVoStr(ZemiKonfig("DaliRabPL"))


    End Sub

End Class
