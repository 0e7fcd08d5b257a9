' Exports income rows for one company, one year-month and an optional range of Rabotnik codes to a
' fixed-name XML file whose root is PodatociPoreskeDeklaracije. NacrtajEkran lays out the
' selection fields and a folder box with a browse button, DrugoLoad preselects the default
' company, and IzvrsiObrabotka hands off to Eksportiraj. Eksportiraj fills a DataSet from the
' stored procedure pl_PripremiXMLFile_SR and passes it to ZacuvajXML, which writes a payer header,
' one block per row and a closing element. Status and error text build up in TekstPoraki across
' these steps, so Eksportiraj clears it first.
Imports System.Xml

Public Class ObrExpXMLSR
    Inherits ObrOpst

    Public Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Dim GreskaProv As ErrorProvider = New ErrorProvider
    Dim lblGodMes As New Label
    WithEvents txtGodMes As New txtGodinaMesec(GreskaProv)
    Dim lblSifra_RabOd As New Label
    Dim lblImeRabOd As New Label
    ''' <summary>
    ''' Optional lower bound of the code range; the upper bound is txtSifra_RabDo, and either may be
    ''' left empty.
    ''' </summary>
    WithEvents txtSifra_RabOd As New BridanoSifra("Rabotnik", 5, lblImeRabOd, GreskaProv, True)
    Dim lblSifra_RabDo As New Label
    Dim lblImeRabDo As New Label
    WithEvents txtSifra_RabDo As New BridanoSifra("Rabotnik", 5, lblImeRabDo, GreskaProv, True)
    Dim lblSifra_Firma As New Label
    Dim lblImeFirma As New Label
    WithEvents lstSifra_Firma As New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    ''' <summary>
    ''' An OpenFileDialog is used to choose a folder; cmdBrowFile_Click keeps only the folder part
    ''' of whatever the user confirms.
    ''' </summary>
    Dim dirBrowser As OpenFileDialog = New OpenFileDialog()
    Dim lblPateka As New Label
    Dim WithEvents txtPatekaExport As New OpstTextBox
    Dim WithEvents cmdBrowFile As New Button

    Dim PatekaZaFajlovi As String

    Dim grpBox As New GroupBox

    ''' <summary>
    ''' The output name is fixed, so each export to the same folder replaces the previous file.
    ''' </summary>
    Dim bImeFajl As String = "PlataXML_SR.xml"

    Dim bSifDobZennovo As String = TekParam.ZemiStr("SifDobZennovo").Trim
    Dim bKojaFirmaZennovo As String = TekParam.ZemiStr("KojaFirmaZennovo").Trim

    Protected Overrides Function ImaDodOpc() As Boolean
        Return True
    End Function

    Protected Overrides Sub NacrtajEkran()
        'Iscrtuvanje na ekranot
        GreskaProv.ContainerControl = Me
        OpstiPodatociForma("meni-promcena", 380, LorriBex.fontTekNum, 9, 550)
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)

        NovGroup(grpBox)
        DodPoleOpis("m-siffirma", 20, Me.lblSifra_Firma, Me.lstSifra_Firma, Me.lblImeFirma, 20)
        DodPole("m-godmes", 8, Me.lblGodMes, Me.txtGodMes)
        DodPoleOpis("p-rab_od", 6, Me.lblSifra_RabOd, Me.txtSifra_RabOd, Me.lblImeRabOd, 30)
        DodPoleOpis("p-rab_do", 6, Me.lblSifra_RabDo, Me.txtSifra_RabDo, Me.lblImeRabDo, 30)
        NadoluTekMe(0.1)
        DodPole("m-pathXML", 22, Me.lblPateka, Me.txtPatekaExport)
        lblPateka.AutoSize = True

        ' The default folder is the desktop with a trailing backslash.
        PatekaZaFajlovi = Environment.GetFolderPath(Environment.SpecialFolder.Desktop) + "\"

        txtPatekaExport.Font = New System.Drawing.Font(LorriBex.fontTekNum, 9)
        txtPatekaExport.Text = PatekaZaFajlovi

        With txtPatekaExport
            .Location = New Point(txtPatekaExport.Location.X - 80, txtPatekaExport.Location.Y)
            .Height += 15
        End With

        DodPoleDesnoBezLbl(3, cmdBrowFile, Me.lblPateka, 30)
        With cmdBrowFile
            .Text = "..."
            .BackColor = Color.LightGray
            .TabStop = False
        End With
        NadoluTekMe(0.7)
        ZavrsiGroup(420)
    End Sub

    Protected Overrides Sub DrugoLoad()
        'Pol's koi ne mozat da se definiraat
        'vo levio meni da se dodadat tuka
        If TekParam.DefFirma <> "" Then lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)

        txtGodMes.Font = New System.Drawing.Font(LorriBex.fontTekNum, LorriBex.fontGol)
    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        'Ovde se vrakja tocnata visina na panelot
        Return 550
    End Function

    Protected Overrides Sub IzvrsiObrabotka()
        'Logikata na obrabotka
        Eksportiraj()
    End Sub

    Public Overloads Sub SaveAsCSVIndex(ByVal sCSVFile As String)
    End Sub
    Protected Overrides Sub NaknPoPotv()
        'Sekoja naredna maska treba da bide napolnata so soodvetniot DataAdaper
    End Sub

#Region " Obrabotka na podatocite "

    Protected Overrides Function DefMeniLevo() As String()
        Dim Toolbar As String()

        Toolbar = New String() {"" _
                                , "a-zarabeden" _
                                , "a-ispllisti" _
                                }
        Return Toolbar

    End Function

    ''' <summary>
    ''' Reads the export folder, fills a DataSet from pl_PripremiXMLFile_SR with the chosen company,
    ''' period and code range, then passes it to ZacuvajXML. A failure in either step stops the
    ''' export with NEUSPESNO in TekstPoraki, and no file is written when the query fails.
    ''' </summary>
    Private Sub Eksportiraj()
        Dim cmd As New SqlClient.SqlCommand
        Dim StorAdapt As New SqlClient.SqlDataAdapter
        Dim dsTmp As New DataSet

        Dim PatekaEksport As String

        PatekaEksport = txtPatekaExport.Text
        ' An empty folder stops the export before any query and puts the desktop path back, so the
        ' next try has a folder.
        If PatekaEksport = "" Then
            TekstPoraki.Text = "MORA DA VNESETE PATEKA ZA EKSPORTOT!!!"
            txtPatekaExport.Text = Environment.GetFolderPath(Environment.SpecialFolder.Desktop) + "\"
            Exit Sub
        Else
            ' Clearing here matters because ZacuvajXML and the error handler below append to
            ' TekstPoraki rather than replace it.
            TekstPoraki.Text = ""
        End If

        Try

            With cmd
                .Connection = cn
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_PripremiXMLFile_SR"
                .Parameters.Clear()

                .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", lstSifra_Firma.SelektiranaSifra))
                .Parameters.Add(New SqlClient.SqlParameter("@GodMesOd", txtGodMes.Text))
                .Parameters.Add(New SqlClient.SqlParameter("@GodMesDo", txtGodMes.Text))
                ' An empty field sends DBNull, leaving that end of the range open; IIf evaluates
                ' both branches, so Konv.ObjVoInt still runs on the empty text.
                .Parameters.Add(New SqlClient.SqlParameter("@Sif_Rabot", IIf(txtSifra_RabOd.Text = "", DBNull.Value, Konv.ObjVoInt(txtSifra_RabOd.Text))))
                .Parameters.Add(New SqlClient.SqlParameter("@Sif_RabotDo", IIf(txtSifra_RabDo.Text = "", DBNull.Value, Konv.ObjVoInt(txtSifra_RabDo.Text))))
            End With
            StorAdapt.SelectCommand = cmd

            ' Fill creates one table per result set the procedure returns; only Tables(0) is read
            ' later.
            StorAdapt.Fill(dsTmp)

        Catch e As Exception
            ' Here the exception text is shown before NEUSPESNO, and the method returns without
            ' touching the file.
            TekstPoraki.Text = e.Message + vbNewLine + "NEUSPESNO"
            Exit Sub
        End Try

        ' If dsTmp has no table, Tables(0) throws inside ZacuvajXML, and the
        ' message ends in NEUSPESNO.
        Try
            ' PatekaEksport may end in a backslash or not; for example, C:\Exp gives
            ' C:\Exp\PlataXML_SR.xml.
            ZacuvajXML(dsTmp, System.IO.Path.Combine(PatekaEksport, bImeFajl))
        Catch e As Exception
            ' Unlike the query failure, the exception text is not shown; since TekstPoraki was
            ' cleared above and ZacuvajXML appends only after saving, the message is normally just
            ' NEUSPESNO.
            TekstPoraki.Text += "NEUSPESNO"
        End Try


    End Sub

    ''' <summary>
    ''' Builds the whole document in memory and saves it to pateka, replacing any existing file.
    ''' dsEksport must hold at least one table with the columns Rbr, Mat_Br, Prezime, Ime, Bruto,
    ''' OsnPor, Izn_PD, OsnDop, Izn_PIO, Izn_Zdr and Izn_Vrab, otherwise the row loop throws and
    ''' nothing is saved. Element order follows the order of the AppendChild calls: PodaciOPrijavi,
    ''' PodaciOIsplatiocu, one DeklarisaniPrihodi per row, then Kamata.
    ''' </summary>
    Sub ZacuvajXML(ByVal dsEksport As DataSet, ByVal pateka As String)
        Dim rowEksport As DataRow

        Dim xmlDocTemp As New XmlDocument
        Dim pInstr As XmlDeclaration

        If System.IO.File.Exists(pateka) Then
            System.IO.File.Delete(pateka)
        End If

        pInstr = xmlDocTemp.CreateXmlDeclaration("1.0", "utf-8", "")
        ' DocumentElement is still Nothing here, and InsertBefore with a Nothing reference node
        ' appends, so the declaration becomes the first node; the empty standalone argument leaves
        ' that attribute out.
        xmlDocTemp.InsertBefore(pInstr, xmlDocTemp.DocumentElement)

        Dim elRoot As XmlElement = xmlDocTemp.CreateElement("PodatociPoreskeDeklaracije")
        xmlDocTemp.InsertAfter(elRoot, pInstr)
        Dim elTmp As XmlElement
        Dim elTmp2 As XmlElement

        'Pravime del za prijavata
        Dim elPrijava As XmlElement = xmlDocTemp.CreateElement("PodaciOPrijavi")
        elRoot.AppendChild(elPrijava)
        elTmp = xmlDocTemp.CreateElement("KlijentskaOznakaDeklaracije")
        elTmp.InnerText = "1"
        elPrijava.AppendChild(elTmp)
        elTmp = xmlDocTemp.CreateElement("VrstaPrijave")
        elTmp.InnerText = "1"
        elPrijava.AppendChild(elTmp)

        Dim elIsplatioc As XmlElement = xmlDocTemp.CreateElement("PodaciOIsplatiocu")
        elRoot.AppendChild(elIsplatioc)

        elTmp = xmlDocTemp.CreateElement("TipIsplatioca")
        elTmp.InnerText = "1"
        elIsplatioc.AppendChild(elTmp)
        elTmp = xmlDocTemp.CreateElement("VrstaIdentifikatorIsplatioca")
        elTmp.InnerText = "0"
        elIsplatioc.AppendChild(elTmp)
        ' The payer is the selected company: its tax number and its address with the house number.
        Dim Firma As New BazaFirmi, Gr As Greski
        Firma.Podigni(lstSifra_Firma.SelektiranaSifra, PodigniOpcii.Postoecki, Gr)
        elTmp = xmlDocTemp.CreateElement("PoreskiIdentifikacioniBroj")
        elTmp.InnerText = Firma.Danocen
        elIsplatioc.AppendChild(elTmp)
        elTmp = xmlDocTemp.CreateElement("SedistePrebivaliste")
        ' Trim drops the joining space when one part is empty, so an empty Broj yields just
        ' Adresa.
        elTmp.InnerText = (Firma.Adresa & " " & Firma.Broj).Trim
        elIsplatioc.AppendChild(elTmp)
        elTmp = xmlDocTemp.CreateElement("eMail")
        elTmp.InnerText = String.Empty
        elIsplatioc.AppendChild(elTmp)

        Dim elDekPrihodi As XmlElement
        Dim elPodPrihodi As XmlElement
        Dim elDekMFP As XmlElement
        Dim elDekKamata As XmlElement

        ' Rows are written in the order the procedure returns them, and RedniBroj is copied from
        ' Rbr rather than counted here; with zero rows the file still holds the header blocks and
        ' Kamata.
        For Each rowEksport In dsEksport.Tables(0).Rows
            elDekPrihodi = xmlDocTemp.CreateElement("DeklarisaniPrihodi")
            elRoot.AppendChild(elDekPrihodi)
            elPodPrihodi = xmlDocTemp.CreateElement("PodaciOPrihodima")
            elDekPrihodi.AppendChild(elPodPrihodi)

            With rowEksport
                elTmp = xmlDocTemp.CreateElement("RedniBroj")
                elTmp.InnerText = Konv.ObjVoStr(.Item("Rbr"))
                elPodPrihodi.AppendChild(elTmp)
                elTmp = xmlDocTemp.CreateElement("VrstaIdentifikatoraPrimaoca")
                elTmp.InnerText = "1"
                elPodPrihodi.AppendChild(elTmp)
                elTmp = xmlDocTemp.CreateElement("IdentifikatorPrimaoca")
                elTmp.InnerText = Konv.ObjVoStr(.Item("Mat_Br"))
                elPodPrihodi.AppendChild(elTmp)
                elTmp = xmlDocTemp.CreateElement("Prezime")
                elTmp.InnerText = Konv.ObjVoStr(.Item("Prezime"))
                elPodPrihodi.AppendChild(elTmp)
                elTmp = xmlDocTemp.CreateElement("Ime")
                elTmp.InnerText = Konv.ObjVoStr(.Item("Ime"))
                elPodPrihodi.AppendChild(elTmp)
                elTmp = xmlDocTemp.CreateElement("SVP")
                elTmp.InnerText = "*"
                elPodPrihodi.AppendChild(elTmp)
                elTmp = xmlDocTemp.CreateElement("Bruto")
                elTmp.InnerText = Konv.ObjVoStr(.Item("Bruto"))
                elPodPrihodi.AppendChild(elTmp)
                elTmp = xmlDocTemp.CreateElement("OsnovicaPorez")
                elTmp.InnerText = Konv.ObjVoStr(.Item("OsnPor"))
                elPodPrihodi.AppendChild(elTmp)
                elTmp = xmlDocTemp.CreateElement("Porez")
                elTmp.InnerText = Konv.ObjVoStr(.Item("Izn_PD"))
                elPodPrihodi.AppendChild(elTmp)
                elTmp = xmlDocTemp.CreateElement("OsnovicaDoprinosi")
                elTmp.InnerText = Konv.ObjVoStr(.Item("OsnDop"))
                elPodPrihodi.AppendChild(elTmp)
                elTmp = xmlDocTemp.CreateElement("PIO")
                elTmp.InnerText = Konv.ObjVoStr(.Item("Izn_PIO"))
                elPodPrihodi.AppendChild(elTmp)
                elTmp = xmlDocTemp.CreateElement("ZDR")
                elTmp.InnerText = Konv.ObjVoStr(.Item("Izn_Zdr"))
                elPodPrihodi.AppendChild(elTmp)
                elTmp = xmlDocTemp.CreateElement("NEZ")
                elTmp.InnerText = Konv.ObjVoStr(.Item("Izn_Vrab"))
                elPodPrihodi.AppendChild(elTmp)
                elTmp = xmlDocTemp.CreateElement("PIOBen")
                elTmp.InnerText = "0"
                elPodPrihodi.AppendChild(elTmp)

                ' Every row gets the same DeklarisaniMFP block: one MFP element whose Oznaka and
                ' Vrednost are empty.
                elDekMFP = xmlDocTemp.CreateElement("DeklarisaniMFP")
                elDekPrihodi.AppendChild(elDekMFP)
                elTmp = xmlDocTemp.CreateElement("MFP")
                elDekMFP.AppendChild(elTmp)
                elTmp2 = xmlDocTemp.CreateElement("Oznaka")
                elTmp2.InnerText = String.Empty
                elTmp.AppendChild(elTmp2)
                elTmp2 = xmlDocTemp.CreateElement("Vrednost")
                elTmp2.InnerText = String.Empty
                elTmp.AppendChild(elTmp2)
            End With
        Next

        ' Appended after the loop, so Kamata is always the root's last child.
        elDekKamata = xmlDocTemp.CreateElement("Kamata")
        elDekKamata.InnerText = String.Empty
        elRoot.AppendChild(elDekKamata)

        xmlDocTemp.Save(pateka)

        ' For 12 rows the text gains "Eksport za 12 Rabotnici" and then GOTOVO! on a new line.
        TekstPoraki.Text += "Eksport za " + dsEksport.Tables(0).Rows.Count.ToString() + " Rabotnici"
        TekstPoraki.Text += vbNewLine + "GOTOVO!"
    End Sub

    ''' <summary>
    ''' Lets the user pick a folder with a file dialog and writes it back to txtPatekaExport with a
    ''' trailing backslash; a cancelled dialog leaves the text unchanged.
    ''' </summary>
    Private Sub cmdBrowFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowFile.Click
        With dirBrowser
            .RestoreDirectory = True

            ' Set the dialog box default view.
            .InitialDirectory = txtPatekaExport.Text
            ' Pravime hitro da go pronajde patekata
            .FileName = "default"
            ' The filter lists folders plus only files ending in .folder, so the view is mostly
            ' folders.
            .Filter = "folders|*.folder"
            ' With both checks off, OK is accepted for the name default even though no such file
            ' exists.
            .CheckFileExists = False
            .CheckPathExists = False

            'Pokazi go dialogot
            If .ShowDialog() = DialogResult.OK Then

                ' Everything from the last backslash on is removed and one backslash is added
                ' back; for example, C:\Exp\default becomes C:\Exp and then C:\Exp\.
                txtPatekaExport.Text = _
                    (.FileName.Remove(.FileName.LastIndexOf("\"), _
                        .FileName.Length - .FileName.LastIndexOf("\")))
                txtPatekaExport.Text += "\"
            End If
        End With
    End Sub

#End Region

End Class
