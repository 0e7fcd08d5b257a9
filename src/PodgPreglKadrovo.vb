' Builds and runs a parameter form for a personnel overview report. NacrtajEkran lays out a left
' panel and a right panel of grouped fields. DrugoLoad then re-stacks and sizes those groups,
' fills the code lists by source name and binds fixed option lists through PopolniItems. On run,
' IzvrsiPrikaz gathers checked codes and names from every list and requires at least one checked
' column in lstRabotnik. It then writes the column layout to pl_Kadrovo.xml with GenerirajXML and
' passes all filters positionally to IzvIzvestai.PreglKadrovo.
Partial Public Class PodgPreglKadrovo
    Inherits PodgOpst

    Private Shared sItem() As String

    ''' <summary>
    ''' Passes an empty string and the caller's AktMoznost to the PodgOpst constructor before the
    ''' designer creates the controls that NacrtajEkran later arranges.
    ''' </summary>
    Public Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Protected Overrides Function DaliMozePrekin() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' The result is prefixed with the current user's name, so each user gets a distinct internal
    ''' name; for example, ImeNaUserot "U1" yields "U1PodgKadrovo".
    ''' </summary>
    Protected Overrides Function ImeInterno() As String
        Return ImeNaUserot & "PodgKadrovo"
    End Function
    Protected Overrides Function ImeIzvestaj() As String
        Return ""
    End Function

    ''' <summary>
    ''' Layout is built by call order: NovContainer picks the panel, and each NovGroup is closed by
    ''' ZavrsiGroup before the next group opens, with the group's fields added by DodPole calls in
    ''' between.
    ''' </summary>
    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me
        OpstiPodatociForma("", 550, fontTekNum, 9, 880)
        SetirajParamForma(TipoviMaski.Gusta)

        NovContainer(pnlLev)

        NadoluTekMe(1)

        ' The first left group holds the two text filters, txtRabOdnos and txtSifra_Rab, whose raw
        ' Text is passed to the report, plus lstRabotnik, the checklist of columns to show.
        NovGroup(grboxPrikazi, pnlLev, "m-rabotnik")
        DodPole("m-rabodnos", 2, lblRabOdnos, txtRabOdnos, lblOpisRabOdnos, "m-rabodopis")
        DodPoleOpis("m-sifrab", 6, lblSifra_rab, txtSifra_Rab, lblImeRab, 30)
        DodPole("", 20, lblRabotnik, lstRabotnik)
        NadoluTekMe(9)
        ZavrsiGroup(305 + 95)

        NovGroup(grboxOe, pnlLev, "m-sifoe")
        DodPole("", 5, lblSifra_Oe, lstSifra_Oe)
        ZavrsiGroup(310 + 80)

        ' Each right-hand filter list sits in its own group; the positions given here are
        ' overwritten in DrugoLoad, which stacks the groups edge to edge.
        NovContainer(pnlDesen)
        NovGroup(grboxFirma, pnlDesen, "firma")
        DodPole("", 20, lblSifra_Firma, lstSifra_Firma)
        ZavrsiGroup(300 + 80)

        NovGroup(grboxStrSprema, pnlDesen, "strsprema")
        DodPole("", 20, lblSif_StrSprema, lstSif_StrSprema)
        ZavrsiGroup(300 + 80)

        NovGroup(grboxRabMesto, pnlDesen, "rabmes")
        DodPole("", 20, lblSif_RabMesto, lstSif_RabMesto)
        ZavrsiGroup(300 + 80)

        NovGroup(grboxObazovanie, pnlDesen, "obraz")
        DodPole("", 20, lblSif_Obraz, lstSif_Obraz)
        ZavrsiGroup(300 + 80)

        NovGroup(grboxStsRabMesto, pnlDesen, "stsrabm")
        DodPole("", 20, lblSif_StsRabMesto, lstSif_StsRabMesto)
        ZavrsiGroup(300 + 80)

        NovGroup(grboxTipRes, pnlDesen, "ban")
        DodPole("", 20, lblSifra_Ban, lstSifra_Banka)
        ZavrsiGroup(300 + 80)

        NovGroup(grboxOpsitna, pnlDesen, "m-opstzivee")
        DodPole("", 15, lblSif_Opstina, lstSif_Opstina)
        ZavrsiGroup(300 + 80)

        NovGroup(grboxPol, pnlDesen, "m-pol")
        DodPole("", 15, lblPol, lstPol)
        ZavrsiGroup(300 + 80)

        NovGroup(grboxDanok, pnlDesen, "m-danok")
        DodPole("", 15, lblDanok, lstDanok)
        ZavrsiGroup(300 + 80)

        NovGroup(grboxVeroispoved, pnlDesen, "m-veroisp")
        DodPole("", 15, lblVer, lstVer)
        ZavrsiGroup(300 + 80)

        NovGroup(grboxVozDozv, pnlDesen, "m-vozdozvol")
        DodPole("", 15, lblVozD, lstVozD)
        ZavrsiGroup(300 + 80)


        NovGroup(grboxJazik, pnlDesen, "m-imejazik")
        DodPole("", 15, lblJazik, lstJazik)
        ZavrsiGroup(300 + 80)


    End Sub

    ''' <summary>
    ''' Each group's Top is read from the Bottom of the group set just before it, so these lines
    ''' must keep their order; moving one changes every box below it.
    ''' </summary>
    Protected Overrides Sub DrugoLoad()
        ActiveControl = lstRabotnik
        grboxPrikazi.Height -= 10

        ' Code-list groups are 80 high (20 + 3 * 20), leaving room for a 60-high list (3 * 20)
        ' under the caption.
        grboxFirma.Height = 20 + (3 * 20)
        grboxStrSprema.Height = 20 + (3 * 20)
        grboxStrSprema.Top = grboxFirma.Bottom
        grboxRabMesto.Height = 20 + (3 * 20)
        grboxRabMesto.Top = grboxStrSprema.Bottom
        grboxObazovanie.Height = 20 + (3 * 20)
        grboxObazovanie.Top = grboxRabMesto.Bottom

        grboxStsRabMesto.Height = 20 + (3 * 20)
        grboxStsRabMesto.Top = grboxObazovanie.Bottom

        grboxTipRes.Height = 20 + (3 * 20)
        grboxTipRes.Top = grboxStsRabMesto.Bottom

        grboxOpstina.Height = 20 + (3 * 20)
        grboxOpstina.Top = grboxTipRes.Bottom

        ' grboxOpstina is 80 high, so Bottom minus 80 equals its own Top, and grboxOpsitna is
        ' placed at the same position as grboxOpstina.
        grboxOpsitna.Height = 20 + (3 * 20)
        grboxOpsitna.Top = grboxOpstina.Bottom - (20 + (3 * 20))


        grboxOe.Height = 20 + (3 * 20)

        ' The shorter option groups continue the column from grboxOpstina: grboxPol is 60 high and
        ' the later ones 65 (25 + 2 * 20).
        grboxPol.Top = grboxOpstina.Bottom
        grboxPol.Height = 20 + (2 * 20)
        grboxDanok.Top = grboxPol.Bottom
        grboxDanok.Height = 25 + (2 * 20)
        grboxVeroispoved.Top = grboxDanok.Bottom
        grboxVeroispoved.Height = 25 + (2 * 20)
        grboxVozDozv.Top = grboxVeroispoved.Bottom
        grboxVozDozv.Height = 25 + (2 * 20)
        grboxJazik.Top = grboxVozDozv.Bottom
        grboxJazik.Height = 25 + (2 * 20)


        ' 20 + 11 * 20 gives a 240-high list, so about a dozen of the column choices are visible
        ' at once.
        lstRabotnik.Width = 205
        lstRabotnik.Height = 20 + (11 * 20)

        lstSifra_Firma.Width = 200
        lstSifra_Firma.Height = 3 * 20
        ' Each code list is filled from a named source here; these fills must run before
        ' IzvrsiPrikaz reads the checked items.
        lstSifra_Firma.PopolniLista("Firmi")

        lstSif_StrSprema.Width = 200
        lstSif_StrSprema.Height = 3 * 20
        lstSif_StrSprema.PopolniLista("StrSprema")

        lstSif_RabMesto.Width = 200
        lstSif_RabMesto.Height = 3 * 20
        lstSif_RabMesto.PopolniLista("RabMesta")

        lstSif_Obraz.Width = 200
        lstSif_Obraz.Height = 3 * 20
        lstSif_Obraz.PopolniLista("Obrazovanie")

        lstSif_StsRabMesto.Width = 200
        lstSif_StsRabMesto.Height = 3 * 20
        lstSif_StsRabMesto.PopolniLista("StsRabMesto")

        lstSifra_Banka.Width = 200
        lstSifra_Banka.Height = 3 * 20
        lstSifra_Banka.PopolniLista("Banki")

        lstSif_Opstina.Width = 200
        lstSif_Opstina.Height = 3 * 20
        lstSif_Opstina.PopolniLista("Opstini")

        lstSifra_Oe.Width = 205
        lstSifra_Oe.Height = 3 * 20
        lstSifra_Oe.PopolniLista("OrgEd")

        ' These three lists are only sized here; their items come from PopolniItems, while
        ' lstJazik is filled from a named source like the code lists.
        lstDanok.Height = 2 * 20
        lstVer.Height = 2 * 20
        lstVozD.Height = 2 * 20
        lstJazik.Height = 2 * 20
        lstJazik.PopolniLista("Jazici")

        IminjataPostavi()
        ' PopolniItems runs after sizing, so binding the fixed lists does not depend on the layout
        ' steps above.
        PopolniItems()
        lblOpisRabOdnos.Width += 30
    End Sub


    Private Sub IminjataPostavi()

    End Sub

    ''' <summary>
    ''' After confirmation, focus returns to the column checklist, the same control focused on load.
    ''' </summary>
    Protected Overrides Sub NaknPoPotv()
        ActiveControl = lstRabotnik
    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return ZgolemenaVisina(3.3F)
    End Function

    ''' <summary>
    ''' Builds fixed in-memory option lists of ArrListBox pairs (display text, code) and binds them,
    ''' so each list shows getIme and returns getKod as its SelectedValue.
    ''' </summary>
    Private Sub PopolniItems()
        Dim listIzbrPod As New ArrayList
        Dim listPol As New ArrayList
        Dim listOpc As New ArrayList
        Dim listVerOpc As New ArrayList
        Dim listVozDozv As New ArrayList

        With listPol
            .Add(New ArrListBox("@enski", "Z"))
            .Add(New ArrListBox("Ma{ki", "M"))
        End With

        ' The second value of each pair becomes the ImeId written to the XML. Rows keep this
        ' order, because GenerirajXML walks the list by index. Display text, trailing spaces
        ' included, becomes Naslov, and its length becomes Sirina; for example, "Program" gives
        ' Sirina 7.
        With listIzbrPod

            .Add(New ArrListBox("[ifra ", "Sifra_Rab"))
            .Add(New ArrListBox("Ime Prezime na vraboteniot", "ImeRab"))
            .Add(New ArrListBox("Organizaciona edinica", "ImeORG"))
            .Add(New ArrListBox("Rabotno Mesto", "Ime_RabMesto"))
            .Add(New ArrListBox("Program", "Ime_Progr"))
            .Add(New ArrListBox("Obrazovanie", "Ime_Obraz"))
            .Add(New ArrListBox("Stru~na Sprema  ", "Ime_StrSprema"))
            .Add(New ArrListBox("Status Rabotno Mesto     ", "Ime_StsRabMesto"))
            .Add(New ArrListBox("Mati~en br.", "Mat_Br"))
            .Add(New ArrListBox("Adresa      ", "Adresa"))
            .Add(New ArrListBox("Adresa2     ", "Adresa2"))
            .Add(New ArrListBox("Mobilen  ", "Telefon_Mob"))
            .Add(New ArrListBox("Telefon  ", "Telefon_Doma"))
            .Add(New ArrListBox("Kart.Iden.", "Id_Card"))
            .Add(New ArrListBox("Trans. Smetka", "Rab_Smetka"))
            .Add(New ArrListBox("Br.Zdr.Leg.", "Br_ZdrLeg"))
            .Add(New ArrListBox("e-mail       ", "email_Adr"))
            .Add(New ArrListBox("Datum na Ra|awe", "DatumRag"))
            .Add(New ArrListBox("Mesto na Ra|awe", "MestoRag"))
            .Add(New ArrListBox("Br.Obleka", "Br_Obleka"))
            .Add(New ArrListBox("Br.Cevli", "Br_Cevli"))
            .Add(New ArrListBox("Br.Kapa", "Br_Kapa"))
            .Add(New ArrListBox("Bra~en status", "Bracen_Sts"))
            .Add(New ArrListBox("Krvna Grupa", "Krvna_Grupa"))
            .Add(New ArrListBox("Pol", "Pol"))
            .Add(New ArrListBox("Veroispoved", "Vero_Isp"))
            .Add(New ArrListBox("Voz.Dozvola", "Voz_Dozvol"))
            .Add(New ArrListBox("Op{tina   ", "Ime_Opstina"))
            .Add(New ArrListBox("Grad          ", "ImeGrad"))


        End With

        ' Codes are single characters: D, B, Z, S here, 1 to 4 for listVerOpc, and A to E for
        ' listVozDozv, where text and code are equal.
        With listOpc
            .Add(New ArrListBox("Da", "D"))
            .Add(New ArrListBox("Bez.pers.danok", "B"))
            .Add(New ArrListBox("Bez.ppri. za zdrav.", "Z"))
            .Add(New ArrListBox("Samo pers.danok", "S"))
        End With

        With listVerOpc
            .Add(New ArrListBox("Pravoslaven", "1"))
            .Add(New ArrListBox("Musliman", "2"))
            .Add(New ArrListBox("Katolik", "3"))
            .Add(New ArrListBox("Drugo", "4"))
        End With

        With listVozDozv
            .Add(New ArrListBox("A", "A"))
            .Add(New ArrListBox("B", "B"))
            .Add(New ArrListBox("C", "C"))
            .Add(New ArrListBox("D", "D"))
            .Add(New ArrListBox("E", "E"))
        End With

        ' DisplayMember and ValueMember name properties of ArrListBox; DataSource is set first and
        ' the members after it.
        With lstPol
            .DataSource = listPol
            .DisplayMember = "getIme"
            .ValueMember = "getKod"
        End With

        With Me.lstRabotnik
            .DataSource = listIzbrPod
            .DisplayMember = "getIme"
            .ValueMember = "getKod"
        End With

        With lstDanok
            .DataSource = listOpc
            .DisplayMember = "getIme"
            .ValueMember = "getKod"
        End With

        With lstVer
            .DataSource = listVerOpc
            .DisplayMember = "getIme"
            .ValueMember = "getKod"
        End With

        With lstVozD
            .DataSource = listVozDozv
            .DisplayMember = "getIme"
            .ValueMember = "getKod"
        End With

    End Sub

    Private Sub PopolniPodr()
        Dim Pod As New ArrayList
    End Sub
    ''' <summary>
    ''' Reads every filter list and counts the checks in the eight code lists to choose between
    ''' names and codes for the report. It stops with a message if no column is checked, and
    ''' otherwise writes the layout file and starts the report.
    ''' </summary>
    Protected Overrides Sub IzvrsiPrikaz()
        Dim Broitel As Integer
        Dim sSif_Firma As String
        Dim sSif_StrSprema As String
        Dim sSif_RabMesto As String
        Dim sSif_Obraz As String
        Dim sSif_StsRabMesto As String
        Dim sSifra_Banka As String
        Dim sSif_Opstina As String
        Dim sSifra_Oe As String
        Dim sPol As String
        Dim sDanok As String
        Dim sVer As String
        Dim sVozD As String
        Dim sJazik As String

        Dim sIme_firma As String
        Dim sIme_StrSprema As String
        Dim sIme_RabMesto As String
        Dim sIme_Obraz As String
        Dim sIme_StsRabMesto As String
        Dim sIme_Banka As String
        Dim sIme_Opstina As String
        Dim sIme_Oe As String

        ' Lists filled by PopolniLista are read with DajCekiraniPoNovo, the bound fixed lists with
        ' DajCekirani; lstJazik, though a single-letter-style option group, is filled by
        ' PopolniLista and so uses DajCekiraniPoNovo.
        sSif_Firma = lstSifra_Firma.DajCekiraniPoNovo()
        sSif_StrSprema = lstSif_StrSprema.DajCekiraniPoNovo()
        sSif_RabMesto = lstSif_RabMesto.DajCekiraniPoNovo()
        sSif_Obraz = lstSif_Obraz.DajCekiraniPoNovo()
        sSif_StsRabMesto = lstSif_StsRabMesto.DajCekiraniPoNovo()
        sSifra_Banka = lstSifra_Banka.DajCekiraniPoNovo()
        sSif_Opstina = lstSif_Opstina.DajCekiraniPoNovo()
        sSifra_Oe = lstSifra_Oe.DajCekiraniPoNovo()

        sPol = lstPol.DajCekirani
        sDanok = lstDanok.DajCekirani
        sVer = lstVer.DajCekirani
        sVozD = lstVozD.DajCekirani
        sJazik = lstJazik.DajCekiraniPoNovo

        sIme_firma = lstSifra_Firma.DajImeCekirani
        sIme_StrSprema = lstSif_StrSprema.DajImeCekirani
        sIme_RabMesto = lstSif_RabMesto.DajImeCekirani
        sIme_Obraz = lstSif_Obraz.DajImeCekirani
        sIme_StsRabMesto = lstSif_StsRabMesto.DajImeCekirani
        sIme_Banka = lstSifra_Banka.DajImeCekirani
        sIme_Opstina = lstSif_Opstina.DajImeCekirani
        sIme_Oe = lstSifra_Oe.DajImeCekirani

        ' Broitel totals the checked items across the eight code lists only; the fixed option
        ' lists and lstRabotnik do not count.
        Broitel = 0
        Broitel += lstSifra_Firma.KolkuImaCekirani
        Broitel += lstSif_StrSprema.KolkuImaCekirani
        Broitel += lstSif_RabMesto.KolkuImaCekirani
        Broitel += lstSif_Obraz.KolkuImaCekirani
        Broitel += lstSif_StsRabMesto.KolkuImaCekirani
        Broitel += lstSifra_Banka.KolkuImaCekirani
        Broitel += lstSif_Opstina.KolkuImaCekirani
        Broitel += lstSifra_Oe.KolkuImaCekirani

        ' With fewer than five checks the name arguments hold display names; otherwise they hold
        ' DajCekirani results. For example, 2 firms and 2 banks give 4 and keep names, while 3
        ' firms and 2 banks give 5 and switch over.
        If Broitel < 5 Then
            sIme_firma = lstSifra_Firma.DajImeCekirani
            sIme_StrSprema = lstSif_StrSprema.DajImeCekirani
            sIme_RabMesto = lstSif_RabMesto.DajImeCekirani
            sIme_Obraz = lstSif_Obraz.DajImeCekirani
            sIme_StsRabMesto = lstSif_StsRabMesto.DajImeCekirani
            sIme_Banka = lstSifra_Banka.DajImeCekirani
            sIme_Opstina = lstSif_Opstina.DajImeCekirani
            sIme_Oe = lstSifra_Oe.DajImeCekirani
        Else
            sIme_firma = lstSifra_Firma.DajCekirani
            sIme_StrSprema = lstSif_StrSprema.DajCekirani
            sIme_RabMesto = lstSif_RabMesto.DajCekirani
            sIme_Obraz = lstSif_Obraz.DajCekirani
            sIme_StsRabMesto = lstSif_StsRabMesto.DajCekirani
            sIme_Banka = lstSifra_Banka.DajCekirani
            sIme_Opstina = lstSif_Opstina.DajCekirani
            sIme_Oe = lstSifra_Oe.DajCekirani
        End If


        ' The check runs after all lists are read but before GenerirajXML, so no layout file is
        ' written when no column is chosen.
        If Me.lstRabotnik.KolkuImaCekirani() = 0 Then
            MsgBox("IZBERETE KOJ PODATOK DA SE PRIKA@E!")
            Exit Sub
        End If

        ' pl_Kadrovo.xml is rewritten before PreglKadrovo is called, so the file matches the
        ' current selection when the report runs. The arguments are positional and must keep this
        ' order.
        GenerirajXML()
        IzvIzvestai.PreglKadrovo(KadeIzv, sSif_Firma, sSif_StrSprema, sSif_RabMesto, sPol, sSif_Obraz, sSif_StsRabMesto, sSifra_Banka, sSif_Opstina, sSifra_Oe, sIme_firma, sIme_StrSprema, _
                                sIme_RabMesto, sIme_Obraz, sIme_StsRabMesto, sIme_Banka, sIme_Opstina, sIme_Oe, txtRabOdnos.Text, sDanok, sVer, sVozD, _
                                sJazik, txtSifra_Rab.Text)


    End Sub

    ''' <summary>
    ''' Builds one fixed-width string with a 60-character slot per item, separated by commas: value
    ''' padded right to 30 plus text padded left to 30 for checked items, and 60 blanks for
    ''' unchecked ones. For example, three items with only the second checked give 60 + 1 + 60 + 1 +
    ''' 60 = 182 characters. PadRight and PadLeft do not shorten longer values. SetSelected changes
    ''' the list's selection as a side effect.
    ''' </summary>
    Private Shared Function DajCekirani(ByVal lst As OpstChkListBox) As String
        ReDim sItem(30)
        Dim i As Integer
        Dim sLen As String = ""
        For i = 0 To lst.Items.Count - 1
            ' The first slot is always non-empty, so every later item is preceded by exactly one
            ' comma.
            If sLen <> "" Then sLen += ","
            If lst.GetItemChecked(i) Then
                lst.SetSelected(i, True)
                sLen += Convert.ToString(lst.SelectedValue).PadRight(30) + lst.GetItemText(lst.SelectedItem).PadLeft(30)
            Else
                sLen += "".PadRight(60)
            End If
        Next

        DajCekirani = sLen

    End Function

    ''' <summary>
    ''' FileMode.Create replaces any existing file. One Red element is written per checked item,
    ''' first from lstRabotnik and then from lstSif_Obraz, each in list order. The function always
    ''' returns True.
    ''' </summary>
    Function GenerirajXML() As Boolean

        Dim fs As System.IO.FileStream
        Dim s As System.IO.StreamWriter
        Dim FilePath As String
        Dim i As Integer

        FilePath = PatekaExe & "pl_Kadrovo.xml"
        fs = New System.IO.FileStream(FilePath, System.IO.FileMode.Create)
        s = New System.IO.StreamWriter(fs)

        s.WriteLine("<?xml version=""1.0"" standalone=""yes"" ?>")
        s.WriteLine("<NewDataSet>")

        For i = 0 To lstRabotnik.Items.Count - 1
            If lstRabotnik.GetItemChecked(i) Then
                ' Selecting the item is what makes SelectedValue and SelectedItem refer to it, so
                ' the last checked item stays selected afterwards.
                Me.lstRabotnik.SetSelected(i, True)
                s.WriteLine("<Red ImeId=""" & Konv.ObjVoStr(lstRabotnik.SelectedValue) & """ Naslov=""" & lstRabotnik.GetItemText(lstRabotnik.SelectedItem) & """ Formula="""" Sirina=""" & Len(lstRabotnik.GetItemText(lstRabotnik.SelectedItem)) & """ DaliSuma=""N"" KojTip=""S"" Font="""" Kod="""" />")
            End If
        Next

        ' Checked lstSif_Obraz entries follow the column rows, in the same Red format, with their
        ' code as ImeId.
        For i = 0 To lstSif_Obraz.Items.Count - 1
            If lstSif_Obraz.GetItemChecked(i) Then
                lstSif_Obraz.SetSelected(i, True)
                s.WriteLine("<Red ImeId=""" & Konv.ObjVoStr(lstSif_Obraz.SelectedValue) & """ Naslov=""" & lstSif_Obraz.GetItemText(lstSif_Obraz.SelectedItem) & """ Formula="""" Sirina=""" & Len(lstSif_Obraz.GetItemText(lstSif_Obraz.SelectedItem)) & """ DaliSuma=""N"" KojTip=""S"" Font="""" Kod="""" />")
            End If
        Next

        s.WriteLine("</NewDataSet>")
        ' Closing the StreamWriter also closes the FileStream beneath it, so the file is released
        ' for the report that follows.
        s.Flush()
        s.Close()

        Return True

    End Function

    ''' <summary>
    ''' Returns eleven menu keys for the base form, beginning with an empty entry.
    ''' </summary>
    Protected Overrides Function DefMeniLevo() As String()
        Return New String() {"", "a-vlizl", "a-prisutnost", "a-popravivlizl", "a-rabkalendar", "a-pregvlzil", _
        "a-rekapsati", "a-edenkod", "h-F8p", "h-F11", "h-F12"}
    End Function


End Class
