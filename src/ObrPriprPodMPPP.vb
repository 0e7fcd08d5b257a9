' Exports payroll rows for one firm and month to a semicolon-separated MPIN file in the firm's
' export folder. IzvrsiObrabotka finds the folder through DefExportPath and may first load a
' header table into dsCsv. It then adds the detail rows as a second table and hands the set to
' SaveAsCSVIndex, which writes every table in order, after which the set is reset. A positive
' starting number switches the run to append mode, where the header query is skipped and the
' existing file is extended instead of replaced. Confirming a firm fills the month field from that
' firm's current period.
Imports System.IO

Public Class ObrPriprPodMPPP
    Inherits ObrOpst

    Private mCSV As New CSVData
    Private dsCsv As New System.Data.DataSet
    Private strImeFileStavr As String = "MPIN_"

    ''' <summary>
    ''' The qualifier ";" ends every line. A value containing ";" is written between double quotes,
    ''' with any quote in it doubled: a;b becomes "a;b".
    ''' </summary>
    Private mseparator As Char = ";"
    Private mTextQualifier As Char = ";"

    ''' <summary>
    ''' Set at the start of each IzvrsiObrabotka run and read by SaveAsCSVIndex, so a direct call to
    ''' SaveAsCSVIndex uses the mode of the last run.
    ''' </summary>
    Private DopolnuvamFile As Boolean = False

    Public Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)

        InitializeComponent()

    End Sub


    Protected Overrides Function ImeObrabotka() As String
        Return "PRIPREMA NA PODATOCI ZA MPIN"
    End Function


    ''' <summary>
    ''' Builds the variable part of the file name by joining the formatted firm code, the trimmed
    ''' obligation type and the formatted month with underscores. With the default obligation this
    ''' gives names of the form MPIN_&lt;firm&gt;_101_&lt;month&gt;.CSV.
    ''' </summary>
    Private Function DopolnitelnoIme() As String

        DopolnitelnoIme = LorriBex.SrediSifra(lstSifra_Firma.SelektiranaSifra, 2) & "_" & _
         txtVidObvrska.Text.Trim & "_" & LorriBex.SrediSifra(txtMesec.Text, 6)
    End Function

    ''' <summary>
    ''' Reads PatekaExport for the selected firm through pl_VratiPateka and falls back to C:\Plata
    ''' when no row or an empty value comes back. An exception before a value is read shows a
    ''' message box and leaves the empty string, and IzvrsiObrabotka then stops without exporting.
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

        Catch ex As Exception
            MessageBox.Show(ex.GetBaseException.ToString & " " & ex.Message)
        End Try
    End Function

    Protected Overrides Function ImaDodOpc() As Boolean
        Return True
    End Function

    Protected Overrides Sub NacrtajEkran()

        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("meni-promcena", 380, LorriBex.fontTekNum, 9, 880)
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)
        NovBezGroup()
        NadoluTekMe(0.7)
        DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblImeFirma, 20)
        DodPoleMe("m-godmes", 7, lblMesec, txtMesec)
        DodPoleMe("m-vidobv", 3, lblObvrska, txtVidObvrska)
        DodPoleMe("m-pocodrbr", 3, lblPocOdRbr, txtPocOdRbr)
        DodPoleOpisMe("m-sifrabod", 6, lblSifra_RabOd, txtSifra_RabOd, lblImeRabOd, 30)
        DodPoleOpisMe("m-sifrabdo", 6, lblSifra_RabDo, txtSifra_RabDo, lblImeRabDo, 30)

        ZavrsiNovBezGroup()
    End Sub

    ''' <summary>
    ''' Preselects the default firm and sets the obligation type to 101. It also moves the
    ''' start-number label and box onto the obligation row, to its right, and takes the box out of
    ''' the tab order so that tabbing skips it.
    ''' </summary>
    Protected Overrides Sub DrugoLoad()

        If Not TekParam.DefFirma = "" Then lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
        txtVidObvrska.Text = "101"
        txtVidObvrska.MaxLength = 3

        With lblPocOdRbr
            .Left = txtVidObvrska.Right + 20
            .Top = txtVidObvrska.Top
        End With

        With txtPocOdRbr
            .TabStop = False
            .Top = lblPocOdRbr.Top
            .Left = lblPocOdRbr.Right + 5
            .MaxLength = 3
        End With

    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return 550
    End Function

    Protected Overrides Sub IzvrsiObrabotka()
        Dim da As SqlClient.SqlDataAdapter
        Dim dt As DataTable
        Dim strImeObrabotka As String = "Pripremi podatoci za MPIN"
        Dim cmd As SqlClient.SqlCommand
        Dim s As String


        Dim sIgnRbr As String

        cmd = New SqlClient.SqlCommand
        da = New SqlClient.SqlDataAdapter
        dt = New DataTable("Rabotnici")

        s = DefExportPath()
        TekstPoraki.Text = ""
        TekstPoraki.BackColor = Color.White

        ' A positive start number means append mode, while zero or a negative value writes a new
        ' file with its header.
        If Konv.ObjVoInt(txtPocOdRbr.Text) > 0 Then
            DopolnuvamFile = True
        Else
            DopolnuvamFile = False

        End If


        ' An empty path means DefExportPath failed. CreateDirectory also creates any missing
        ' parent folders.
        If s = "" Then Return
        If Not Directory.Exists(s) Then Directory.CreateDirectory(s)

        Try

            With cmd
                .Connection = cn
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_PripremiHeaderZaMPIN"
                .Parameters.Clear()
                .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", lstSifra_Firma.SelektiranaSifra))
                .Parameters.Add(New SqlClient.SqlParameter("@GodMes", txtMesec.Text))
                .Parameters.Add(New SqlClient.SqlParameter("@Vid_Obvrska", txtVidObvrska.Text))
            End With
            ' In append mode the header table is never loaded, so the appended file gets only
            ' detail rows.
            If Not DopolnuvamFile Then
                da.SelectCommand = cmd
                da.Fill(dsCsv)

            End If
        Catch ex As Exception
            TekstPoraki.AppendText(vbCrLf & strImeObrabotka & ": " & ex.Message)
        End Try

        sIgnRbr = TekParam.ZemiStr("IgnorirajRbrVoMpin").Trim

        Try
            With cmd
                .Connection = cn
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_PripremiZaMPIN"
                .Parameters.Clear()
                .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", lstSifra_Firma.SelektiranaSifra))
                .Parameters.Add(New SqlClient.SqlParameter("@GodMes", txtMesec.Text))
                ' Empty worker bounds are sent as DBNull rather than as zero.
                .Parameters.Add(New SqlClient.SqlParameter("@Sif_RabotOd", IIf(txtSifra_RabOd.Text = "", DBNull.Value, Konv.ObjVoInt(txtSifra_RabOd.Text))))
                .Parameters.Add(New SqlClient.SqlParameter("@Sif_RAbotDo", IIf(txtSifra_RabDo.Text = "", DBNull.Value, Konv.ObjVoInt(txtSifra_RabDo.Text))))
                ' Any non-blank IgnorirajRbrVoMpin setting sends "D", and a blank one sends
                ' DBNull.
                .Parameters.Add(New SqlClient.SqlParameter("@IgnRbr", IIf(sIgnRbr = "", DBNull.Value, "D")))
            End With

            da.SelectCommand = cmd
            da.Fill(dt)

            Try
                ' The detail table is added after the header table, so header lines come before
                ' detail lines in the file.
                dsCsv.Tables.Add(dt)
                mCSV.CSVDataSet = dsCsv
                mCSV.Separator = mseparator


                SaveAsCSVIndex(s & "\" & strImeFileStavr & DopolnitelnoIme() & ".CSV")

            Catch ex As Exception
                TekstPoraki.AppendText(vbCrLf & _
                    "GRESKA PRI EKSPORT: Pripremi podatoci za MPIN" & vbCrLf)
                TekstPoraki.AppendText("GRESKA: " & ex.Message & vbCrLf)
                TekstPoraki.ScrollToCaret()
                Application.DoEvents()
            Finally
                ' Reset drops both tables so the next run starts from an empty set. Without it, a
                ' second run would fail when it adds another table named Rabotnici.
                dsCsv.Reset()
            End Try

            ' This is reached even when the inner handler caught an export error, so Gotovo can
            ' follow an error message.
            TekstPoraki.Text &= "Gotovo "

        Catch ex As Exception
            ' When the detail query fails, the Reset in the inner Finally is not reached. Clear
            ' then empties the rows of any header table but keeps the table itself.
            dsCsv.Clear()
            TekstPoraki.AppendText(vbCrLf & strImeObrabotka & ": " & ex.Message)
        End Try
    End Sub

    Protected Overrides Sub NaknPoPotv()
        Me.ActiveControl = lstSifra_Firma
    End Sub


    Protected Overrides Function DefMeniLevo() As String()
        Return New String() {"", "a-komint", "a-zadrski"}
    End Function
    ''' <summary>
    ''' Writes one line per row of every table in dsCsv, taking the tables in index order. Fields
    ''' are joined with the separator, a DBNull field writes nothing, and each line ends with the
    ''' qualifier. Example: a row ("A", "B", "x;y") becomes A;B;"x;y";.
    ''' </summary>
    Public Sub SaveAsCSVIndex(ByVal sCSVFile As String)

        If dsCsv Is Nothing Then Return

        Dim dr As DataRow
        Dim TabOd As Integer
        Dim TabDo As Integer
        Dim ii As Integer
        Dim m_dsCsv As System.IO.StreamWriter
        Dim s As String
        Dim fs As FileStream

        ' FileMode.Append creates the file when it is missing and otherwise writes after its end.
        ' FileMode.Create truncates an existing file.
        If DopolnuvamFile Then
            fs = New FileStream(sCSVFile, FileMode.Append)
        Else
            fs = New FileStream(sCSVFile, FileMode.Create)
        End If

        m_dsCsv = New StreamWriter(fs)

        TabOd = 0
        TabDo = dsCsv.Tables.Count - 1


        Try
            For i As Integer = TabOd To TabDo
                For Each dr In dsCsv.Tables(i).Rows
                    s = ""

                    For ii = 0 To dsCsv.Tables(i).Columns.Count - 1

                        ' The separator goes before a field only once the line already holds text.
                        If s.Length > 0 Then s &= mseparator

                        If Not dr(ii) Is DBNull.Value Then
                            If InStr(dr(ii).ToString, mseparator) > 0 Then
                                s &= ControlChars.Quote & dr(ii).ToString.Replace(ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote
                            Else
                                s &= dr(ii).ToString
                            End If
                        End If
                    Next
                    s &= mTextQualifier
                    m_dsCsv.WriteLine(s)
                Next
            Next

            m_dsCsv.Flush()
        Finally
            ' Closing the writer in Finally also closes the underlying FileStream, so the file is
            ' released even when a row fails.
            m_dsCsv.Close()
        End Try
        m_dsCsv = Nothing
    End Sub


    ''' <summary>
    ''' After a firm is confirmed, loads its record and copies its current period into the month
    ''' field when that period is not empty. A failed load leaves the month unchanged.
    ''' </summary>
    Private Sub lstSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifra_Firma.Validated
        Dim BF As BazaFirmi
        Dim gr As Greski
        BF = New BazaFirmi

        If BF.Podigni(lstSifra_Firma.SelektiranaSifra, PodigniOpcii.Postoecki, gr) Then
            If BF.Tek_GodMes_Pres <> "" Then
                txtMesec.Text = BF.Tek_GodMes_Pres
            End If
        End If
    End Sub
End Class
