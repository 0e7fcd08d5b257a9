''' <summary>
''' Builds and runs a parameter form for recaps of other (non-salary) payments: the user picks a
''' firm, year-month, payment type, organisational unit, bank, date range and output options. On
''' confirmation, IzvrsiPrikaz sets the current firm and checks privileges. It then does one of
''' three things: exports the payments to a text file in the firm's export folder, shows the
''' personal-tax review, or shows the recap report. Independently of that choice, it can print
''' net-payment and personal-tax payment orders from stored-procedure data. Before printing, the
''' shared DecSep and ThouSep are loaded from payment-slip settings, and SrediIznos uses them to
''' format amounts. dsNetoIznos and dsPD are filled for each print run and cleared afterwards.
''' </summary>
Public Class PodgRekapDrIsplati
    Inherits PodgOpst
    Shared ProcitajPret As New ZemiVirman
    ''' <summary>
    ''' Shared across every instance. PecatiVirmaniPD and PecatiVirmaniISP reload it before
    ''' printing, and the Shared SrediIznos reads it. A blank value makes SrediIznos strip the "."
    ''' from formatted amounts.
    ''' </summary>
    Shared DecSep As String = ""
    ''' <summary>
    ''' Same lifecycle as DecSep. A blank value makes SrediIznos strip every "," from formatted
    ''' amounts.
    ''' </summary>
    Shared ThouSep As String = ""

    Public Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Declared above txtGodMes because field initializers run in textual order, and txtGodMes
    ''' receives this provider in its constructor.
    ''' </summary>
    Private GreskaProv As New ErrorProvider
    '' Dodadeni Controls ...
    Private lblSifra_Firma As New Label
    Private lblIme_Firma As New Label
    ''' <summary>
    ''' Firm selector. Its selected code feeds every query, the privilege check, the export path and
    ''' the export file name.
    ''' </summary>
    Private WithEvents lstSifra_Firma As OpstBridanoComboBox _
                       = New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)

    Private lblSifra_Oe As New Label
    Private lblIme_Oe As New Label
    ''' <summary>
    ''' lblIme_Oe is declared above so that it already exists when this initializer passes it in.
    ''' </summary>
    Private WithEvents txtOe As New BridanoSifra("OrgEd", 6 _
                                         , lblIme_Oe, Nothing)

    Private lblSif_Isplata As New Label
    Private lblVid_Isplata As New Label
    Private WithEvents lstSif_Isplata As OpstBridanoComboBox _
                       = New OpstBridanoComboBox("Isplati", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Private lblGodMes As Label = New Label
    Private WithEvents txtGodMes As txtGodinaMesec = New txtGodinaMesec(GreskaProv)

    Private lblSif_Banka As New Label
    Private lblImeBanka As Label = New Label
    ''' <summary>
    ''' lblImeBanka must stay declared before this line for the same initializer-order reason. The
    ''' code typed here selects the bank whose Oznaka decides whether, and how, the export runs.
    ''' </summary>
    Private WithEvents txtBanka As New BridanoSifra("Banki", 6, lblImeBanka, Nothing)
    ''' <summary>
    ''' True until the firm selector has been validated once. After that, changing the firm no
    ''' longer refills the year-month.
    ''' </summary>
    Private wPrvoVl As Boolean = True
    Private lblEksport As New Label
    Private lblEksportKom As New Label
    Private WithEvents chEksport As New OpstCheckBox
    Private WithEvents chEksportKom As New OpstCheckBox
    Private lblPD As New Label
    Private WithEvents chPD As New OpstCheckBox
    ''' <summary>
    ''' Its Separator is set to mseparator before saving, but both save routines write the rows
    ''' themselves.
    ''' </summary>
    Private mCSV As New CSVData
    ''' <summary>
    ''' Fixed prefix of the export file name, followed by DopolnitelnoIme and ".txt".
    ''' </summary>
    Private strImeFileExp As String = "Isplata"
    Private mseparator As Char = Chr(32)
    Private mTextQualifier As Char = Chr(32)
    Private lblPecati As New Label
    Private WithEvents chPecati As New OpstCheckBox
    Private lblPecatiPD As New Label
    Private WithEvents chPecatiPD As New OpstCheckBox
    ''' <summary>
    ''' Filled by PodigniNetoIsplatiZaVirmani and cleared after printing. Fill appends rows to
    ''' existing tables, so without the Clear a second run would print the first run's orders again.
    ''' </summary>
    Private dsNetoIznos As New DataSet
    ''' <summary>
    ''' Personal-tax counterpart of dsNetoIznos: filled by PodigniPDZaVirmani and cleared after
    ''' PecatiVirmaniPD.
    ''' </summary>
    Private dsPD As New DataSet

    Private lblOd As New Label
    Private lblDo As New Label
    Private WithEvents txtOd As New DatumTextBox
    Private WithEvents txtDo As New DatumTextBox

    Protected Overrides Function DaliMozePrekin() As Boolean
        Return True
    End Function

    Protected Overrides Function ImeInterno() As String
        Return ImeNaUserot + "PodgRekapDrIsplati"
    End Function

    Protected Overrides Function ImeIzvestaj() As String
        Return ("")
    End Function
    Protected Overrides Sub NacrtajEkran()
        Me.GreskaProv.ContainerControl = Me
        ' Lays out the left panel with the selection fields and the right panel with the export
        ' and print options and the date range.
        MyBase.OpstiPodatociForma("", 550, LorriBex.fontTekNum, 9, 880)
        MyBase.SetirajParamForma(LorriBex.TipoviMaski.Gusta)
        Me.NovContainer(Me.pnlLev)
        Me.NovBezGroup()
        Me.NadoluTekMe()

        '' Dodadi polinja vo tekovniot tab
        MyBase.DodPoleOpisMe("m-siffirma", 20, Me.lblSifra_Firma, Me.lstSifra_Firma, Me.lblIme_Firma)

        ' For firms marked "PKB" the year-month field is not placed on the form. The control still
        ' exists, and its Text is still passed to every query and report.
        If TekParam.ZemiStr("firmaozn").Trim <> "PKB" Then
            Me.DodPoleMe("m-godmes", 8, Me.lblGodMes, Me.txtGodMes)
        End If

        MyBase.DodPoleOpisMe("m-sifispl", 20, Me.lblSif_Isplata, Me.lstSif_Isplata, Me.lblVid_Isplata)

        MyBase.DodPoleOpisMe("m-sifoe", 6, Me.lblSifra_Oe, Me.txtOe, Me.lblIme_Oe)
        MyBase.DodPoleOpisMe("m-sifban", 6, Me.lblSif_Banka, Me.txtBanka, Me.lblImeBanka)
        MyBase.NadoluTekMe(2)
        MyBase.DodPoleMe("m-preglpd", 10, Me.lblPD, Me.chPD)
        Me.ZavrsiNovBezGroup()


        Me.NovContainer(Me.pnlDesen)
        Me.NovBezGroup()

        Me.DodPoleMe("m-eksport", 10, Me.lblEksport, Me.chEksport)
        Me.DodPoleMe("m-pecvirISP", 10, Me.lblPecati, Me.chPecati)
        Me.DodPoleMe("m-pecvirPD", 10, Me.lblPecatiPD, Me.chPecatiPD)

        Me.DodPoleMe("m-datumod", 8, Me.lblOd, Me.txtOd)
        Me.DodPoleMe("m-datumdo", 8, Me.lblDo, Me.txtDo)

        Me.ZavrsiNovBezGroup()
        Me.DefContainer()
    End Sub

    Protected Overrides Sub DrugoLoad()
        '' Staviprv kontrol afokus vo ovaa forma
        Me.ActiveControl = Me.lstSifra_Firma
        If TekParam.DefFirma <> "" Then
            Me.lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
        End If

        Me.IminjataPostavi()
    End Sub
    Private Sub IminjataPostavi()
        Me.lstSifra_Firma.Name = "tRabot"
        Me.txtGodMes.Name = "dGodMes"

        Me.chEksport.Name = "cExport"

    End Sub
    Protected Overrides Function TocnaVisina() As Integer
        Return MyBase.ZgolemenaVisina(2.9!)
    End Function

    Protected Overrides Sub NaknPoPotv()
        Me.ActiveControl = Me.lstSifra_Firma

    End Sub

    ''' <summary>
    ''' Order matters: the current firm is posted before the privilege check. Export takes
    ''' precedence over the personal-tax review, and the recap report runs only when neither box is
    ''' checked. The two print options run afterwards, whichever branch ran.
    ''' </summary>
    Protected Overrides Sub IzvrsiPrikaz()

        PostTekFirma(Me.lstSifra_Firma.SelektiranaSifra())
        ' If the privilege check for this org unit and firm fails, nothing is shown, exported or
        ' printed.
        If Not Me.ProveriPrivil(Me.txtOe.Text, Me.lstSifra_Firma.SelektiranaSifra()) Then
            Exit Sub
        End If

        If Me.chEksport.Checked Then
            Dim BB As New BazaBanki
            Dim OznEks As String
            Dim Gre As Greski
            ' The bank's Oznaka becomes the export marker. If the bank cannot be loaded, the
            ' marker is "" and EksportDrIsplati shows the missing-parameters message instead of
            ' exporting.
            If BB.Podigni(Me.txtBanka.Text, PodigniOpcii.Postoecki, Gre) Then
                OznEks = BB.Oznaka
            Else
                OznEks = ""
            End If
            Me.EksportDrIsplati(Me.lstSifra_Firma.SelektiranaSifra(), _
                                 Me.txtGodMes.Text, _
                                 Me.lstSif_Isplata.SelektiranaSifra().Trim(), _
                                 Me.txtOe.Text, _
                                 OznEks)
        ElseIf Me.chPD.Checked Then
            IzvIzvestai.PreglPersDanokDrIsplati(Me.KadeIzv, _
                                    Me.lstSifra_Firma.SelektiranaSifra(), _
                                    Me.txtGodMes.Text, _
                                    Me.lstSif_Isplata.SelektiranaSifra().Trim(), _
                                    Me.txtOe.Text)

        Else
            ' Only the recap report receives the bank and the from/to dates. The review and the
            ' export ignore the bank code, and the export uses only the from-date.
            IzvIzvestai.PreglRekapDrIsplati(Me.KadeIzv, _
                                    Me.lstSifra_Firma.SelektiranaSifra(), _
                                    Me.txtGodMes.Text, _
                                    Me.lstSif_Isplata.SelektiranaSifra().Trim(), _
                                    Me.txtOe.Text, _
                                    Me.txtBanka.Text, _
                                    Me.txtOd.Value, _
                                    Me.txtDo.Value)

        End If
        If Me.chPecati.Checked Then
            Me.PecatiVirmaniISP()
        End If
        If Me.chPecatiPD.Checked Then
            PecatiVirmaniPD()
        End If

    End Sub

    ''' <summary>
    ''' Prints one tax payment order per row of dsPD. Printer and separator settings are read first,
    ''' so SrediIznos formats the amounts with this run's separators.
    ''' </summary>
    Private Sub PecatiVirmaniPD()
        Dim BrPojavuvanja As Integer = 0
        Dim Stampac As String = ""
        Stampac = ZemiVirman.ZemiPret("Stampac")

        DecSep = ZemiVirman.ZemiPret("DecSep")
        ThouSep = ZemiVirman.ZemiPret("ThouSep")

        Me.PodigniPDZaVirmani(Me.lstSifra_Firma.SelektiranaSifra(), Me.txtGodMes.Text, Me.lstSif_Isplata.SelektiranaSifra(), Me.txtOe.Text.Trim(), Me.txtBanka.Text.Trim())
        ' If the query failed or returned no table, printing stops here. PodigniPDZaVirmani has
        ' already shown any error.
        If Me.dsPD Is Nothing OrElse Me.dsPD.Tables.Count = 0 Then
            Exit Sub
        End If

        IzvVirmani.Koordinati(3)

        Dim arrayUpl As String()
        Dim Model As String
        Dim PoZnak As String
        Dim BrojSmetka As String
        Dim BrojR As Integer
        Dim mTable As DataTable = Me.dsPD.Tables(0)
        Dim Uplatna As String
        Uplatna = ""
        Model = ""
        PoZnak = ""
        BrojSmetka = ""
        BrojR = Me.dsPD.Tables(0).Rows.Count

        For BrPojavuvanja = 0 To BrojR - 1
            ' The row's payment account is expected in the form model-reference-account. Each row
            ' starts from empty parts so that values never carry over from the previous row.
            Uplatna = Konv.ObjVoStr(mTable.Rows(BrPojavuvanja).Item("Upl_Sm")).Trim
            Model = ""
            PoZnak = ""
            BrojSmetka = ""
            Try

                If Uplatna <> "" Then
                    arrayUpl = Uplatna.Split("-")
                    ' The account is used only when it splits into exactly three parts. Otherwise
                    ' Model, PoZnak and BrojSmetka stay "" for this row.
                    If arrayUpl.Length = 3 Then
                        Model = arrayUpl(0)
                        PoZnak = arrayUpl(1)

                        ' The middle part of the split account is discarded, and the row's Ozn_Pd
                        ' is used as the reference instead.
                        PoZnak = (Konv.ObjVoStr(mTable.Rows(BrPojavuvanja).Item("Ozn_Pd")).Trim)

                        BrojSmetka = arrayUpl(2)
                    End If
                End If
            Catch ex As Exception
                MsgBox("Gre[ka vo uplatnata smetka")
                ' Leaves the current row and all later rows unprinted.
                Exit Sub
            End Try



            ' Both date arguments come from the same Datum column and are formatted as dd/MM/yyyy.
            ' SrediIznos turns a zero Izn_PD into an empty amount.
            IzvVirmani.PP50((Me.KadeIzv), _
                             Format(Konv.ObjVoDate(mTable.Rows(BrPojavuvanja).Item("Datum")), "dd/MM/yyyy").ToString(), _
                            Konv.ObjVoStr(mTable.Rows(BrPojavuvanja).Item("Ime_Primatel")), _
                            Konv.ObjVoStr(mTable.Rows(BrPojavuvanja).Item("Banka")), _
                            Konv.ObjVoStr(mTable.Rows(BrPojavuvanja).Item("MestoPrim")), _
                            Konv.ObjVoStr(mTable.Rows(BrPojavuvanja).Item("Danocen")), _
                            Konv.ObjVoStr(mTable.Rows(BrPojavuvanja).Item("Smetka")), _
                            Konv.ObjVoStr(mTable.Rows(BrPojavuvanja).Item("Cel_Upl1")), _
                            SrediIznos(Konv.ObjVoDec(mTable.Rows(BrPojavuvanja).Item("Izn_PD"))), _
                            "", "", _
                            Konv.ObjVoStr(mTable.Rows(BrPojavuvanja).Item("Sif_Vir")), _
                            Konv.ObjVoStr(mTable.Rows(BrPojavuvanja).Item("NacProcIspl")), _
                            Format(Konv.ObjVoDate(mTable.Rows(BrPojavuvanja).Item("Datum")), "dd/MM/yyyy").ToString(), _
                            KojVirman.PP50, _
                            Stampac, _
                            Model, PoZnak, BrojSmetka, _
                            "", _
                            "", _
                            "", _
                            Konv.ObjVoStr(mTable.Rows(BrPojavuvanja).Item("Prih_Sifra")), _
                            "", _
                            Konv.ObjVoStr(mTable.Rows(BrPojavuvanja).Item("ImeFirma")), _
                            Konv.ObjVoStr(mTable.rows(BrPojavuvanja).item("MestoNal")), Konv.ObjVoStr(mTable.rows(BrPojavuvanja).item("ImeBanka")), _
                           Konv.ObjVoStr(mTable.rows(BrPojavuvanja).item("DanocenNal")), _
                          Konv.ObjVoStr(mTable.rows(BrPojavuvanja).item("SmetkaNal")))

        Next

        Me.dsPD.Clear()
        mTable = Nothing
    End Sub
    ''' <summary>
    ''' Prints one net-payment order per row of dsNetoIznos, following the same
    ''' load-settings-then-loop pattern as PecatiVirmaniPD.
    ''' </summary>
    Private Sub PecatiVirmaniISP()
        Me.PodigniNetoIsplatiZaVirmani(Me.lstSifra_Firma.SelektiranaSifra(), Me.txtGodMes.Text, Me.lstSif_Isplata.SelektiranaSifra(), Me.txtOe.Text.Trim(), Me.txtBanka.Text.Trim())
        If Me.dsNetoIznos Is Nothing OrElse Me.dsNetoIznos.Tables.Count = 0 Then
            Exit Sub
        End If
        Dim brr As Integer
        Dim i As Integer
        Dim Stampac As String = ""
        Stampac = ZemiVirman.ZemiPret("Stampac")
        DecSep = ZemiVirman.ZemiPret("DecSep")
        ThouSep = ZemiVirman.ZemiPret("ThouSep")
        IzvVirmani.Koordinati(1)
        brr = Me.dsNetoIznos.Tables(0).Rows.Count


        Dim mTable As DataTable = Me.dsNetoIznos.Tables(0)


        For i = 0 To brr - 1

            ' The purpose text is the payment kind followed by the trimmed year-month. For
            ' example, Vid_Isplata "Bonus" with year-month "202401" gives "Bonus202401".
            IzvVirmani.PP30(KadeIzv, Konv.ObjVoStr(mTable.Rows(i).Item("ImeFirma")), Konv.ObjVoStr(mTable.Rows(i).Item("Ime_Primatel")), Konv.ObjVoStr(mTable.Rows(i).Item("ImeBanka")), Konv.ObjVoStr(mTable.Rows(i).Item("SmetkaNal")), Konv.ObjVoStr(mTable.Rows(i).Item("Banka")), Konv.ObjVoStr(mTable.Rows(i).Item("Smetka")), Konv.ObjVoStr(mTable.Rows(i).Item("Vid_Isplata")) + Me.txtGodMes.Text.Trim(), SrediIznos(Konv.ObjVoDec(mTable.Rows(i).Item("Iznos_Neto"))), "197", "", Format(Konv.ObjVoDate(mTable.Rows(i).Item("Datum")), "dd/MM/yyyy").ToString(), Konv.ObjVoStr(mTable.Rows(i).Item("Mesto")), Stampac, DaNe.Ne, DaNe.Ne)

        Next i
        Me.dsNetoIznos.Clear()
        mTable = Nothing
    End Sub
    ''' <summary>
    ''' Fills dsNetoIznos from pl_drisplati_virmani. An empty firm, payment type or org unit is sent
    ''' as DBNull, while the year-month is always sent as typed.
    ''' </summary>
    Private Sub PodigniNetoIsplatiZaVirmani(ByVal Firma As String, ByVal GodMes As String, ByVal Sif_Isplata As String, ByVal OrgEd As String, ByVal Banka As String)

            Dim cmVoeni As SqlClient.SqlCommand
            Dim da As SqlClient.SqlDataAdapter
        Try


            cmVoeni = New SqlClient.SqlCommand
            da = New SqlClient.SqlDataAdapter

                cmVoeni.Connection = cn
                cmVoeni.CommandTimeout = TekOpc.TimeOutGolem
                cmVoeni.CommandType = CommandType.StoredProcedure
                cmVoeni.Parameters.Clear()
            cmVoeni.CommandText = "pl_drisplati_virmani"
            cmVoeni.Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", IIf(Firma = "", DBNull.Value, Konv.ObjVoInt(Firma))))
            cmVoeni.Parameters.Add(New SqlClient.SqlParameter("@GodMes", GodMes))
            cmVoeni.Parameters.Add(New SqlClient.SqlParameter("@Sif_Isplata", IIf(Sif_Isplata = "", DBNull.Value, Sif_Isplata)))
            cmVoeni.Parameters.Add(New SqlClient.SqlParameter("@Sifra_Oe", IIf(OrgEd = "", DBNull.Value, Konv.ObjVoInt(OrgEd))))

            da.SelectCommand = cmVoeni
            da.Fill(Me.dsNetoIznos)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as PodigniNetoIsplatiZaVirmani, but fills dsPD from
    ''' pl_rekap_PersDanok_Opstini_ZaVirmani. The empty checks trim first, so blank-only input also
    ''' becomes DBNull.
    ''' </summary>
    Private Sub PodigniPDZaVirmani(ByVal Firma As String, ByVal GodMes As String, ByVal Sif_Isplata As String, ByVal OrgEd As String, ByVal Banka As String)
        Try
            Dim da As SqlClient.SqlDataAdapter
            Dim cmVoeni As SqlClient.SqlCommand = New SqlClient.SqlCommand
            da = New SqlClient.SqlDataAdapter
            With cmVoeni
                .Connection = cn
                .CommandTimeout = TekOpc.TimeOutGolem
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()
                .CommandText = "pl_rekap_PersDanok_Opstini_ZaVirmani"
                .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", IIf(Firma.Trim = "", DBNull.Value, Konv.ObjVoInt(Firma))))
                .Parameters.Add(New SqlClient.SqlParameter("@GodMes", GodMes))
                .Parameters.Add(New SqlClient.SqlParameter("@Sif_Isplata", IIf(Sif_Isplata.Trim = "", DBNull.Value, Sif_Isplata)))
                .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Oe", IIf(OrgEd.Trim = "", DBNull.Value, Konv.ObjVoInt(OrgEd))))
            End With
            da.SelectCommand = cmVoeni
            da.Fill(Me.dsPD)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Fixed entries for the left-hand menu. The leading empty string is part of the returned
    ''' array.
    ''' </summary>
    Protected Overrides Function DefMeniLevo() As String()
        Dim defln() As String = {"",
                            "a-vlizl",
                                "a-prisutnost",
                                "a-popravivlizl",
                                "a-rabkalendar",
                                "a-pregvlzil",
                                "a-rekapsati",
                                "a-edenkod",
                                "h-F8p",
                                "h-F11",
                                "h-F12"
                                }
        Return (defln)

    End Function
    Private Sub lstSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifra_Firma.Validated
        Dim Gre As Greski
        ' Runs only on the first validation. If the firm loads and has a current processing
        ' year-month, that value overwrites the year-month field.
        If Me.wPrvoVl Then
            Dim BF As New BazaFirmi
            If BF.Podigni(Me.lstSifra_Firma.SelektiranaSifra(), PodigniOpcii.Postoecki, Gre) Then
                If BF.Tek_GodMes_Pres <> "" Then
                    Me.txtGodMes.Text = BF.Tek_GodMes_Pres

                End If
            End If
            Me.wPrvoVl = False
        End If
    End Sub

    ''' <summary>
    ''' Runs only when firm, year-month, payment type and export marker are all non-empty. The org
    ''' unit is optional and is sent as DBNull when empty. Marker "KOM" selects the Komercijalna
    ''' procedure and the code-page 1252 writer, and any other marker uses the default procedure and
    ''' writer.
    ''' </summary>
    Private Sub EksportDrIsplati(ByVal Firma As String, ByVal GodMes As String, ByVal Sif_Isplata As String, ByVal Oe As String, ByVal OznExp As String)

        If Firma <> "" And GodMes <> "" And Sif_Isplata.Trim <> "" And OznExp <> "" Then
            Dim cm As SqlClient.SqlCommand = New SqlClient.SqlCommand
            Dim da As New SqlClient.SqlDataAdapter
            Dim exppth As String = Me.DefExportPath
            Dim ds As New DataSet

            ' DefExportPath returns "" only when reading the path failed before the default could
            ' apply, and in that case the export is abandoned silently after the error box.
            If exppth = "" Then
                Exit Sub
            End If
            If Not System.IO.Directory.Exists(exppth) Then
                System.IO.Directory.CreateDirectory(exppth)
            End If
            Try
                With cm
                    .Connection = cn
                    .CommandType = CommandType.StoredProcedure
                    If OznExp = "KOM" Then
                        .CommandText = "pl_eksportdrisplatiKomercijalna"
                    Else
                        .CommandText = "pl_eksportdrisplati"
                    End If

                    .Parameters.Clear()
                    .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", Konv.ObjVoInt(Firma)))
                    .Parameters.Add(New SqlClient.SqlParameter("@GodMes", GodMes))
                    .Parameters.Add(New SqlClient.SqlParameter("@Sif_Isplata", Sif_Isplata))
                    .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Oe", IIf(Oe = "", DBNull.Value, Konv.ObjVoInt(Oe))))
                    .Parameters.Add(New SqlClient.SqlParameter("@OznExp", OznExp))
                    ' The from-date is converted from the box's text here, while the recap report
                    ' uses the box's Value.
                    .Parameters.Add(New SqlClient.SqlParameter("@DatumOd", Konv.ObjVoDate(Me.txtOd.Text)))


                End With
                da.SelectCommand = cm
                da.Fill(ds)
            Catch Exp As Exception
                ' A failed query stops the export before any file is created.
                Msg.Kazi("grexp--" & Exp.Message)
                Exit Sub
            End Try
            Try
                ' For example, export folder C:\Plata\Isplati with name part "01_5_202401_000123"
                ' gives C:\Plata\Isplati\Isplata01_5_202401_000123.txt.
                Dim Strr As String = exppth & "\" & Me.strImeFileExp & Me.DopolnitelnoIme() & ".txt"
                Me.mCSV.CSVDataSet = ds
                Me.mCSV.Separator = mseparator

                If OznExp = "KOM" Then
                    Me.SaveAsCSVIndexKom(Strr, ds)
                Else
                    Me.SaveAsCSVIndex(Strr, ds)
                End If
                ' Resetting the dataset drops its tables, so the next export does not write rows
                ' left over from this one.
                Me.mCSV.CSVDataSet.Reset()
                Msg.Por("uspexp")
            Catch Exp As Exception
                Msg.Por("grexp")
            End Try
        Else
            Msg.Por("nedefparam")
        End If
    End Sub

    ''' <summary>
    ''' Reads PatekaExport for the selected firm. When no row or an empty value comes back, it falls
    ''' back to C:\Plata, and it always appends \Isplati. For example, a stored "D:\Exp" becomes
    ''' "D:\Exp\Isplati".
    ''' </summary>
    Private Function DefExportPath() As String
        Dim Pateka As String = ""
        Dim cmt As New SqlClient.SqlCommand
        Try
            With cmt
                .Connection = cn
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_VratiPateka"
                .Parameters.Clear()
                .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", Me.lstSifra_Firma.SelektiranaSifra()))
            End With

            Dim dr As SqlClient.SqlDataReader
            ' Runs on the shared connection cn, which must already be open. The reader is closed
            ' before returning, so later commands on cn can run.
            dr = cmt.ExecuteReader(CommandBehavior.Default)
            If dr.Read Then
                Pateka = Konv.ObjVoStr(dr("PatekaExport"))
            End If
            dr.Close()

            If Pateka = "" Then
                Pateka = "C:\Plata"
            End If

            Pateka = Pateka & "\Isplati"
        Catch Exp As Exception
            System.Windows.Forms.MessageBox.Show(Exp.GetBaseException.ToString() + " " + Exp.Message)
        End Try
        Return (Pateka)
    End Function
    ''' <summary>
    ''' Writes every row of every table as one line with the column values joined and no separator
    ''' between them, so the line layout is exactly what the procedure's column values contain. The
    ''' file is overwritten and uses the StreamWriter default encoding.
    ''' </summary>
    Public Sub SaveAsCSVIndex(ByVal sCSVFile As String, ByVal dsCsv As DataSet)
        If dsCsv Is Nothing Then Exit Sub
        Dim tekstr As String
        Dim swCSV As IO.StreamWriter
        Dim rwgrid As DataRow
        Dim colCount As Integer
        Dim TableCount As Integer


        ' An existing file with this name is replaced.
        swCSV = New IO.StreamWriter(sCSVFile)
        For TableCount = 0 To dsCsv.Tables.Count - 1


            For Each rwgrid In dsCsv.Tables(TableCount).Rows
                tekstr = ""

                For colCount = 0 To dsCsv.Tables(TableCount).Columns.Count - 1

                    tekstr = tekstr & rwgrid(colCount).ToString
                Next

                swCSV.WriteLine(tekstr)
            Next

        Next TableCount
        swCSV.Flush()
        swCSV.Close()
        swCSV = Nothing
    End Sub
    ''' <summary>
    ''' Same output as SaveAsCSVIndex, except the file is written in Windows code page 1252 for the
    ''' "KOM" export.
    ''' </summary>
    Public Sub SaveAsCSVIndexKom(ByVal sCSVFile As String, ByVal dsCsv As DataSet)
        If dsCsv Is Nothing Then Exit Sub

        Dim koding As System.Text.Encoding = System.Text.Encoding.GetEncoding(1252)
        Dim tekstr As String
        Dim swCSV As IO.StreamWriter
        Dim rwgrid As DataRow
        Dim colCount As Integer
        Dim TableCount As Integer


        swCSV = New IO.StreamWriter(sCSVFile, False, koding)
        For TableCount = 0 To dsCsv.Tables.Count - 1


            For Each rwgrid In dsCsv.Tables(TableCount).Rows
                tekstr = ""

                For colCount = 0 To dsCsv.Tables(TableCount).Columns.Count - 1

                    tekstr = tekstr & rwgrid(colCount).ToString
                Next

                swCSV.WriteLine(tekstr)
            Next

        Next TableCount
        swCSV.Flush()
        swCSV.Close()
        swCSV = Nothing
    End Sub
    ''' <summary>
    ''' Builds the file-name suffix as firm_paymentType_yearMonth_bank, with the firm, year-month
    ''' and bank codes passed through SrediSifra with the lengths shown.
    ''' </summary>
    Private Function DopolnitelnoIme() As String
        Dim Ime As String
        Ime = LorriBex.SrediSifra(Me.lstSifra_Firma.SelektiranaSifra, 2)
        Ime = Ime & "_" & Me.lstSif_Isplata.SelektiranaSifra()
        Ime = Ime & "_" & LorriBex.SrediSifra(Me.txtGodMes.Text, 6)
        Ime = Ime & "_" & LorriBex.SrediSifra(Me.txtBanka.Text, 6)
        Return Ime

    End Function
    ''' <summary>
    ''' Formats an amount for a payment order. Zero gives "". Results longer than 18 characters
    ''' become a row of asterisks. Results shorter than 17 characters get "**" in front, and those
    ''' of length 17 or 18 are left as they are.
    ''' </summary>
    Shared Function SrediIznos(ByVal sIznos As Decimal) As String
        If sIznos = 0 Then Return ""
        Dim ch As String
        Dim Pret As String
        ' For example, 1234.5 formats as "1,234.50" (8 characters) and becomes "**1,234.50". With
        ' both separators blank, that ends as "**123450".
        Pret = Format(sIznos, "###,###,###,##0.00")
        If Len(Pret) > 18 Then
            Return "************"
        Else
            If Len(Pret) < 17 Then
                Pret = "**" & Pret
            ElseIf Len(Pret) = 16 Then
                Pret = "*" & Pret
            End If
        End If

        ' Separators are removed after the padding, so the asterisks are counted against the
        ' length that still includes "," and ".".
        If DecSep.Trim = "" Then
            Pret = Replace(Pret, ".", "")
        End If
        If ThouSep.Trim = "" Then
            Pret = Replace(Pret, ",", "")

        End If
        ch = Pret

        Return ch
    End Function

    Private Sub txtBanka_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBanka.Validated

    End Sub
End Class
