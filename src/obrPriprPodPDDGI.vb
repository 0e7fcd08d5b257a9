' Produces two text files, GI_SUMAR.txt and GI_POED.txt, for one firm and a month range, in a
' PDDGI subfolder of the firm's export path. IzvrsiObrabotka fills one data set per stored
' procedure, then writes each set with SaveAsCSVIndex and resets it. Each query and each write has
' its own handler, so a failure is reported in the message box and the remaining steps still run.
Imports System.Data.SqlClient
Imports System.IO

Public Class obrPriprPodPDDGI
    Inherits ObrOpst

    Private mCSV As New CSVData
    ''' <summary>
    ''' Each query fills its own set, so one export's failure or reset does not touch the other.
    ''' </summary>
    Private dsCsvSumar As New System.Data.DataSet
    Private dsCsvPoed As New System.Data.DataSet
    Private strImeFileSumar As String = "GI_SUMAR"
    Private strImeFilePoed As String = "GI_POED"

    Private mseparator As Char = " "
    Private mTextQualifier As Char = " "

    Public Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)

        InitializeComponent()

    End Sub

    Protected Overrides Function ImeObrabotka() As String
        Return "PRIPREMA NA PDD-GI"
    End Function


    ''' <summary>
    ''' Reads PatekaExport through pl_VratiPateka, defaults to C:\Plata and then appends \PDDGI. An
    ''' empty value therefore gives C:\Plata\PDDGI, and D:\Izvoz gives D:\Izvoz\PDDGI. An exception
    ''' before a value is read shows a message box and returns the empty string.
    ''' </summary>
    Private Function DefExportPath() As String
        Dim cmd As SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader

        DefExportPath = ""

        cmd = New SqlClient.SqlCommand

        Try
            With cmd
                .Connection = cn
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_VratiPateka"
                .Parameters.Clear()
                .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", lstSifra_Firma.SelektiranaSifra))
            End With

            dr = cmd.ExecuteReader(CommandBehavior.Default)

            If dr.Read Then DefExportPath = Konv.ObjVoStr(dr("PatekaExport"))

            dr.Close()

            If DefExportPath = "" Then DefExportPath = "C:\Plata"

            DefExportPath &= "\PDDGI"

        Catch ex As Exception
            MessageBox.Show(ex.GetBaseException.ToString & " " & ex.Message)
        End Try
    End Function

    Protected Overrides Function ImaDodOpc() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Lays out the firm field with its name label, then the from-month and to-month fields, in
    ''' that order.
    ''' </summary>
    Protected Overrides Sub NacrtajEkran()

        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("meni-promcena", 380, LorriBex.fontTekNum, 9, 880)
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)
        NovBezGroup()
        NadoluTekMe(0.7)
        DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblImeFirma, 20)
        DodPoleMe("m-godmesod", 7, lblMesecOd, txtGodMesOd)
        DodPoleMe("m-godmesdo", 7, lblMesecDo, txtGodMesDo)
        ZavrsiNovBezGroup()

    End Sub

    Protected Overrides Sub DrugoLoad()

        If Not TekParam.DefFirma = "" Then lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)

    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return 550
    End Function

    Protected Overrides Sub IzvrsiObrabotka()
        Dim daSumar As SqlClient.SqlDataAdapter, daPoed As SqlClient.SqlDataAdapter
        Dim s As String
        Dim cmdSumar As SqlClient.SqlCommand, cmdPoed As SqlClient.SqlCommand
        Dim strImeObrabotka As String = "Pripremi Podatoci PDD-Gi"

        cmdPoed = New SqlClient.SqlCommand
        cmdSumar = New SqlClient.SqlCommand
        daSumar = New SqlClient.SqlDataAdapter
        daPoed = New SqlClient.SqlDataAdapter

        s = DefExportPath()
        TekstPoraki.Text = ""
        TekstPoraki.BackColor = Color.White


        ' An empty path means the lookup failed. CreateDirectory creates the PDDGI folder and any
        ' missing parents.
        If s = "" Then Return
        If Not Directory.Exists(s) Then Directory.CreateDirectory(s)

        Try
            With cmdSumar
                .Connection = cn
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_GI_Sumar"
                .Parameters.Clear()
                .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", lstSifra_Firma.SelektiranaSifra))
                .Parameters.Add(New SqlClient.SqlParameter("@GodMesOd", txtGodMesOd.Text))
                .Parameters.Add(New SqlClient.SqlParameter("@GodMesDo", txtGodMesDo.Text))
            End With

            daSumar.SelectCommand = cmdSumar
            ' Fill adds a table to dsCsvSumar. Reset after the write attempt empties it for the next run.
            daSumar.Fill(dsCsvSumar)

        Catch ex As Exception
            TekstPoraki.AppendText(vbCrLf & strImeObrabotka & ": " & ex.Message)
        End Try

        ' Runs even if the summary query failed, and takes the same firm and month range.
        Try
            With cmdPoed
                .Connection = cn
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_GI_Poed"
                .Parameters.Clear()
                .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", lstSifra_Firma.SelektiranaSifra))
                .Parameters.Add(New SqlClient.SqlParameter("@GodMesOd", txtGodMesOd.Text))
                .Parameters.Add(New SqlClient.SqlParameter("@GodMesDo", txtGodMesDo.Text))
            End With

            daPoed.SelectCommand = cmdPoed
            daPoed.Fill(dsCsvPoed)

        Catch ex As Exception
            TekstPoraki.AppendText(vbCrLf & strImeObrabotka & ": " & ex.Message)
        End Try

        ' When the summary query failed the set has no tables, yet SaveAsCSVIndex still creates or
        ' empties GI_SUMAR.txt and leaves it with no lines.
        Try
            mCSV.CSVDataSet = dsCsvSumar
            mCSV.Separator = mseparator
            SaveAsCSVIndex(s & "\" & strImeFileSumar & ".txt", dsCsvSumar)
        Catch ex As Exception
            TekstPoraki.AppendText(vbCrLf & _
            "GRESKA PRI EKSPORT: Pripremi GI_Sumar podatoci za PDDGI" & vbCrLf)
            TekstPoraki.AppendText("GRESKA: " & ex.Message & vbCrLf)
            TekstPoraki.ScrollToCaret()
            Application.DoEvents()
        Finally
            dsCsvSumar.Reset()
        End Try

        Try
            mCSV.CSVDataSet = dsCsvPoed
            SaveAsCSVIndex(s & "\" & strImeFilePoed & ".txt", dsCsvPoed)
        Catch ex As Exception
            TekstPoraki.AppendText(vbCrLf & _
            "GRESKA PRI EKSPORT: Pripremi GI_Poed podatoci za PDDGI" & vbCrLf)
            TekstPoraki.AppendText("GRESKA: " & ex.Message & vbCrLf)
            TekstPoraki.ScrollToCaret()
            Application.DoEvents()
        Finally
            dsCsvPoed.Reset()
        End Try

        ' Appended whatever happened above, so Gotovo can follow error messages.
        TekstPoraki.Text &= "Gotovo "

    End Sub

    Protected Overrides Sub NaknPoPotv()
        Me.ActiveControl = lstSifra_Firma
    End Sub


    Protected Overrides Function DefMeniLevo() As String()
        Return New String() {"", "a-komint", "a-zadrski"}
    End Function

    ''' <summary>
    ''' Writes each row of every table in dsCsv as one line, overwriting the file. Column values are
    ''' concatenated with nothing between them, so any spacing must already be in the values, and
    ''' DBNull.ToString adds nothing. Example: a row ("12", DBNull, "AB") becomes 12AB.
    ''' </summary>
    Public Sub SaveAsCSVIndex(ByVal sCSVFile As String, ByVal dsCsv As System.Data.DataSet)
        If dsCsv Is Nothing Then Return

        Dim dr As DataRow
        Dim TabOd As Integer
        Dim TabDo As Integer
        Dim ii As Integer
        Dim s As String

        Dim m_dsCsv As System.IO.StreamWriter
        m_dsCsv = New StreamWriter(sCSVFile)

        TabOd = 0
        TabDo = dsCsv.Tables.Count - 1


        Try
            For i As Integer = TabOd To TabDo
                For Each dr In dsCsv.Tables(i).Rows
                    s = ""

                    For ii = 0 To dsCsv.Tables(i).Columns.Count - 1
                        s &= dr(ii).ToString
                    Next
                    m_dsCsv.WriteLine(s)
                Next
            Next

            m_dsCsv.Flush()
        Finally
            ' Close in Finally releases the file even when a row fails to convert.
            m_dsCsv.Close()
        End Try
        m_dsCsv = Nothing
    End Sub


    Private Sub lstSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifra_Firma.Validated
    End Sub
End Class
