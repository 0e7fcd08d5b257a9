' Exports one deduction type's data for a chosen firm, month, optional org unit and bank to a
' plain text file that a bank can receive. NacrtajEkran lays out the input fields, DrugoLoad and
' the firm's Validated handler prefill them, and IzvrsiObrabotka runs the export. The export
' resolves the folder through DefExportPath, looks up the bank's export mark, and fills the
' form-level dsCsv from the pl_ExportZadr procedure. SaveAsCSVIndex then writes dsCsv to disk, and
' the DataSet is reset afterwards so the next run starts empty.
Imports System.Data.SqlClient
Imports System.IO


Partial Public Class ObrExpZadr
    Inherits ObrOpst


    ''' <summary>
    ''' Shared by the month and org-unit inputs for validation marks, while the bank and deduction
    ''' inputs are built with Nothing in its place; NacrtajEkran points it at this form.
    ''' </summary>
    Dim GreskaProv As New System.Windows.Forms.ErrorProvider
    Dim lblSifra_Firma As New System.Windows.Forms.Label
    Dim lblImeFirma As New System.Windows.Forms.Label
    Private WithEvents lstSifra_Firma As New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Dim lblMesec As New System.Windows.Forms.Label
    Private WithEvents txtMesec As New txtGodinaMesec(GreskaProv)
    Dim lblSifra_Oe As New System.Windows.Forms.Label
    Dim lblImeOe As New System.Windows.Forms.Label
    ''' <summary>
    ''' Not WithEvents, because no handler here reacts to it; a blank value is sent to the procedure
    ''' as DBNull.
    ''' </summary>
    Dim txtSifra_Oe As New BridanoSifra("OrgEd", 6, lblImeOe, GreskaProv, True)
    Dim lblSif_Banka As New System.Windows.Forms.Label
    Dim lblImeBanka As New System.Windows.Forms.Label
    Private WithEvents txtBanka As New BridanoSifra("Banki", 6, lblImeBanka, Nothing)
    Dim lblSif_Zadr As New System.Windows.Forms.Label
    Dim lblImeZadr As New System.Windows.Forms.Label
    Private WithEvents txtZadr As New BridanoSifra("Zadrski", 6, lblImeZadr, Nothing)

    ''' <summary>
    ''' Form-level so SaveAsCSVIndex can read what IzvrsiObrabotka filled; it keeps rows across runs
    ''' unless reset.
    ''' </summary>
    Dim dsCsv As New System.Data.DataSet()
    Dim mCSV As New CSVData()
    Dim strImeFileStavr As String = "Zadrska_"
    Dim mseparator As Char = " "
    Dim mTextQualifier As Char = " "

    Dim OznExp As String

    ''' <summary>
    ''' True until the firm selector is first validated, so the firm's current month is copied into
    ''' txtMesec only once.
    ''' </summary>
    Dim wPrvoVl As Boolean = True
    '---------------------------------------------------------------------------------------
    Sub New(ByVal AktMoznost As String)

        MyBase.New("", AktMoznost)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub
    '----------------------------------------------------------------------------------------
    Protected Overrides Function ImeObrabotka() As String
        Select Case TekParam.Drzava
            Case "MK" : Return "EKSPORT ZADR{KI ZA BANKA"
            Case "KS" : Return "EKSPORTI BURIM BANK"
            Case "SR" : Return "ZADRZAVANJE IZVOZ BANKA"
        End Select
    End Function
    '-----------------------------------------------------------------------------------------------------------------
    Protected Overrides Function ImaDodOpc() As Boolean
        Return True
    End Function
    '------------------------------------------------------------------------------------
    Protected Overrides Sub NacrtajEkran()

        GreskaProv.ContainerControl = Me

        ' Field order below is the on-screen tab order: firm, month, org unit, deduction, bank.
        OpstiPodatociForma("meni-promcena", 380, LorriBex.fontTekNum, 9, 880)

        'PodesuvanjeNaMaskite - osnovna gusta maska, siv text, visina koloni (ekran)
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)

        'NADOLU
        NovBezGroup()
        NadoluTekMe(0.7)
        DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblImeFirma, 20)
        DodPoleMe("m-godmes", 7, lblMesec, txtMesec)
        DodPoleOpisMe("m-sifoe", 6, lblSifra_Oe, txtSifra_Oe, lblImeOe, 10)
        DodPoleOpisMe("m-sifzadr", 6, lblSif_Zadr, txtZadr, lblImeZadr, 10)
        DodPoleOpisMe("m-sifban", 6, lblSif_Banka, txtBanka, lblImeBanka, 10)
        ZavrsiNovBezGroup()

    End Sub
    '---------------------------------------------------------------------------------------
    Protected Overrides Sub DrugoLoad()
        ' Preselects the configured default firm when one is set, so the user can start at the
        ' month field.
        If TekParam.DefFirma <> "" Then
            lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
        End If
    End Sub
    '------------------------------------------------------------------------
    Protected Overrides Function TocnaVisina() As Integer
        Return 550
    End Function
    Private Function DefExportPath() As String

        Dim Komanda As New SqlClient.SqlCommand
        Dim RRead As SqlClient.SqlDataReader
        Dim Pateka As String

        Pateka = ""

        Try

            ' Asks pl_VratiPateka for the selected firm's export root; only the first returned
            ' row's PatekaExport is read.
            With Komanda
                .Connection = cn
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_VratiPateka"

                .Parameters.Clear()
                .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", lstSifra_Firma.SelektiranaSifra))

            End With

            RRead = Komanda.ExecuteReader(CommandBehavior.Default)
            If RRead.Read Then
                Pateka = Konv.ObjVoStr(RRead!PatekaExport)
            End If
            RRead.Close()
            ' A missing or empty path falls back to C:\Plata, and every result gets \Zadrski
            ' appended, so a stored D:\Exp becomes D:\Exp\Zadrski.
            If Pateka = "" Then
                Pateka = "C:\Plata"
            End If

            Pateka &= "\Zadrski"
        Catch ex As Exception
            ' On any error the user sees the exception and the function returns an empty string,
            ' which IzvrsiObrabotka treats as failure.
            MessageBox.Show(ex.GetBaseException.ToString & " " & ex.Message)
            Pateka = ""
        End Try

        Return Pateka

    End Function

    Protected Overrides Sub IzvrsiObrabotka()

        Dim DataAdapter As New SqlClient.SqlDataAdapter
        Dim Komanda As New SqlClient.SqlCommand
        Dim ImeFile As String
        Dim Greski As Greski
        Dim B As BazaBanki

        Dim NazivOp As String = "Eksport na zadr[ki"
        Dim pateka As String = DefExportPath()
        DataAdapter = New SqlClient.SqlDataAdapter()
        TekstPoraki.Text = ""
        TekstPoraki.BackColor = Color.White

        'utvrduvanje na oznakata za eksport 
        B = New BazaBanki
        ' The bank lookup happens before the path check, so OznExp is refreshed even on a run that
        ' stops for lack of a folder.
        If B.Podigni(txtBanka.Text, PodigniOpcii.Postoecki, Greski) Then
            OznExp = B.Oznaka
        Else
            OznExp = ""
        End If

        ' An empty path only comes from the error branch of DefExportPath, so the run stops with a
        ' red failure message.
        If pateka = "" Then
            TekstPoraki.Text = "Neuspe{no"
            TekstPoraki.BackColor = Color.Red
            Exit Sub
        End If

        ' Creates the whole folder chain on first use, so the file write below has a directory to
        ' go into.
        If Not Directory.Exists(pateka) Then
            Directory.CreateDirectory(pateka)
        End If

        Try
            With Komanda
                .Connection = cn
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_ExportZadr"

                .Parameters.Clear()
                .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", lstSifra_Firma.SelektiranaSifra()))
                .Parameters.Add(New SqlClient.SqlParameter("@GodMes", txtMesec.Text))
                ' IIf evaluates both branches but only picks one; an empty org unit lets the
                ' procedure see NULL instead of an empty string.
                .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Oe", IIf(txtSifra_Oe.Text = "", DBNull.Value, txtSifra_Oe.Text)))
                .Parameters.Add(New SqlClient.SqlParameter("@Sif_Zadr", txtZadr.Text))
                .Parameters.Add(New SqlClient.SqlParameter("@OznExp", OznExp))
            End With

            DataAdapter.SelectCommand = Komanda
            ' dsCsv is a form field, so Fill adds to whatever is already in it; the Reset after
            ' the write attempt is what keeps one run's rows out of the next.
            DataAdapter.Fill(dsCsv)

            Try
                mCSV.CSVDataSet = dsCsv
                mCSV.Separator = mseparator
                ' The file name is Zadrska_, then the deduction code and the month, each passed
                ' through LorriBex.SrediSifra with length 6 and joined by an underscore, then
                ' .txt.
                Dim ImeFileBroevi As String = strImeFileStavr & DopolnitelnoIme()
                ImeFile = pateka & "\" & ImeFileBroevi & ".txt"
                '-----------------------------
                SaveAsCSVIndex(ImeFile)
                '-----------------------------
            Catch ex As Exception
                ' Write errors are caught here and only reported in the message box, so the outer
                ' block still appends Gotovo after them.
                TekstPoraki.AppendText("" & vbCrLf)
                TekstPoraki.AppendText("GRESKA PRI EKSPORT: Pripremi podatoci za zadrski" & vbCrLf)
                TekstPoraki.AppendText("GRESKA: " & ex.Message & vbCrLf)
                TekstPoraki.ScrollToCaret()
                Application.DoEvents()
            Finally
                dsCsv.Reset()
            End Try

            TekstPoraki.Text &= "Gotovo "

        Catch ex As Exception
            ' Reached when the command or Fill throws; the box turns red and the message is also
            ' shown in a dialog.
            TekstPoraki.Text = "Neuspe{no"
            TekstPoraki.BackColor = Color.Red
            TekstPoraki.ForeColor = Color.Black
            MessageBox.Show(ex.Message, "GRESKA", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes every table in dsCsv, one line per row, with each column's ToString value
    ''' concatenated in column order and nothing placed between them, so a row of 001, ABC and 12
    ''' becomes 001ABC12.
    ''' </summary>
    Public Sub SaveAsCSVIndex(ByVal sCSVFile As String)
        Dim prt, i1 As Integer
        Dim oOneRecord As System.Data.DataRow
        If Me.dsCsv Is Nothing Then
            Exit Sub
        End If
        ' Opening a StreamWriter on a path replaces any existing file of the same name, so
        ' rerunning the same deduction and month overwrites it.
        Dim file As New StreamWriter(sCSVFile)
        Dim sROw As String
        Try
            For prt = 0 To dsCsv.Tables.Count - 1
                For Each oOneRecord In dsCsv.Tables(prt).Rows
                    sROw = ""
                    For i1 = 0 To dsCsv.Tables(prt).Columns.Count - 1
                        sROw = sROw & oOneRecord.Item(i1).ToString
                    Next
                    file.WriteLine(sROw)
                Next
            Next
            file.Flush()
        Finally
            file.Close()
        End Try
        file = Nothing
    End Sub

  
    Private Function DopolnitelnoIme() As String
        ' Builds the variable part of the export file name from the deduction code and the month,
        ' in that order.
        Dim s As String = LorriBex.SrediSifra(txtZadr.Text, 6)
        s &= "_" & LorriBex.SrediSifra(txtMesec.Text, 6)
        Return s
    End Function
    '------------------------------------------------------------------------------------------------
    Protected Overrides Sub NaknPoPotv()
        ' Returns focus to the firm selector, the first field of the form.
        Me.ActiveControl = lstSifra_Firma
    End Sub
    '-----------------------------------------------------------------------------------------------------
    Protected Overrides Function DefMeniLevo() As String()
        Dim St() As String
        ' Three entries, with the first left empty; the other two are menu keys for this form's
        ' left menu.
        ReDim St(2)
        St(0) = ""
        St(1) = "a-zarabeden"
        St(2) = "a-ispllisti"

        Return St
    End Function


    Private Sub lstSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifra_Firma.Validated
        Dim G As Greski

        If wPrvoVl Then
            Dim B As New BazaFirmi
            ' Copies the firm's Tek_GodMes_Pres into the month only when the firm loads and that
            ' value is non-empty; otherwise the month is left as typed.
            If B.Podigni(lstSifra_Firma.SelektiranaSifra, PodigniOpcii.Postoecki, G) Then
                If B.Tek_GodMes_Pres <> "" Then
                    txtMesec.Text = B.Tek_GodMes_Pres
                End If
            End If
            ' Cleared even when the lookup fails, so choosing another firm later never overwrites
            ' the month.
            wPrvoVl = False
        End If
    End Sub

End Class
