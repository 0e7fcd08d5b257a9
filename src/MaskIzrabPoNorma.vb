' Data-entry screen that records a grid of production lines for one worker, shift and date. Each
' line ties an org unit and work order to an article and operation, and an amount is computed from
' the quantity produced. Header fields are written into the MojIzrabPoNorma object as each one
' validates. The grid is filled from the object's Stavki on load and copied back into Stavki by
' DrugoProveriAkc after a duplicate check. Typing a work order looks up the article through a
' stored procedure, and typing an operation code looks up name, norm, time, repeat, points and
' group amount. Leaving a row recomputes its PresmIznos and the total, and the editing control
' captured in EditingControlShowing is shared by the keyboard callbacks until CellEndEdit clears
' it.
Imports System.Data
Imports System.Data.SqlClient

Public Class MaskIzrabPoNorma
    Inherits MaskOpst

    ''' <summary>
    ''' Typed reference to the object handed to the base constructor, declared WithEvents so its
    ''' DodeliOdObj event reaches MojIzrabPoNorma_DodeliOdObj; the Validated handlers write the
    ''' header into it and VnesiStavki replaces its Stavki.
    ''' </summary>
    Private WithEvents MojIzrabPoNorma As BazaIzrabPoNorma
    Private GreskaProv As New ErrorProvider
    Private lblSif_Rabot As New Label
    Private lblImeRab As New Label
    Private WithEvents txtSif_Rabot As New BridanoSifra("Rabotnik", 6, lblImeRab, Nothing)
    Private lblDatum As New Label
    Private WithEvents txtDatum As New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)

    Private lblSifra_Smena As New Label
    Private lblIme_Smena As New Label
    Private WithEvents txtSifra_Smena As New BridanoSifra("Smeni", 6, lblIme_Smena, Nothing)

    ''' <summary>
    ''' Created in PostaviDataGrid, not here; WithEvents routes KeyDown, EditingControlShowing,
    ''' CellEndEdit and DefaultValuesNeeded to the handlers below.
    ''' </summary>
    Private WithEvents dgVnIzrabPoNorma As DataGridViewBridanoSifra

    Private grboxOsn As New GroupBox
    Private sPoraka As String = ""

    ''' <summary>
    ''' BojaGR1 is the base colour that ObeleziGreska lightens to mark duplicate rows.
    ''' </summary>
    Private BojaGR1 As Color = Color.FromArgb(255, 100, 0)
    Private BojaGR2 As Color = Color.FromArgb(255, 0, 100)
    Private BrGreska1 As Integer
    Private BrGreska2 As Integer
    ''' <summary>
    ''' Editing control of the cell being edited, set in EditingControlShowing and reset to Nothing
    ''' in CellEndEdit; RutStegnaEnter, RutStuffKod and RutSodrzinaZeskoPole treat Nothing as no
    ''' edit in progress and return early.
    ''' </summary>
    Private WithEvents ctrlEdit As Control

    Private bGridAktiven As Boolean = False
    ''' <summary>
    ''' Lookup-column definitions handed to the grid; each Index is a column position from
    ''' FormatirajDataGrid, and NaKolonaBridanoSifraSme returns the array position that
    ''' ObrabotiBridanoSifra uses to pick the table and fields.
    ''' </summary>
    Private KoloniSoBridanoSifra() As DataGridViewBridanoSifra.KoloniBridanoSifra

    ''' <summary>
    ''' Creates the grid, adds its columns, then attaches the lookup definitions and the callbacks
    ''' the grid calls during editing; every handler below relies on dgVnIzrabPoNorma having been
    ''' built here first.
    ''' </summary>
    Private Sub PostaviDataGrid()
        dgVnIzrabPoNorma = New DataGridViewBridanoSifra(15, 115, 900, 370, 11, 24)
        With dgVnIzrabPoNorma
            .MozeTugKod = True
            .KolonaTugKod = -1
            .MozeAlfaSifra = False
            .Refresh()
        End With

        ' Two lookup columns: position 0 (Sifra_Oe, name written to ImeOrg) and position 3
        ' (Sifra_Art, name written to ImeArt). If columns are reordered in FormatirajDataGrid
        ' these Index values must follow, and PoleIme must stay equal to a real column name
        ' because it is used as the target cell.
        ReDim KoloniSoBridanoSifra(1)

        KoloniSoBridanoSifra(0).Index = 0
        KoloniSoBridanoSifra(0).ImeTabela = "OrgEd"
        KoloniSoBridanoSifra(0).PoleSifra = "Sifra_Oe"
        KoloniSoBridanoSifra(0).PoleIme = "ImeOrg"

        KoloniSoBridanoSifra(1).Index = 3
        KoloniSoBridanoSifra(1).ImeTabela = "Katart"
        KoloniSoBridanoSifra(1).PoleSifra = "Sifra_Art"
        KoloniSoBridanoSifra(1).PoleIme = "ImeArt"
        ' Article codes follow the program parameters for alphanumeric codes and numeric length;
        ' the org-unit entry does not set these two fields.
        KoloniSoBridanoSifra(1).DaliAlfaSifra = TekParam.AlfaKatart
        KoloniSoBridanoSifra(1).DolzinaNum = TekParam.ArtSir

        Me.Controls.Add(dgVnIzrabPoNorma)
        FormatirajDataGrid()
        dgVnIzrabPoNorma.KoloniSoBridanoSifra = KoloniSoBridanoSifra

        ' Each delegate wires a grid hook to a handler below: cell exit, Enter and arrow
        ' navigation, row leave (which recomputes the amount), the text of the edited cell, row
        ' deletion and several hooks whose handlers only return True.
        dgVnIzrabPoNorma.RutunaIzlezOdPoleStavi = New DataGridViewBridanoSifra.RutinaIzlezOdPole(AddressOf RutIzlezOdPole)
        dgVnIzrabPoNorma.RutunaStegnaEnterStavi = New DataGridViewBridanoSifra.RutinaStegnaEnter(AddressOf RutStegnaEnter)
        dgVnIzrabPoNorma.RutunaOdenjePosledenRedPrvoEditabilnoPoleStavi = New DataGridViewBridanoSifra.RutinaHandleOdenjePosledenRedPrvoEditabilnoPole(AddressOf RutNovKodOdGornoPole)
        dgVnIzrabPoNorma.RutinaHandleNapustiRedStavi = New DataGridViewBridanoSifra.RutinaHandleNapustiRed(AddressOf RutHandleNapustiRed)
        dgVnIzrabPoNorma.RutinaProvImaPodatokRedStavi = New DataGridViewBridanoSifra.RutinaProvImaPodatokRed(AddressOf RutProvImaPodatokRed)
        dgVnIzrabPoNorma.RutinaPotvrdaStavi = New DataGridViewBridanoSifra.RutinaPotvrda(AddressOf RutPotvrda)
        dgVnIzrabPoNorma.RutinaSodrzinaZeskoPoleStavi = New DataGridViewBridanoSifra.RutinaSodrzinaZeskoPole(AddressOf RutSodrzinaZeskoPole)
        dgVnIzrabPoNorma.RutinaStuffKodStavi = New DataGridViewBridanoSifra.RutinaStuffKod(AddressOf RutStuffKod)
        dgVnIzrabPoNorma.RutinaSpecKeyStavi = New DataGridViewBridanoSifra.RutinaSpecKey(AddressOf RutSpecKey)
        dgVnIzrabPoNorma.RutinaBaraBrisenjeRedStavi = New DataGridViewBridanoSifra.RutinaBaraBrisenjeRed(AddressOf RutBaraBrisenjeRed)
    End Sub

    ''' <summary>
    ''' Adds the 16 columns in a fixed order. NapolniDG adds rows positionally in this order and the
    ''' rest of the form reads cells by these names, so a rename or reorder must be matched there;
    ''' ImeOrg reuses the m-oe header and PresmIznos shares m-iznos with IznosGR.
    ''' </summary>
    Private Sub FormatirajDataGrid()


        With dgVnIzrabPoNorma
            .TabStop = True
            .ShowEditingIcon = True
            .ReadOnly = False
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
            .DodajNumerickaKolona("Sifra_Oe", resTek.GetStrRob("m-oe"), 60, False, True, True)
            .DodajNumerickaKolona("ImeOrg", resTek.GetStrRob("m-oe"), 60, False, False, True)
            .DodajNumerickaKolona("Broj_RabN", resTek.GetStrRob("m-brrabnal"), 50, False, True, True)

            .DodajNumerickaKolona("Sifra_Art", resTek.GetStrRob("m-art"), 90, False, True, True)
            .DodajNumerickaKolona("ImeArt", resTek.GetStrRob("m-ime"), 110, True, True, True)
            .DodajNumerickaKolona("Sif_Oper", resTek.GetStrRob("m-sifra"), 60, False, True, True)
            .DodajNumerickaKolona("ImeOper", resTek.GetStrRob("m-imeoperacija"), 110, True, True, True)
            .DodajNumerickaKolona("Br_Norma", resTek.GetStrRob("m-brnorma"), 60, True, True, True)
            .DodajNumerickaKolona("Vreme_Izrab", resTek.GetStrRob("m-vremeizrab"), 60, True, False, True)

            .DodajNumerickaKolona("Bodovi", resTek.GetStrRob("m-bodovi"), 60, True, False, True)
            .DodajNumerickaKolona("IznosGR", resTek.GetStrRob("m-iznos"), 60, True, False, True)
            .DodajNumerickaKolona("Povtor", resTek.GetStrRob("m-povtor"), 60, True, False, True)

            .DodajNumerickaKolona("IzrabKolic", resTek.GetStrRob("m-izrabkolic"), 70, False, True, True)
            .DodajNumerickaKolona("VremeZastoj", resTek.GetStrRob("m-vremezastoj"), 60, False, True, True)
            .DodajNumerickaKolona("PricinaZastoj", resTek.GetStrRob("m-pricina"), 90, False, True, True)
            .DodajNumerickaKolona("PresmIznos", resTek.GetStrRob("m-iznos"), 70, True, True, True)

            ' Allowing added rows keeps a trailing new row, which VnesiStavki,
            ' ProveriSodrzinaNaGrid, ObeleziGreska and the KeyDown handler skip, while
            ' PresmSumaIznos still includes it in its loop.
            .AllowUserToAddRows = True
            .AllowUserToDeleteRows = True
            .AllowUserToOrderColumns = False
            .AllowUserToResizeColumns = False

            .AllowUserToResizeRows = False
            .SelectionMode = DataGridViewSelectionMode.CellSelect
            .DviziDesnoNaEnter = True
            .ColumnHeadersHeight = 40
        End With
    End Sub

    ''' <summary>
    ''' Hands the object and option to MaskOpst first, then keeps the same object under its own type
    ''' so this form can reach its fields and events.
    ''' </summary>
    Public Sub New(ByVal LokObj As BazaIzrabPoNorma, ByVal AktMoznost As String)
        MyBase.New(LokObj, AktMoznost)
        InitializeComponent()
        MyClass.MojIzrabPoNorma = LokObj
    End Sub

    ''' <summary>
    ''' Builds the header group with worker, shift and date, flags all three as DelOdKluc, then
    ''' places the grid outside the group; DrugoLoad and PozicionirajDataGrid position against
    ''' grboxOsn's final bounds.
    ''' </summary>
    Protected Overrides Sub NacrtajEkran()
        Dim fontEKRAN As New Font(LorriBex.fontTekNum, 10)
        GreskaProv.ContainerControl = Me
        OpstiPodatociForma("m-izrabponorma", 570, LorriBex.fontTekNum, 9)
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)
        NovGroup(grboxOsn)
        DodPoleOpis("p-rab", 6, lblSif_Rabot, txtSif_Rabot, lblImeRab, 30)
        DodPoleOpis("m-smena", 6, lblSifra_Smena, txtSifra_Smena, lblIme_Smena, 30)
        DodPole("m-datum", 8, lblDatum, txtDatum)
        ZavrsiGroup(624)

        txtSif_Rabot.DelOdKluc = True
        txtSifra_Smena.DelOdKluc = True
        txtDatum.DelOdKluc = True


        NovBezGroup()
        PostaviDataGrid()
        ZavrsiNovBezGroup()

    End Sub

    Private lblImeIznos As New Label
    Private lblIznos As New Label
    ''' <summary>
    ''' Default org unit for new rows; it stays empty until DrugoLoad reads it from the parameters.
    ''' </summary>
    Private DefOrgEdZaRabNal As String = ""

    ''' <summary>
    ''' Puts the total caption and value to the right of the header group, starts focus on the
    ''' worker field, and stops Escape from closing the form. It also reads the DefOrgEdZaRabNal
    ''' parameter that dgStavki_DefaultValuesNeeded puts into each new row's Sifra_Oe.
    ''' </summary>
    Protected Overrides Sub DrugoLoad()
        lblImeIznos.Text = resTek.GetStrRob("m-iznos") & ":"
        lblImeIznos.Width = 50
        lblImeIznos.Location = New Point(grboxOsn.Right + 10, grboxOsn.Top + 10)
        lblIznos.Location = New Point(lblImeIznos.Right + 10, grboxOsn.Top + 10)
        Me.Controls.AddRange(New Control() {lblImeIznos, lblIznos})
        Me.ActiveControl = txtSif_Rabot
        MyBase.EscapeZatvoriForma = False

        lblImeRab.Width = 150
        DefOrgEdZaRabNal = TekParam.ZemiStr("DefOrgEdZaRabNal")
    End Sub

    ''' <summary>
    ''' Places the grid 5 pixels under the header group, 2 pixels narrower than the group, at a
    ''' fixed height of 270.
    ''' </summary>
    Private Sub PozicionirajDataGrid()
        With dgVnIzrabPoNorma
            .Top = grboxOsn.Bottom + 5
            .Width = grboxOsn.Width - 2
            .Height = 270
        End With
    End Sub

    ''' <summary>
    ''' Resets the object and empties the grid, then redraws the header and rows from the reset
    ''' object; focus goes back to the worker field only when that field can take it.
    ''' </summary>
    Protected Overrides Sub OdPocetok()
        MojIzrabPoNorma.Odnovo()
        dgVnIzrabPoNorma.Rows.Clear()
        MojIzrabPoNorma_DodeliOdObj()
        If txtSif_Rabot.Visible And txtSif_Rabot.Enabled Then
            Me.ActiveControl = txtSif_Rabot
        End If
    End Sub

    ''' <summary>
    ''' Runs on the object's DodeliOdObj event and is also called from OdPocetok. It copies the
    ''' header values to the controls, then rebuilds the grid from Stavki and refreshes the total.
    ''' </summary>
    Private Sub MojIzrabPoNorma_DodeliOdObj() Handles MojIzrabPoNorma.DodeliOdObj
        Dim BR As New BazaRabotnik
        ' The test reads the worker box before it is overwritten below, so it reflects the value
        ' shown before this refresh; nothing here disables the grid.
        If txtSif_Rabot.Text <> "" Then
            dgVnIzrabPoNorma.Enabled = True
        End If

        With MojIzrabPoNorma
            txtSif_Rabot.Text = .Sif_Rabot
            txtSifra_Smena.Text = .Sifra_Smena
            txtDatum.Value = .Datum
        End With

        NapolniDG()
        PresmSumaIznos()
    End Sub

    ''' <summary>
    ''' A Stavki of Nothing leaves only the cleared grid.
    ''' </summary>
    Private Sub NapolniDG()
        dgVnIzrabPoNorma.Rows.Clear()
        If MojIzrabPoNorma.Stavki Is Nothing Then
            Exit Sub
        End If
        Dim RIndex, i As Integer
        ' An empty array has UBound -1, so the loop below is skipped.
        RIndex = UBound(MojIzrabPoNorma.Stavki)
        If RIndex >= 0 Then

            With MojIzrabPoNorma
                For i = 0 To RIndex
                    ' Values are positional and must match the 16 columns added in
                    ' FormatirajDataGrid, in the same order. Bodovi, IznosGR and Povtor
                    ' are not stored on the item, so they load blank until the row is left or the
                    ' operation is re-entered. ImeOrg (column 1) is looked up, as Esc removes only a
                    ' row whose column 1 holds something.
                    Dim ImeOrg As String = ""
                    DataGridViewBridanoSifra.NajdiImeOdSifraTugoPole(CStr(.Stavki(i).Sifra_Oe), ImeOrg, KoloniSoBridanoSifra(0).ImeTabela, KoloniSoBridanoSifra(0).PoleSifra, KoloniSoBridanoSifra(0).PoleIme, KoloniSoBridanoSifra(0).DaliAlfaSifra)
                    dgVnIzrabPoNorma.Rows.Add( _
                             .Stavki(i).Sifra_Oe, ImeOrg, _
                             .Stavki(i).Broj_RabN, .Stavki(i).Sifra_Art, .Stavki(i).ImeArt, .Stavki(i).Sif_Oper, .Stavki(i).ImeOper, _
                             .Stavki(i).Norma, .Stavki(i).Vreme_Izrab, "", "", "", .Stavki(i).IzrabKolic, .Stavki(i).VremeZastoj, .Stavki(i).PricinaZastoj, .Stavki(i).PresmIznos)
                Next
            End With
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds Stavki from the grid rows in order, growing the array by one element per row. Only
    ''' stored fields are read, so ImeOrg and the Bodovi, IznosGR and Povtor cells are dropped. For
    ''' example, two filled rows plus the new row give Rows.Count 3, RedCount 2 and a two-element
    ''' array; the function returns True in every case.
    ''' </summary>
    Private Function VnesiStavki() As Boolean
        Dim RedCount, i As Integer
        ' Rows.Count includes the trailing new row, since AllowUserToAddRows is True, so it is
        ' left out here. When only the new row exists, Stavki is replaced by an empty array.
        RedCount = dgVnIzrabPoNorma.Rows.Count - 1
        If RedCount >= 0 Then

            Dim minnStavki(-1) As BazaIzrabPoNorma.StaIzrabPoNorma

            For i = 0 To RedCount - 1
                ReDim Preserve minnStavki(i)
                With dgVnIzrabPoNorma.Rows(i)       'Redica
                    If .IsNewRow Then
                        Exit For
                    End If

                    ' Sifra_Oe is stored through ObjVoInt while the other key fields stay strings;
                    ' the Br_Norma column feeds the item's Norma field.
                    minnStavki(i).Sifra_Oe = ObjVoInt(.Cells("Sifra_Oe").Value)
                    minnStavki(i).Broj_RabN = ObjVoStr(.Cells("Broj_RabN").Value)
                    minnStavki(i).Sifra_Art = ObjVoStr(.Cells("Sifra_Art").Value)
                    minnStavki(i).ImeArt = ObjVoStr(.Cells("ImeArt").Value)
                    minnStavki(i).Sif_Oper = ObjVoStr(.Cells("Sif_Oper").Value)

                    minnStavki(i).ImeOper = ObjVoStr(.Cells("ImeOper").Value)
                    minnStavki(i).Norma = ObjVoDec(.Cells("Br_Norma").Value)
                    minnStavki(i).Vreme_Izrab = ObjVoDec(.Cells("Vreme_Izrab").Value)
                    minnStavki(i).IzrabKolic = ObjVoDec(.Cells("IzrabKolic").Value)

                    minnStavki(i).VremeZastoj = ObjVoDec(.Cells("VremeZastoj").Value)
                    minnStavki(i).PricinaZastoj = ObjVoStr(.Cells("PricinaZastoj").Value)
                    minnStavki(i).PresmIznos = ObjVoDec(.Cells("PresmIznos").Value)
                End With
            Next

            MojIzrabPoNorma.Stavki = minnStavki
        End If

        Return True
    End Function

    ''' <summary>
    ''' Compares every filled row with each later row and fails when two rows share org unit, work
    ''' order, article and operation. The keys are compared trimmed and case-insensitively, and all
    ''' four must be non-empty in both rows. Each clashing pair is coloured from BojaGR1, shaded by
    ''' the first row's index, so rows that clash with the same row share a tint. Zero rows return
    ''' True.
    ''' </summary>
    Private Function ProveriSodrzinaNaGrid() As Boolean
        Dim RedCount, i, j As Integer

        Dim Sifra_Oe As String
        Dim Broj_RabN As String
        Dim Sifra_Art As String
        Dim Sif_Oper As String

        Dim Sifra_OeNov As String
        Dim Broj_RabNNov As String
        Dim Sifra_ArtNov As String
        Dim Sif_OperNov As String

        ProveriSodrzinaNaGrid = True
        RedCount = dgVnIzrabPoNorma.Rows.Count
        If RedCount = 0 Then
            Exit Function
        End If

        For i = 0 To RedCount - 1

            ' The new row is skipped as the first row of a pair; as the second row, its empty
            ' cells already fail the non-empty tests.
            If dgVnIzrabPoNorma.Rows(i).IsNewRow Then Continue For

            Sifra_Oe = ObjVoStr(dgVnIzrabPoNorma.Rows(i).Cells("Sifra_Oe").Value)
            Broj_RabN = ObjVoStr(dgVnIzrabPoNorma.Rows(i).Cells("Broj_RabN").Value)
            Sifra_Art = ObjVoStr(dgVnIzrabPoNorma.Rows(i).Cells("Sifra_Art").Value)
            Sif_Oper = ObjVoStr(dgVnIzrabPoNorma.Rows(i).Cells("Sif_Oper").Value)
            For j = i + 1 To RedCount - 1
                Sifra_OeNov = ObjVoStr(dgVnIzrabPoNorma.Rows(j).Cells("Sifra_Oe").Value)
                Broj_RabNNov = ObjVoStr(dgVnIzrabPoNorma.Rows(j).Cells("Broj_RabN").Value)
                Sifra_ArtNov = ObjVoStr(dgVnIzrabPoNorma.Rows(j).Cells("Sifra_Art").Value)
                Sif_OperNov = ObjVoStr(dgVnIzrabPoNorma.Rows(j).Cells("Sif_Oper").Value)
                ' A row with any of the four keys blank never counts as a duplicate; for example,
                ' two rows that both lack an operation code pass.
                If UCase$(Sifra_Oe.Trim) = UCase$(Sifra_OeNov.Trim) AndAlso _
                UCase$(Broj_RabN.Trim) = UCase$(Broj_RabNNov.Trim) AndAlso _
                UCase$(Sifra_Art.Trim) = UCase$(Sifra_ArtNov.Trim) AndAlso _
                UCase$(Sif_Oper.Trim) = UCase$(Sif_OperNov.Trim) AndAlso _
                Sifra_Oe.Trim <> "" AndAlso Sifra_OeNov.Trim <> "" AndAlso _
                Broj_RabN.Trim <> "" AndAlso Broj_RabNNov.Trim <> "" AndAlso _
                Sifra_Art.Trim <> "" AndAlso Sifra_ArtNov.Trim <> "" AndAlso _
                Sif_Oper.Trim <> "" AndAlso Sif_OperNov.Trim <> "" Then
                    ObeleziGreska(i, BojaGR1, i)
                    ObeleziGreska(j, BojaGR1, i)
                    ProveriSodrzinaNaGrid = False
                End If

            Next

        Next

        ' The message is shown once, after all pairs are marked, not once per pair.
        If Not ProveriSodrzinaNaGrid Then
            Por("istivred")
        End If

    End Function

    ''' <summary>
    ''' Sets the whole row's background to Boja lightened by Ofset*20 per channel, and a channel
    ''' that would pass 255 becomes 255 minus the step instead. Example: BojaGR1 (255,100,0) with
    ''' Ofset 2 gives a step of 40 and the colour (215,140,40); Ofset 0 keeps the base colour.
    ''' </summary>
    Private Sub ObeleziGreska(ByVal Redica As Integer, ByVal Boja As Color, Optional ByVal Ofset As Integer = 1)

        Dim Mnoziitel As Integer
        Dim CellStil As New DataGridViewCellStyle

        If dgVnIzrabPoNorma.Rows(Redica).IsNewRow Then
            Exit Sub
        End If

        Mnoziitel = Ofset * 20
        ' From Ofset 13 on the step (260 or more) exceeds 255 and falls back to 0, so the tint
        ' cycles back to the base colour.
        If Mnoziitel > 255 Then
            Mnoziitel = 0
        End If

        Dim B, G, R As Integer
        If Boja.R + Mnoziitel > 255 Then
            R = 255 - Mnoziitel
        Else
            R = Boja.R + Mnoziitel
        End If
        If Boja.G + Mnoziitel > 255 Then
            G = 255 - Mnoziitel
        Else
            G = Boja.G + Mnoziitel
        End If
        If Boja.B + Mnoziitel > 255 Then
            B = 255 - Mnoziitel
        Else
            B = Boja.B + Mnoziitel
        End If
        CellStil.BackColor = Color.FromArgb(R, G, B)

        ' The style replaces the row's default style as a whole, so it also carries the font.
        CellStil.Font = New Font("Tahoma", 11, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        ' A failure to apply the style is ignored, so marking never stops the duplicate check.
        Try
            dgVnIzrabPoNorma.Rows(Redica).DefaultCellStyle = CellStil
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Acceptance check from the base form: the duplicate check must pass before the grid is copied
    ''' into Stavki. When duplicates exist the object is left unchanged and focus moves to the grid
    ''' for correction.
    ''' </summary>
    Protected Overrides Function DrugoProveriAkc() As Boolean
        Dim GotovList, EdenDokument As Boolean

        GotovList = False

        EdenDokument = False

        GotovList = ProveriSodrzinaNaGrid()

        If GotovList Then
            GotovList = VnesiStavki()
        Else
            Me.ActiveControl = dgVnIzrabPoNorma
        End If

        DrugoProveriAkc = GotovList

    End Function

    Protected Overrides Function MozeKopcePregled() As Boolean
        Return False
    End Function

    Protected Overrides Function DefMeniLevo() As String()
        Return New String() {"a-pregorged", "a-orged"}
    End Function

#Region " FUNKCII "

    ''' <summary>
    ''' Acts only on Delete and F12 on a filled row; other keys, and any key on the new row, pass
    ''' through unhandled. Delete removes the row, and F12 on the operation column opens a pick list
    ''' of operations for the row's article.
    ''' </summary>
    Private Sub dgVnizrabponorma_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgVnIzrabPoNorma.KeyDown
        Dim Acell As DataGridViewCell
        If dgVnIzrabPoNorma.CurrentRow.IsNewRow Then Exit Sub

        If e.KeyCode <> Keys.Delete AndAlso e.KeyCode <> Keys.F12 Then
            Exit Sub
        End If

        Dim irow As Integer = dgVnIzrabPoNorma.CurrentRow.Index
        Acell = dgVnIzrabPoNorma.CurrentCell
        Dim wImeKol As String = dgVnIzrabPoNorma.Columns(Acell.ColumnIndex).Name

        'ova e brisenje na selektiran red
        If e.KeyCode = Keys.Delete Then
            ' The confirmation defaults to No; only a Yes removes the row and refreshes the total.
            If Pras("m-prasbrisired1", resTek.GetStrRob("m-prasbrisired2"), DaNe.Ne) Then
                dgVnIzrabPoNorma.Rows.RemoveAt(irow)
                PresmSumaIznos()
            End If
        ElseIf e.KeyCode = Keys.F12 Then
            'sl[uzbena promena podatok od drug katalog
            If KolonaOperacija(wImeKol) Then
                ' The pick list is filtered by the current row's article code, so the article
                ' should be set before F12 is pressed.
                Dim Forma As New frmMatic("OPERACLISTAART", ObjVoStr(dgVnIzrabPoNorma.CurrentRow.Cells("Sifra_Art").Value), "S")
                Forma.ShowDialog()

                Dim OdbranoPole, ImeVrabotena, Sif_Rabot As String
                ' Odbrano is read before the form is disposed.
                OdbranoPole = Forma.Odbrano
                Forma.Dispose()

                ImeVrabotena = ""
                Sif_Rabot = ""
                ' The choice is split at its first space: 'Cut 15' would give Sif_Oper 'Cut' and
                ' ImeOper '15', and '15 Cutting' gives '15' and 'Cutting'. A choice with no space,
                ' or one starting with a space, writes empty strings to both cells. Norm, time and
                ' points are not filled here; they are looked up when the row is left.
                If OdbranoPole <> "" Then
                    Dim Pozicija As Integer = OdbranoPole.IndexOf(" ")
                    If Pozicija > 0 Then
                        ImeVrabotena = OdbranoPole.Substring(Pozicija + 1)
                        Sif_Rabot = OdbranoPole.Substring(0, Pozicija)
                    End If
                    dgVnIzrabPoNorma.CurrentRow.Cells("Sif_Oper").Value = Sif_Rabot.Trim
                    dgVnIzrabPoNorma.CurrentRow.Cells("ImeOper").Value = ImeVrabotena.Trim
                End If
            End If
        End If

        ' Reached only for Delete and F12 on a filled row, whether or not the dialog was confirmed
        ' or a choice was made.
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Captures the editing control each time a cell enters edit mode; this gives the callbacks
    ''' access to the text being typed before it is committed to the cell.
    ''' </summary>
    Private Sub DataGridView_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgVnIzrabPoNorma.EditingControlShowing
        Try
        Catch ex As Exception

        End Try
        Try
            ' Detektiraj dejstva so tastatura 
            ctrlEdit = e.Control
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each header field is pushed into the object, trimmed, as soon as it validates, so the object
    ''' holds the header before acceptance without a separate copy step; RutHandleNapustiRed still
    ''' reads the shift from the text box.
    ''' </summary>
    Private Sub txtSifra_Smena_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSifra_Smena.Validated
        MojIzrabPoNorma.Sifra_Smena = txtSifra_Smena.Text.Trim
    End Sub

    Private Sub txtSif_Rabot_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSif_Rabot.Validated
        MojIzrabPoNorma.Sif_Rabot = txtSif_Rabot.Text.Trim
    End Sub

    ''' <summary>
    ''' The date goes over as the control's Value rather than its text.
    ''' </summary>
    Private Sub txtDatum_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDatum.Validated
        MojIzrabPoNorma.Datum = txtDatum.Value
    End Sub

    ''' <summary>
    ''' Called when a cell is left. A non-empty operation code re-runs the lookup with the message
    ''' enabled, refreshing name, norm, time, points, amount and repeat, while other columns stay as
    ''' typed; the move always goes ahead.
    ''' </summary>
    Private Function RutIzlezOdPole(ByVal wRed As Integer, ByVal wCol As Integer) As Boolean

        Dim S As String = ObjVoStr(dgVnIzrabPoNorma.Rows(wRed).Cells(wCol).Value)
        Dim ImeKol As String = dgVnIzrabPoNorma.Columns(wCol).Name
        Dim ITP As Integer = -1
        If S.Trim <> "" And KolonaOperacija(ImeKol) Then
            ObrabotiOperacija(wRed, S, True)
        End If

        Return True

    End Function

    ''' <summary>
    ''' Validates the edited text when Enter or an arrow is pressed, trying in turn the numeric
    ''' columns, the two lookup columns, the operation column and the work-order column. A valid
    ''' value is written back; for left or right, wKadeDaOdi is set to the previous or next editable
    ''' cell, and for Enter it is left as the grid set it. An invalid value clears the edit and the
    ''' cell, ends the edit and returns False. Blank input lets the move go ahead, with Left sending
    ''' focus back.
    ''' </summary>
    Private Function RutStegnaEnter(ByVal wNavig As DataGridViewBridanoSifra.Navig, ByRef wKadeDaOdi As DataGridViewBridanoSifra.KadeDaOdi, ByRef wStuffString As String) As Boolean

        'ako nema data-entry bukvalno istrca nadvor od callback-rutina bez da resetira nieden parametar
        If ctrlEdit Is Nothing Then
            Return True
        End If

        Dim AktCeliii As DataGridViewCell
        Dim S As String
        Dim ImeKolona As String
        Dim ITP As Integer

        ' Works on the current cell, the one ctrlEdit belongs to.
        AktCeliii = dgVnIzrabPoNorma.CurrentCell
        ImeKolona = dgVnIzrabPoNorma.Columns(AktCeliii.ColumnIndex).Name

        'ova ke vazi za kolona so tugi sifri
        '-1 znaci ne z'em stuff-string
        ITP = -1
        ' ITP stays -1 unless NaKolonaBridanoSifraSme matches in the ElseIf below, where it is set
        ' ByRef.
        If NaNumerickaKolonaSme(ImeKolona) Then
            'vo S ja zima vnesenata vrednost
            S = ObjVoStr(ctrlEdit.Text).Trim

            If S = "" Then
                If wNavig = DataGridViewBridanoSifra.Navig.nEnter OrElse wNavig = DataGridViewBridanoSifra.Navig.nRight Then
                    'Go napusta celijata/kontrolata na nov red (AA.StegnatEnter = True i AA.StegnatRight)
                    'dodadeno 27.01.2009
                    Return True
                ElseIf wNavig = DataGridViewBridanoSifra.Navig.nLeft Then
                    wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaPrethodnoEditabilnoPole
                    Return True
                Else
                    Return True
                End If
            End If

            If ObrabotiNumerickaKolona(AktCeliii.RowIndex, AktCeliii.ColumnIndex, S) Then
                If wNavig = DataGridViewBridanoSifra.Navig.nLeft Then
                    wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaPrethodnoEditabilnoPole
                ElseIf wNavig = DataGridViewBridanoSifra.Navig.nRight Then
                    wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaSlednoEditabilnoPole
                End If
                ' Numeric and lookup values are stored upper-cased, so a typed 'ab12' article code
                ' becomes 'AB12'.
                ctrlEdit.Text = S.ToUpper
                dgVnIzrabPoNorma.Rows(AktCeliii.RowIndex).Cells(AktCeliii.ColumnIndex).Value = S.ToUpper
                Return True
            Else
                ctrlEdit.Text = ""
                dgVnIzrabPoNorma.Rows(AktCeliii.RowIndex).Cells(AktCeliii.ColumnIndex).Value = ""
                dgVnIzrabPoNorma.EndEdit()
                Return False
            End If
        ElseIf NaKolonaBridanoSifraSme(AktCeliii.ColumnIndex, ITP) Then
            'vo S ja zima vnesenata vrednost
            S = ObjVoStr(ctrlEdit.Text).Trim

            If S = "" Then
                If wNavig = DataGridViewBridanoSifra.Navig.nEnter OrElse wNavig = DataGridViewBridanoSifra.Navig.nRight Then
                    'Go napusta celijata/kontrolata na nov red (AA.StegnatEnter = True i AA.StegnatRight)
                    'dodadeno 27.01.2009
                    Return True
                ElseIf wNavig = DataGridViewBridanoSifra.Navig.nLeft Then
                    wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaPrethodnoEditabilnoPole
                    Return True
                Else
                    Return True
                End If
            End If

            ' ITP now holds the definition position: 0 for Sifra_Oe and 1 for Sifra_Art, so the
            ' lookup uses OrgEd or Katart and writes the name to ImeOrg or ImeArt.
            If ObrabotiBridanoSifra(AktCeliii.RowIndex, AktCeliii.ColumnIndex, S, ITP) Then
                If wNavig = DataGridViewBridanoSifra.Navig.nLeft Then
                    wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaPrethodnoEditabilnoPole
                ElseIf wNavig = DataGridViewBridanoSifra.Navig.nRight Then
                    wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaSlednoEditabilnoPole
                End If

                ctrlEdit.Text = S.ToUpper
                dgVnIzrabPoNorma.Rows(AktCeliii.RowIndex).Cells(AktCeliii.ColumnIndex).Value = S.ToUpper
                Return True
            Else
                ctrlEdit.Text = ""
                dgVnIzrabPoNorma.Rows(AktCeliii.RowIndex).Cells(AktCeliii.ColumnIndex).Value = ""
                dgVnIzrabPoNorma.EndEdit()
                Return False
            End If
        ElseIf KolonaOperacija(ImeKolona) Then
            'vo S ja zima vnesenata vrednost
            S = ObjVoStr(ctrlEdit.Text).Trim
            ' Blanking the operation code also blanks its name, but the norm, points and other
            ' looked-up cells keep their values until the row is left and ObrabotiOperacija clears
            ' them.
            If S = "" Then
                dgVnIzrabPoNorma.Rows(AktCeliii.RowIndex).Cells("ImeOper").Value = ""
                If wNavig = DataGridViewBridanoSifra.Navig.nEnter OrElse wNavig = DataGridViewBridanoSifra.Navig.nRight Then
                    'Go napusta celijata/kontrolata na nov red (AA.StegnatEnter = True i AA.StegnatRight)
                    'dodadeno 27.01.2009
                    Return True
                ElseIf wNavig = DataGridViewBridanoSifra.Navig.nLeft Then
                    wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaPrethodnoEditabilnoPole
                    Return True
                Else
                    Return True
                End If
            End If

            ' Unlike the columns above, operation and work-order values are stored as typed, not
            ' upper-cased.
            If ObrabotiOperacija(AktCeliii.RowIndex, S, True) Then
                If wNavig = DataGridViewBridanoSifra.Navig.nLeft Then
                    wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaPrethodnoEditabilnoPole
                ElseIf wNavig = DataGridViewBridanoSifra.Navig.nRight Then
                    wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaSlednoEditabilnoPole
                End If
                ctrlEdit.Text = S
                dgVnIzrabPoNorma.Rows(AktCeliii.RowIndex).Cells(AktCeliii.ColumnIndex).Value = S
                Return True
            Else
                ctrlEdit.Text = ""
                dgVnIzrabPoNorma.Rows(AktCeliii.RowIndex).Cells(AktCeliii.ColumnIndex).Value = ""
                dgVnIzrabPoNorma.EndEdit()
                Return False
            End If
        ElseIf KolonaRabNal(ImeKolona) Then
            'vo S ja zima vnesenata vrednost
            S = ObjVoStr(ctrlEdit.Text).Trim
            ' Blanking the work order blanks the article code but leaves ImeArt as it was.
            If S = "" Then
                dgVnIzrabPoNorma.Rows(AktCeliii.RowIndex).Cells("Sifra_Art").Value = ""
                If wNavig = DataGridViewBridanoSifra.Navig.nEnter OrElse wNavig = DataGridViewBridanoSifra.Navig.nRight Then
                    'Go napusta celijata/kontrolata na nov red (AA.StegnatEnter = True i AA.StegnatRight)
                    'dodadeno 27.01.2009
                    Return True
                ElseIf wNavig = DataGridViewBridanoSifra.Navig.nLeft Then
                    wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaPrethodnoEditabilnoPole
                    Return True
                Else
                    Return True
                End If
            End If

            ' The lookup uses this row's Sifra_Oe, so the org unit must be in place before the
            ' work order is entered; new rows get it from DefaultValuesNeeded.
            If ObrabotiRabotenNalog(AktCeliii.RowIndex, S, True) Then

                If wNavig = DataGridViewBridanoSifra.Navig.nLeft Then
                    wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaPrethodnoEditabilnoPole
                ElseIf wNavig = DataGridViewBridanoSifra.Navig.nRight Then
                    wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaSlednoEditabilnoPole
                End If
                ctrlEdit.Text = S
                dgVnIzrabPoNorma.Rows(AktCeliii.RowIndex).Cells(AktCeliii.ColumnIndex).Value = S

                Return True
            Else
                ctrlEdit.Text = ""
                dgVnIzrabPoNorma.Rows(AktCeliii.RowIndex).Cells(AktCeliii.ColumnIndex).Value = ""
                dgVnIzrabPoNorma.EndEdit()
                Return False
            End If
        End If
        ' Columns not handled above, such as the name and reason columns, pass without checks.
        Return True

    End Function

    ''' <summary>
    ''' Returns True without doing anything.
    ''' </summary>
    Private Function RutNovKodOdGornoPole(ByVal wStuffString As String) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Runs when a row is left. It refreshes the operation data from the database without messages,
    ''' then computes PresmIznos from quantity, norm, time, points, group amount and repeat. It
    ''' writes the result to the row and refreshes the total.
    ''' </summary>
    Private Function RutHandleNapustiRed(ByVal wRow As DataGridViewRow) As Boolean
        Dim IndeksVoRedica As Integer
        Dim SifraOper As String

        Dim IzrabKolic As Decimal
        Dim BrojNorma As Decimal
        Dim VremeIzrab As Decimal
        Dim Povtor As Decimal

        Dim Bodovi As Decimal
        Dim IznosGR As Decimal

        Dim PresmIznos As Decimal

        IzrabKolic = 0
        BrojNorma = 0
        VremeIzrab = 0
        Povtor = 0

        Bodovi = 0
        IznosGR = 0

        PresmIznos = 0

        IndeksVoRedica = wRow.Index

        SifraOper = ObjVoStr(wRow.Cells("Sif_Oper").Value)

        ' Called with DaliPor False so leaving a row never opens a dialog; the cells read below
        ' are the ones it has just rewritten, or cleared if the code was not found.
        ObrabotiOperacija(wRow.Index, SifraOper, False)

        IzrabKolic = ObjVoDec(dgVnIzrabPoNorma.Rows(IndeksVoRedica).Cells("IzrabKolic").Value)
        BrojNorma = ObjVoDec(dgVnIzrabPoNorma.Rows(IndeksVoRedica).Cells("Br_Norma").Value)
        VremeIzrab = ObjVoDec(dgVnIzrabPoNorma.Rows(IndeksVoRedica).Cells("Vreme_Izrab").Value)

        Bodovi = ObjVoDec(dgVnIzrabPoNorma.Rows(IndeksVoRedica).Cells("Bodovi").Value)
        Povtor = ObjVoDec(dgVnIzrabPoNorma.Rows(IndeksVoRedica).Cells("Povtor").Value)
        IznosGR = ObjVoDec(dgVnIzrabPoNorma.Rows(IndeksVoRedica).Cells("IznosGR").Value)

        ' Scena is the group amount per 27 points; with Bodovi 0 it stays 0, and so does the final
        ' amount. Example: IznosGR 270 and Bodovi 5 give Scena 270/135 = 2.
        Dim Scena As Decimal = 0

        If Bodovi <> 0 Then
            Scena = IznosGR / (27 * Bodovi)
        End If

        ' A repeat above 1 with a time replaces the stored norm by 26400/(Vreme_Izrab*Povtor):
        ' time 12 and repeat 2 give 1100, so 20 pieces at 5 points give 100/1100, about 0.0909. A
        ' repeat of exactly 1 uses Br_Norma, for example 20*5/10 = 10. Any other repeat, a zero
        ' norm, or a zero time with a repeat above 1 leaves 0.
        If BrojNorma > 0 And Povtor > 1 And VremeIzrab <> 0 Then

            Dim NovaNorma As Decimal = 0
            NovaNorma = (26400 / (VremeIzrab * Povtor))
            ' A negative time makes NovaNorma negative, so the amount stays 0 rather than turning
            ' negative.
            If NovaNorma > 0 Then
                PresmIznos = (IzrabKolic * Bodovi) / NovaNorma
            End If
        ElseIf BrojNorma > 0 And Povtor = 1 Then
            PresmIznos = (IzrabKolic * Bodovi) / BrojNorma
        End If

        Dim PresmIznos2 As Decimal = 0
        ' Continuing the example, PresmIznos 10 times Scena 2 gives 20.
        PresmIznos2 = PresmIznos * Scena

        'ako smjenata e noka idni
        If ObjVoInt(txtSifra_Smena.Text.Trim) = 12 Then
            ' Shift code 12, read from the header box, cuts the amount to 90 percent, so 20
            ' becomes 18.
            PresmIznos2 = PresmIznos2 * 90 / 100
        End If

        ' The value goes into the cell unrounded; only the total label rounds to two places.
        dgVnIzrabPoNorma.Rows(IndeksVoRedica).Cells("PresmIznos").Value = PresmIznos2

        PresmSumaIznos()

        Return True

    End Function

    ''' <summary>
    ''' Returns True for every row without looking at it.
    ''' </summary>
    Private Function RutProvImaPodatokRed(ByVal wRow As DataGridViewRow) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Returns True without doing anything.
    ''' </summary>
    Private Function RutPotvrda() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Returns True when no cell is being edited and False whenever one is.
    ''' </summary>
    Private Function RutStuffKod(ByVal wStuffString As String) As Boolean

        'ako nema data-entry bukvalno istrca nadvor od callback-rutina bez da resetira nieden parametar
        If ctrlEdit Is Nothing Then
            Return True
        End If

        Dim Acelija As DataGridViewCell
        Dim ImeKol As String

        Acelija = dgVnIzrabPoNorma.CurrentCell
        ImeKol = dgVnIzrabPoNorma.Columns(Acelija.ColumnIndex).Name

        Return False

    End Function

    ''' <summary>
    ''' Removes the row only when wFors is set and the row is not the new row, and returns True in
    ''' every case.
    ''' </summary>
    Private Function RutBaraBrisenjeRed(ByVal wRow As DataGridViewRow, ByVal wFors As Boolean) As Boolean
        If wFors Then
            If Not wRow.IsNewRow Then
                dgVnIzrabPoNorma.Rows.Remove(wRow)
            End If
        End If
        Return True
    End Function

    'This function is apropriate for handling "stuff-keys" or "field-key-functionalities"
    'as a part of specific row-key-handling 
    'return value - The function returns True if entering new row
    Private Function RutSpecKey(ByVal wKeyData As Keys) As Boolean
        ' Returns True for every key.
        Return True
    End Function

    'kolekcija za vrakjanje na trenutna vrednost na aktiven control 
    Private Function RutSodrzinaZeskoPole(ByVal wRow As DataGridViewRow) As String
        If ctrlEdit Is Nothing Then
            Return ""
        Else
            Return ctrlEdit.Text
        End If

    End Function

    ''' <summary>
    ''' After an edit ends, re-checks the committed value by column in the same order as
    ''' RutStegnaEnter, leaving out the work-order column, and then clears the row's error text.
    ''' ctrlEdit is reset first so the callbacks see no active edit from here on.
    ''' </summary>
    Private Sub dgVnIzrabPoNorma_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgVnIzrabPoNorma.CellEndEdit
        'dodadeno na 30.03.2008

        ctrlEdit = Nothing

        Dim S As String
        Dim ImeKol As String
        Dim ITP As Integer

        S = ObjVoStr(dgVnIzrabPoNorma.CurrentCell.Value)
        ImeKol = dgVnIzrabPoNorma.Columns(e.ColumnIndex).Name
        'ova ke vazi za numerickata kolona

        'ova ke vazi za kolona so tugi sifri
        ITP = -1
        ' Blank values skip every lookup; an unknown operation code shows the message and clears
        ' the operation cells.
        If S.Trim <> "" And NaNumerickaKolonaSme(ImeKol) Then
            ObrabotiNumerickaKolona(e.RowIndex, e.ColumnIndex, S)
        ElseIf S.Trim <> "" And NaKolonaBridanoSifraSme(e.ColumnIndex, ITP) Then
            ObrabotiBridanoSifra(e.RowIndex, e.ColumnIndex, S, ITP)
        ElseIf S.Trim <> "" And KolonaOperacija(ImeKol) Then
            ObrabotiOperacija(e.RowIndex, S, True)
        End If

        dgVnIzrabPoNorma.Rows(e.RowIndex).ErrorText = String.Empty
    End Sub

    ''' <summary>
    ''' Only IzrabKolic and VremeZastoj are validated as numbers; the other number-like columns are
    ''' filled by lookups.
    ''' </summary>
    Private Function NaNumerickaKolonaSme(ByVal wColName As String) As Boolean
        If wColName = "IzrabKolic" OrElse wColName = "VremeZastoj" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Accepts non-empty text that IsNumeric accepts, so '12' passes and 'abc' fails, and writes it
    ''' into the cell as the string; wPole itself is not altered.
    ''' </summary>
    Private Function ObrabotiNumerickaKolona(ByVal wRed As Integer, ByVal wCol As Integer, ByRef wPole As String) As Boolean
        Dim AR As DataGridViewRow
        AR = dgVnIzrabPoNorma.Rows(wRed)
        With AR
            If wPole <> "" AndAlso IsNumeric(wPole) Then
                dgVnIzrabPoNorma.Rows(wRed).Cells(wCol).Value = wPole
                Return True
            Else
                Return False
            End If
        End With
    End Function

    ''' <summary>
    ''' Looks wPole up in the table of definition ITP. On a hit it writes the found name into the
    ''' column named by PoleIme and returns True; on a miss it shows IzborPrazen with the code and
    ''' returns False, after which RutStegnaEnter clears the cell. ITP must be a valid position,
    ''' which the callers get from NaKolonaBridanoSifraSme.
    ''' </summary>
    Private Function ObrabotiBridanoSifra(ByVal wRed As Integer, ByVal wCol As Integer, ByRef wPole As String, ByVal ITP As Integer) As Boolean
        Dim AR As DataGridViewRow
        AR = dgVnIzrabPoNorma.Rows(wRed)
        Dim Ime As String
        With AR
            If wPole <> "" AndAlso DataGridViewBridanoSifra.NajdiImeOdSifraTugoPole(wPole, Ime, _
                                                                 dgVnIzrabPoNorma.KoloniSoBridanoSifra(ITP).ImeTabela, dgVnIzrabPoNorma.KoloniSoBridanoSifra(ITP).PoleSifra, dgVnIzrabPoNorma.KoloniSoBridanoSifra(ITP).PoleIme, dgVnIzrabPoNorma.KoloniSoBridanoSifra(ITP).DaliAlfaSifra) Then
                If KoloniSoBridanoSifra(ITP).PoleIme <> "" Then
                    'ovie objekti imaat kolona
                    dgVnIzrabPoNorma.Rows(wRed).Cells(dgVnIzrabPoNorma.KoloniSoBridanoSifra(ITP).PoleIme).Value = Ime
                End If
                Return True
            Else
                Dim IzborForm As New IzborPrazen(wPole, False, False, False)
                IzborForm.ShowDialog()
                IzborForm.Dispose()
                Return False
            End If
        End With
    End Function

    ''' <summary>
    ''' ii is the For variable passed ByRef. On True it holds the index of the matching column
    ''' definition, and the callers pass it on to ObrabotiBridanoSifra as ITP.
    ''' </summary>
    Private Function NaKolonaBridanoSifraSme(ByVal wCol As Integer, ByRef ii As Integer) As Boolean
        ' With two definitions, column 3 returns True with ii = 1; column 5 runs the loop out and
        ' returns False with ii left at 2.
        For ii = 0 To UBound(KoloniSoBridanoSifra)
            If wCol = KoloniSoBridanoSifra(ii).Index Then
                Return True
            End If
        Next
        Return False
    End Function

    Private Function KolonaOperacija(ByVal wImeKol As String) As Boolean
        If wImeKol = "Sif_Oper" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Broj_RabN is the only column routed to the work-order lookup.
    ''' </summary>
    Private Function KolonaRabNal(ByVal wImeKol As String) As Boolean
        If wImeKol = "Broj_RabN" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Fills the operation's name, norm, points, group amount, time and repeat from NajdiOperacija.
    ''' On a miss it blanks these cells and the code itself, and DaliPor decides whether the miss
    ''' also shows IzborPrazen. Points and amount stay 0 when the operation's group cannot be
    ''' loaded.
    ''' </summary>
    Private Function ObrabotiOperacija(ByVal wRed As Integer, ByRef wPole As String, ByVal DaliPor As Boolean) As Boolean
        Dim AR As DataGridViewRow
        AR = dgVnIzrabPoNorma.Rows(wRed)

        Dim Norma As Decimal = 0
        Dim Bodovi As Decimal = 0

        Dim IznosGR As Decimal = 0

        Dim Vreme As Decimal = 0
        Dim Povtor As Decimal = 0

        Dim Ime As String
        With AR
            If wPole <> "" AndAlso NajdiOperacija(wRed, wPole, Ime, Norma, Bodovi, IznosGR, Vreme, Povtor) Then

                dgVnIzrabPoNorma.Rows(wRed).Cells("ImeOper").Value = Ime
                dgVnIzrabPoNorma.Rows(wRed).Cells("Br_Norma").Value = Norma
                dgVnIzrabPoNorma.Rows(wRed).Cells("Bodovi").Value = Bodovi
                dgVnIzrabPoNorma.Rows(wRed).Cells("IznosGR").Value = IznosGR
                dgVnIzrabPoNorma.Rows(wRed).Cells("Vreme_Izrab").Value = Vreme
                dgVnIzrabPoNorma.Rows(wRed).Cells("Povtor").Value = Povtor
                Return True
            Else
                ' Clearing Sif_Oper too means a code that was not found does not carry into
                ' PresmIznos or Stavki.
                dgVnIzrabPoNorma.Rows(wRed).Cells("Sif_Oper").Value = ""
                dgVnIzrabPoNorma.Rows(wRed).Cells("ImeOper").Value = ""
                dgVnIzrabPoNorma.Rows(wRed).Cells("Br_Norma").Value = ""
                dgVnIzrabPoNorma.Rows(wRed).Cells("Bodovi").Value = ""
                dgVnIzrabPoNorma.Rows(wRed).Cells("IznosGR").Value = ""
                dgVnIzrabPoNorma.Rows(wRed).Cells("Vreme_Izrab").Value = ""
                dgVnIzrabPoNorma.Rows(wRed).Cells("Povtor").Value = ""
                If DaliPor Then
                    Dim IzborForm As New IzborPrazen(wPole, False, False, False)
                    IzborForm.ShowDialog()
                    IzborForm.Dispose()
                End If
                Return False
            End If
        End With
    End Function

    ''' <summary>
    ''' Needs the row's article: it loads that article's operation list and takes the first entry
    ''' whose Sif_Oper equals ObjVoInt(wText). Name, norm, time and repeat come from that entry.
    ''' Points and group amount come from the operation's group via BazaOperac and BazaOperacGR, and
    ''' are left untouched when either load fails. Returns True once the entry is found, even
    ''' without group data; a blank article, a failed load or no match gives False.
    ''' </summary>
    Private Function NajdiOperacija(ByVal wRed As Integer, ByVal wText As String, ByRef wPole As String, ByRef wNorma As Decimal, ByRef wBodovi As Decimal, ByRef wIznosGR As Decimal, ByRef wVreme As Decimal, ByRef wPovtor As Decimal) As Boolean


        Dim Sifra_Art As String = ObjVoStr(dgVnIzrabPoNorma.Rows(wRed).Cells("Sifra_Art").Value)
        Dim Gr As Greski
        If Sifra_Art.Trim <> "" Then

            Dim BazaOpLa As New BazaOperacListaArt
            BazaOpLa.Sifra_Art = Sifra_Art
            If BazaOpLa.Podigni(True, PodigniOpcii.PostoiNepostoi, Gr) Then
                If BazaOpLa.Stavki Is Nothing Then
                    Return False
                Else
                    Dim iStavka As Integer
                    Dim RIndex As Integer
                    RIndex = UBound(BazaOpLa.Stavki)
                    If RIndex >= 0 Then
                        For iStavka = 0 To RIndex
                            If BazaOpLa.Stavki(iStavka).Sif_Oper = ObjVoInt(wText) Then

                                Dim Sif_OperGr As String = ""
                                wPole = BazaOpLa.Stavki(iStavka).ImeOper
                                wNorma = BazaOpLa.Stavki(iStavka).Br_Norma
                                wVreme = BazaOpLa.Stavki(iStavka).Vreme_Izrab
                                Dim BazaO As New BazaOperac
                                If BazaO.Podigni(wText.Trim, PodigniOpcii.PostoiNepostoi, Gr) Then
                                    Sif_OperGr = ObjVoStr(BazaO.Sif_OperGr)
                                    If Sif_OperGr <> "" Then
                                        Dim BazaOG As New BazaOperacGR
                                        If BazaOG.Podigni(Sif_OperGr, PodigniOpcii.PostoiNepostoi, Gr) Then
                                            wBodovi = BazaOG.Bodovi
                                            wIznosGR = BazaOG.Iznos
                                        End If
                                    End If
                                End If
                                wPovtor = BazaOpLa.Stavki(iStavka).Povtor
                                Return True
                            End If
                        Next
                    End If
                End If
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Adds the PresmIznos cell of every row, the new row included, and shows the sum with two
    ''' decimals; rows of 10.5 and 2.25 show as 12.75.
    ''' </summary>
    Private Sub PresmSumaIznos()
        Dim Redici As Integer = dgVnIzrabPoNorma.Rows.Count
        Dim Red As Integer = -1
        Dim SumIznos As Decimal = 0
        For Red = 0 To Redici - 1
            SumIznos += ObjVoDec(dgVnIzrabPoNorma.Rows(Red).Cells("PresmIznos").Value)
        Next
        lblIznos.Text = SumIznos.ToString("0.00")
    End Sub

    ''' <summary>
    ''' On a found work order, fills the article code and name; otherwise blanks both and, when
    ''' DaliPor is set, shows IzborPrazen with the typed number. The work-order cell itself is left
    ''' for the caller to keep or clear.
    ''' </summary>
    Private Function ObrabotiRabotenNalog(ByVal wRed As Integer, ByRef wPole As String, ByVal DaliPor As Boolean) As Boolean
        Dim AR As DataGridViewRow
        AR = dgVnIzrabPoNorma.Rows(wRed)
        Dim Ime As String = ""

        Dim Sifra_Art As String = ""

        With AR
            If wPole <> "" AndAlso NajdiRabotenNalog(wRed, wPole, Sifra_Art, Ime) Then
                dgVnIzrabPoNorma.Rows(wRed).Cells("Sifra_Art").Value = Sifra_Art
                dgVnIzrabPoNorma.Rows(wRed).Cells("ImeArt").Value = Ime
                Return True
            Else
                dgVnIzrabPoNorma.Rows(wRed).Cells("Sifra_Art").Value = ""
                dgVnIzrabPoNorma.Rows(wRed).Cells("ImeArt").Value = ""

                If DaliPor Then
                    Dim IzborForm As New IzborPrazen(wPole, False, False, False)
                    IzborForm.ShowDialog()
                    IzborForm.Dispose()
                End If
                Return False
            End If
        End With
    End Function

    ''' <summary>
    ''' Calls the stored procedure pl_ArtOdRabNal with the work-order number as an integer and the
    ''' row's org unit. It reads the article code and name from output parameters and a status from
    ''' the return value. Success needs status 0 and a non-empty article code; a blank number, any
    ''' other status, or any exception, including one from a closed cn, gives False.
    ''' </summary>
    Private Function NajdiRabotenNalog(ByVal wRed As Integer, ByVal wText As String, ByRef wSifra_Art As String, ByRef wImeART As String) As Boolean

        Dim Sifra_Oe As String = ObjVoStr(dgVnIzrabPoNorma.Rows(wRed).Cells("Sifra_Oe").Value).Trim

        If wText.Trim <> "" Then
            Try
                Dim cmd As New SqlCommand
                With cmd
                    .CommandType = CommandType.StoredProcedure
                    .CommandText = "pl_ArtOdRabNal"
                    .Connection = cn
                    .Parameters.Clear()
                    .Parameters.Add(New SqlParameter("@Broj_RabN", ObjVoInt(wText)))
                    .Parameters.Add(New SqlParameter("@Sifra_OeRab", Sifra_Oe))

                    ' The output sizes cap what can come back: 20 characters of article code and
                    ' 40 of name.
                    .Parameters.Add(New SqlParameter("@Sifra_Art", SqlDbType.VarChar, 20))
                    .Parameters("@Sifra_Art").Direction = ParameterDirection.Output
                    .Parameters.Add(New SqlParameter("@ImeArt", SqlDbType.NVarChar, 40))
                    .Parameters("@ImeArt").Direction = ParameterDirection.Output
                    .Parameters.Add(New SqlParameter("@Greska", SqlDbType.Int))
                    ' The procedure's return value lands in @Greska, which is tested against 0
                    ' below.
                    .Parameters("@Greska").Direction = ParameterDirection.ReturnValue
                    .ExecuteNonQuery()
                    If Convert.ToInt32(.Parameters("@Greska").Value) = 0 Then
                        wSifra_Art = ObjVoStr(.Parameters("@Sifra_Art").Value)
                        wImeART = ObjVoStr(.Parameters("@ImeArt").Value).Trim
                        If wSifra_Art <> "" Then
                            Return True
                        End If
                    End If
                End With
            Catch ex As Exception
                Return False
            End Try
        End If
        Return False
    End Function

    ''' <summary>
    ''' Pre-fills each new row's org unit with the DefOrgEdZaRabNal parameter read in DrugoLoad, so
    ''' a work order can be looked up without typing Sifra_Oe first.
    ''' </summary>
    Private Sub dgStavki_DefaultValuesNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dgVnIzrabPoNorma.DefaultValuesNeeded
        e.Row.Cells("Sifra_Oe").Value = DefOrgEdZaRabNal
    End Sub

#End Region


End Class
