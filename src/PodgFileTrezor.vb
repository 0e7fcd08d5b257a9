' Collects a company, period, folio, date, identifier, cycle number, option code and a checkbox,
' runs the stored procedure pl_filetrezor with them and writes the returned rows to a text file
' under C:\FileTrezor. NacrtajEkran lays out the fields, and DrugoLoad preselects the default
' company and fills the identifier. The first validation of the company copies its current period
' into the period field. IzvrsiPrikaz hands the field values to EksportFile, which builds the file
' name in strImeFileExp, fills the shared dsCsvExp, passes it to SaveAsCSVIndex and resets it
' afterwards.
Option Strict On
Option Explicit On 

Public Class PodgFileTrezor

    ''' <summary>
    ''' True until the company field is validated once. lstSifra_Firma_Validated clears it so the
    ''' period default is applied a single time per form.
    ''' </summary>
    Private wPrvoVl As Boolean = True

#Region "EksportVo txt"
    Private mCSV As New CSVData
    ''' <summary>
    ''' Holds the query result between the Fill and the file write. It is reset after every export
    ''' attempt, so rows never carry over into the next run.
    ''' </summary>
    Private dsCsvExp As New DataSet
    Private strImeFileExp As String = ""
    Private mseparator As Char = " "c
    Private mTextQualifier As Char = " "c
#End Region

    Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub


    Protected Overrides Function DaliMozePrekin() As Boolean
        Return (True)
    End Function


    Protected Overrides Function ImeInterno() As String

        Return (ImeNaUserot & "PodgRekapPlata")
    End Function


    Protected Overrides Function ImeIzvestaj() As String

        Return ("")
    End Function


    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me
        OpstiPodatociForma("", 550, LorriBex.fontTekNum, 9, 880)
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)

        NovContainer(pnlLev)
        NovBezGroup()
        NadoluTekMe(1)
        DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblIme_Firma, 10)
        DodPoleMe("m-godmes", 8, lblDat, txtDatDo)
        DodPoleMe("m-folio", 17, lblFolio, txtFolio)
        DodPoleMe("m-datpratka", 8, lblDatum, txtDatum)
        DodPoleMe("m-kodinst", 4, lblIdentif, txtIdentif)
        DodPoleMe("m-brciklus", 5, lblBrCiklus, txtbrCiklus)
        DodPoleOpisMe("m-sto", 2, lblOpc, txtOpc, lblOpcOpis, 20)
        ' Replaces the description label of the option field with the resource text "opc-file".
        lblOpcOpis.Text = resTek.GetStrRob("opc-file")
        DodPoleMe("opc-file2", 0, lblOpis2, txtOpis2)
        ' The second description field is skipped when the user tabs through the form.
        txtOpis2.TabStop = False
        DodPoleMe("m-volonteri", 10, lblVolonteri, chVolonteri)

        ZavrsiNovBezGroup()

        NovContainer(pnlDesen)
        NovBezGroup()
        ZavrsiNovBezGroup()


        DefContainer()
    End Sub

    Protected Overrides Function ImaDodOpc() As Boolean
        Return (False)
    End Function

    Protected Overrides Sub DrugoLoad()
        ActiveControl = lstSifra_Firma
        If TekParam.DefFirma <> "" Then
            lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
        End If
        IminjataPostavi()
        ' An empty stored "IdentifOznaka" falls back to "FZM". A stored value is trimmed before it
        ' is shown.
        If TekParam.ZemiStr("IdentifOznaka") <> "" Then
            Me.txtIdentif.Text = TekParam.ZemiStr("IdentifOznaka").Trim
        Else
            Me.txtIdentif.Text = "FZM"
        End If

        ' Widens the form by 160 pixels once loading is done.
        Me.Width += 160
    End Sub

    Private Sub IminjataPostavi()

        lstSifra_Firma.Name = "tRabot"
        txtDatDo.Name = "dDatDo"

        chVolonteri.Name = "cVirmani"

    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return (ZgolemenaVisina(2.9))
    End Function

    Protected Overrides Sub NaknPoPotv()
        ActiveControl = lstSifra_Firma
    End Sub

    Protected Overrides Sub IzvrsiPrikaz()
        EksportFile(lstSifra_Firma.SelektiranaSifra, txtDatDo.Text, txtFolio.Text, txtDatum.Text, txtIdentif.Text, txtbrCiklus.Text, chVolonteri.Checked)
    End Sub

    Protected Overrides Function DefMeniLevo() As String()
        ' The left menu gets a single empty entry.
        Dim Meni(0) As String
        Meni(0) = ""
        Return (Meni)
    End Function

#Region "Procedurite za work flow"

    Private Sub lstSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifra_Firma.Validated
        Dim Greska As Greski
        ' Only the first validation loads the company, so later changes of company do not
        ' overwrite a period the user has already typed.
        If wPrvoVl Then
            Dim BazF As New BazaFirmi
            If BazF.Podigni(lstSifra_Firma.SelektiranaSifra, PodigniOpcii.Postoecki, Greska) Then
                ' An empty period from the company record leaves txtDatDo as it was.
                If BazF.Tek_GodMes_Pres <> "" Then
                    txtDatDo.Text = BazF.Tek_GodMes_Pres
                End If
            End If
            wPrvoVl = False
        End If
    End Sub

#End Region

#Region "Eksport file-Interni procedurite"
    Private Sub EksportFile(ByVal Firma As String, ByVal GodMes As String, ByVal Folio As String, ByVal Datum As String, ByVal Identif As String, ByVal BrCiklus As String, ByVal SamoVolonteri As Boolean)
        ' All four values are required. Only Folio is trimmed, so a folio of spaces counts as
        ' empty. Otherwise the "nedefparam" message is shown and nothing is queried or written.
        If Firma <> "" And GodMes <> "" And Folio.Trim <> "" And Datum <> "" Then
            Dim Cmd As New SqlClient.SqlCommand()
            Dim Da As New System.Data.SqlClient.SqlDataAdapter()

            Dim strImeFolder As String
            strImeFolder = "C:\FileTrezor"

            ' The folder is created when it is missing, so the first export on a machine does not
            ' fail on the path.
            If Not System.IO.Directory.Exists(strImeFolder) Then
                System.IO.Directory.CreateDirectory(strImeFolder)
            End If
            ' Takes characters 0-1, 3-4 and 8-9 of Datum, which are day, month and last two year
            ' digits for a dd.mm.yyyy entry. With BrCiklus "1" and Identif "FZM" the name becomes
            ' N + ddmmyy + "1.FZM". A Datum shorter than 10 characters throws here, before any
            ' query runs.
            strImeFileExp = "N" & Datum.Substring(0, 2) & Datum.Substring(3, 2) & Datum.Substring(8, 2) & BrCiklus & "." & Identif

            Try
                With Cmd
                    .Connection = cn
                    .CommandType = CommandType.StoredProcedure
                    .CommandText = "pl_filetrezor"
                    .Parameters.Clear()
                    .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", IIf(Firma = "", DBNull.Value, Konv.ObjVoInt(Firma))))
                    .Parameters.Add(New SqlClient.SqlParameter("@GodMes", GodMes))
                    .Parameters.Add(New SqlClient.SqlParameter("@Folio", IIf(Folio = "", DBNull.Value, Folio)))
                    .Parameters.Add(New SqlClient.SqlParameter("@Datum", Konv.ObjVoDate(Datum)))
                    .Parameters.Add(New SqlClient.SqlParameter("@Identif", Identif))
                    .Parameters.Add(New SqlClient.SqlParameter("@BrCiklus", BrCiklus))
                    ' @Sto is read straight from txtOpc rather than from the arguments of
                    ' EksportFile.
                    .Parameters.Add(New SqlClient.SqlParameter("@Sto", txtOpc.Text))
                    ' The checkbox is sent as "D" when checked and "N" otherwise.
                    .Parameters.Add(New SqlClient.SqlParameter("@SamoVolonteri", IIf(SamoVolonteri, "D", "N")))
                End With
                Da.SelectCommand = Cmd
                ' Fill adds rows to the form-level DataSet. If this step fails, a message is
                ' shown and no file is written.
                Da.Fill(dsCsvExp)
            Catch ex As Exception
                Msg.Kazi("grexp")
                ' Clears any partial result so the next attempt does not add rows to it.
                dsCsvExp.Reset()
                Return
            End Try

            Try

                ' Joins the folder with the name built before the query.
                Dim strImeLog As String = strImeFolder & "\" & strImeFileExp
                mCSV.CSVDataSet = dsCsvExp
                mCSV.Separator = Me.mseparator
                SaveAsCSVIndex(strImeLog, dsCsvExp)
                Msg.Por("uspexp")
            Catch ex As Exception
                Msg.Por("grexp")
            Finally
                ' Runs whether writing succeeded or not, so the next export starts from an empty
                ' DataSet.
                dsCsvExp.Reset()
            End Try

        Else
            Msg.Por("nedefparam")
        End If
    End Sub
    ''' <summary>
    ''' Writes every row of every table in dsCsv as one line. The column values are concatenated in
    ''' column order with no separator or quoting, so each line's layout is exactly what the query
    ''' returns. A Nothing DataSet returns before any file is created.
    ''' </summary>
    Public Sub SaveAsCSVIndex(ByVal sCSVFile As String, ByVal dsCsv As DataSet)
        If dsCsv Is Nothing Then Return
        ' A StreamWriter opened on a path overwrites an existing file, so repeating the same date,
        ' cycle and identifier replaces the earlier output.
        Dim sw As New System.IO.StreamWriter(sCSVFile)
        Dim rw As DataRow
        Dim colCnt, tableCnt As Integer

        Dim sbRow As String

        Try
            For tableCnt = 0 To dsCsv.Tables.Count - 1
                For Each rw In dsCsv.Tables(tableCnt).Rows
                    sbRow = ""
                    For colCnt = 0 To dsCsv.Tables(tableCnt).Columns.Count - 1
                        ' A DBNull value converts to an empty string and adds nothing to the line.
                        sbRow += rw(colCnt).ToString
                    Next
                    sw.WriteLine(sbRow)
                Next
            Next
            sw.Flush()
        Finally
            ' Close sits in Finally so the file is released even when a row throws. The exception
            ' still reaches EksportFile, which shows "grexp".
            sw.Close()
        End Try
        sw = Nothing
    End Sub

#End Region


End Class
