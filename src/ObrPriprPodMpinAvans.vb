''' <summary>
''' Exports advance-payment data for one firm and year-month to a semicolon-separated CSV file.
''' NacrtajEkran builds the input fields, and DrugoLoad fills in defaults. IzvrsiObrabotka does the
''' work: it gets the export folder from DefExportPath, loads a header result and then detail rows
''' into the shared dsCsv, and has SaveAsCSVIndex write every table into one file named through
''' DopolnitelnoIme. dsCsv is reset before loading and again after writing, so each run starts
''' empty. Leaving the firm field loads that firm's current year-month into the month box.
''' </summary>
Public Class ObrPriprPodMpinAvans
    Inherits wPlata5.ObrOpst
    Private GreskaProv As New ErrorProvider
    Dim lblSifra_Firma As Label = New Label
    Dim lblImeFirma As Label = New Label
    Private WithEvents lstSifra_Firma As OpstBridanoComboBox = New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Dim lblImeZadr As Label = New Label
    Dim lblSif_zadr As Label = New Label
    Private WithEvents txtSif_Zadr As BridanoSifra = New BridanoSifra("Zadrski", 6, lblImeZadr, GreskaProv)
    Dim lblObvrska As Label = New Label
    Private WithEvents txtVidObvrska As OpstTextBox = New OpstTextBox
    Dim lblPocOdRbr As Label = New Label
    Private WithEvents txtPocOdRbr As OpstTextBox = New OpstTextBox
    Dim lblMesec As Label = New Label
    Private WithEvents txtMesec As txtGodinaMesec = New txtGodinaMesec(GreskaProv)


    Dim mCSV As CSVData = New CSVData
    ''' <summary>
    ''' Shared by IzvrsiObrabotka and SaveAsCSVIndex. The header table is filled first and the
    ''' detail table is added second, and the file rows follow that table order.
    ''' </summary>
    Dim dsCsv As DataSet = New dataset
    Dim strImeFileStavr As String = "MPIN_Avans_"
    Dim mseparator As Char = ";"
    ''' <summary>
    ''' Appended after the last column of every written line, so each line ends with one extra ";".
    ''' </summary>
    Dim mTextQualifier As Char = ";"

    Public Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Protected Overrides Function ImeObrabotka() As String
        Return "PRIPREMA NA AVANS ZA MPIN"
    End Function
    ''' <summary>
    ''' Each part goes through LorriBex.SrediSifra with widths 2, 6 and 3, and the parts are joined
    ''' with underscores. The file name then becomes
    ''' MPIN_Avans_&lt;firm&gt;_&lt;month&gt;_&lt;withholder&gt;.CSV.
    ''' </summary>
    Private Function DopolnitelnoIme() As String
        Dim Del1 As String
        Del1 = LorriBex.SrediSifra(Me.lstSifra_Firma.SelektiranaSifra, 2)
        Del1 = Del1 & "_" & LorriBex.SrediSifra(Me.txtMesec.Text, 6)
        Del1 = Del1 & "_" & LorriBex.SrediSifra(Me.txtSif_Zadr.Text, 3)
        Return Del1
    End Function

    ''' <summary>
    ''' Reads PatekaExport from the first row that pl_VratiPateka returns for the selected firm. An
    ''' empty value or no row gives C:\Plata. If the query throws before a path is read, the message
    ''' is shown and "" is returned, which makes IzvrsiObrabotka stop.
    ''' </summary>
    Private Function DefExportPath() As String
        Dim PatekaExp As String = ""
        Dim cmd As New SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader
        Try
            With cmd
                .Connection = modPrv.cn
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_VratiPateka"
                .Parameters.Clear()
                .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Sifra_Firma", lstSifra_Firma.SelektiranaSifra))
            End With
            ' Runs on the shared connection modPrv.cn. The reader is closed right after the single
            ' read so later commands can use that connection.
            dr = cmd.ExecuteReader(CommandBehavior.Default)
            If dr.Read Then
                PatekaExp = Konv.ObjVoStr(dr("PatekaExport"))
            End If
            dr.Close()

            If PatekaExp = "" Then
                PatekaExp = "C:\Plata"
            End If
        Catch ex As Exception
            MessageBox.Show(ex.GetBaseException.ToString & " " & ex.Message)
        End Try
        Return PatekaExp
    End Function

    Protected Overrides Function ImaDodOpc() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' The fields are added in display order: firm, year-month, withholder, obligation type, then
    ''' start number. The number after each field name sets its width.
    ''' </summary>
    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("meni-promcena", 380, LorriBex.fontTekNum, 9, 880)
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)

        NovBezGroup()
        NadoluTekMe(0.7)
        DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblImeFirma, 20)
        DodPoleMe("m-godmes", 7, lblMesec, Me.txtMesec)
        DodPoleOpisMe("m-sifzadr", 5, lblSif_zadr, txtSif_Zadr, lblImeZadr, 25)
        DodPoleMe("m-vidobv", 3, lblObvrska, txtVidObvrska)
        DodPoleMe("m-pocodrbr", 3, lblPocOdRbr, txtPocOdRbr)

        ZavrsiNovBezGroup()


    End Sub

    Protected Overrides Sub DrugoLoad()
        ' The firm is preselected only when a default firm is configured.
        If TekParam.DefFirma <> "" Then
            Me.lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
        End If
        ' The obligation type defaults to "100" and is limited to three characters; it is sent as
        ' @Vid_Obvrska in the header query.
        Me.txtVidObvrska.Text = "100"
        Me.txtVidObvrska.MaxLength = 3
        ' Puts the start-number label and box on the same row, to the right of the obligation box.
        ' TabStop is off, so tabbing skips the box.
        With Me.lblPocOdRbr
            .Left = Me.txtVidObvrska.Right + 20
            .Top = Me.txtVidObvrska.Top
        End With
        With Me.txtPocOdRbr
            .TabStop = False
            .Top = Me.lblPocOdRbr.Top
            .Left = Me.lblPocOdRbr.Right + 5
            .MaxLength = 3
        End With
    End Sub
    Protected Overrides Function TocnaVisina() As Integer
        Return 550
    End Function

    Protected Overrides Sub IzvrsiObrabotka()
        Dim akt As String = "Pripremi Avans za MPIN"
        Dim cmd As New SqlClient.SqlCommand
        Dim da As New SqlClient.SqlDataAdapter
        'declara datatable
        Dim DT As New DataTable
        Dim DT_preth As DataTable
        DT_preth = New DataTable


        Dim ExportPath As String

        ExportPath = DefExportPath()
        ' An empty path means DefExportPath failed, so nothing is exported.
        If ExportPath = "" Then Exit Sub


        TekstPoraki.Text = ""
        TekstPoraki.BackColor = Color.White
        If IO.Directory.Exists(ExportPath) = False Then
            IO.Directory.CreateDirectory(ExportPath)
        End If
        ' Clears tables left from an earlier run so they are not written again.
        Me.dsCsv.Reset()
        Try
            ' The header query takes the firm, the month and the obligation type. Filling dsCsv
            ' directly makes the header the first table in the file.
            With cmd
                .Connection = modPrv.cn
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_PripremiHeaderZaMPIN"
                .Parameters.Clear()
                .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Sifra_Firma", lstSifra_Firma.SelektiranaSifra))
                .Parameters.Add(New System.Data.SqlClient.SqlParameter("@GodMes", txtMesec.Text))
                .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Vid_Obvrska", Me.txtVidObvrska.Text))
            End With
            da.SelectCommand = cmd
            da.Fill(Me.dsCsv)
        Catch ex As Exception
            ' A header failure is only reported, and the detail step still runs, so the file can
            ' hold detail rows only.
            Me.TekstPoraki.AppendText(vbCrLf & akt & ": " & ex.Message)
        End Try

        Try
            ' Reuses the same command. Parameters.Clear keeps the header parameters from being
            ' sent to this procedure, which takes the withholder code instead of the obligation
            ' type.
            With cmd
                .Connection = modPrv.cn
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_PripremiZaMPINAvans"
                .Parameters.Clear()
                .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Sifra_Firma", lstSifra_Firma.SelektiranaSifra))
                .Parameters.Add(New System.Data.SqlClient.SqlParameter("@GodMes", txtMesec.Text))
                .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Sif_Zadr", Me.txtSif_Zadr.Text))
            End With
            da.SelectCommand = cmd

            ' Filled into its own table and then added to dsCsv, so it comes after the header
            ' table.
            da.Fill(DT_preth)
            Try
                Me.dsCsv.Tables.Add(DT_preth)
                mCSV.CSVDataSet = Me.dsCsv
                mCSV.Separator = CChar(mseparator)
                Call SaveAsCSVIndex(ExportPath & "\" & Me.strImeFileStavr & DopolnitelnoIme() & ".CSV")
            Catch ex As Exception
                Me.TekstPoraki.AppendText(vbCrLf & "GRESKA PRI EKSPORT: " & "Pripremi Avans za MPIN" & vbCrLf)
                Me.TekstPoraki.AppendText("GRESKA: " + ex.Message + vbCrLf)
                Me.TekstPoraki.ScrollToCaret()
                Application.DoEvents()
            Finally
                ' Runs even when writing fails, leaving dsCsv empty for the next run. "Gotovo" is
                ' appended in both cases because the inner Catch handles export errors.
                Me.dsCsv.Reset()
            End Try
            Me.TekstPoraki.Text &= "Gotovo "
        Catch ex As Exception
            Me.TekstPoraki.AppendText(vbCrLf & akt & ": " & ex.Message)
        End Try

    End Sub

    Protected Overrides Sub NaknPoPotv()
        Me.ActiveControl = Me.lstSifra_Firma
    End Sub


    ''' <summary>
    ''' The left menu has three entries, and the first one is empty.
    ''' </summary>
    Protected Overrides Function DefMeniLevo() As String()
        Dim StrMeni() As String = New String(2) {}

        StrMeni(0) = ""
        StrMeni(1) = "a-komint"
        StrMeni(2) = "a-zadrski"
        Return StrMeni
    End Function

    ''' <summary>
    ''' Writes each row of each table in dsCsv, in table order, with no column-name line. DBNull
    ''' becomes an empty field. A value that contains ";" is wrapped in quotes, with any inner
    ''' quotes doubled. For example, the row ("12", "A;B", DBNull) gives 12;"A;B";; because the null
    ''' adds nothing after its separator and mTextQualifier adds the final ";".
    ''' </summary>
    Public Sub SaveAsCSVIndex(ByVal sCSVFile As String)
        Dim r As DataRow
        Dim i As Int32
        Dim j As Int32
        Dim s As String
        Dim sW As IO.StreamWriter
        Dim LenString As Int32
        Dim myEnumerator As System.Collections.IEnumerator

        If dsCsv Is Nothing Then
            Exit Sub
        End If

        ' Creating the writer this way replaces any existing file of the same name. The Finally
        ' block closes it even if a row fails.
        sW = New IO.StreamWriter(sCSVFile)
        LenString = 0

        Try
            For i = 0 To dsCsv.Tables.Count - 1

                myEnumerator = dsCsv.Tables(i).Rows.GetEnumerator
                Do While myEnumerator.MoveNext()
                    r = DirectCast(myEnumerator.Current, DataRow)
                    s = ""
                    For j = 0 To dsCsv.Tables(i).Columns.Count - 1
                        If s.Length > 0 Then s &= mseparator
                        If Not (r(j) Is DBNull.Value) Then
                            If InStr(r(j).ToString, mseparator) > 0 Then
                                s &= ControlChars.Quote & r(j).ToString.Replace(ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote
                            Else
                                s &= r(j).ToString
                            End If
                        End If
                    Next j
                    s &= mTextQualifier


                    sW.WriteLine(s)
                Loop
            Next i
            sW.Flush()
        Finally
            sW.Close()
        End Try
        sW = Nothing
    End Sub




    ''' <summary>
    ''' Runs when focus leaves the firm field. If BazaFirmi.Podigni finds the firm and its
    ''' Tek_GodMes_Pres is not empty, that value overwrites whatever is in the month box.
    ''' </summary>
    Private Sub lstSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifra_Firma.Validated
        Dim bg As New BazaFirmi
        Dim gr As Greski

        If bg.Podigni(lstSifra_Firma.SelektiranaSifra, PodigniOpcii.Postoecki, gr) Then
            If bg.Tek_GodMes_Pres <> "" Then
                Me.txtMesec.Text = bg.Tek_GodMes_Pres
            End If
        End If
    End Sub

End Class
