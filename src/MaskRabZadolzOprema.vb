''' <summary>
''' Edits one record that assigns equipment to an employee from a start date, with header fields for
''' the employee code and the start date above an editable grid of equipment lines. The grid is a
''' DataGridViewBridanoSifra driven by callback delegates. A code typed into column 0 goes through
''' ObrabSifra, which fills in the item's name, price and assessment date. When MojOprema raises
''' DodeliOdObj, the header and the grid are refilled from it, while the Validated handlers push
''' header edits back into it. On save, DrugoProveriAkc rejects duplicate codes and then copies
''' every grid row into MojOprema.Stavki. ctrlEdit holds the grid's live editor from
''' EditingControlShowing until CellEndEdit, and the callbacks that read typed text do nothing while
''' it is Nothing.
''' </summary>
Public Class MaskRabZadolzOprema
    Inherits MaskOpst

    Private bGridAktiven As Boolean = False

    ''' <summary>
    ''' The same object handed to the constructor; declared WithEvents so its DodeliOdObj event
    ''' reaches MojOprema_DodeliOdObj.
    ''' </summary>
    Private WithEvents MojOprema As BazaRabZadolzOprema

    Private GreskaProv As New ErrorProvider
    Private lblSif_Rabot As New Label
    Private lblIme_rab As New Label
    Private lblImeRab As New Label
    Private lblDatum_Od As New Label
    ''' <summary>
    ''' lblImeRab is passed to the code box here and is also placed beside it in NacrtajEkran.
    ''' </summary>
    Private WithEvents txtSif_Rabot As New BridanoSifra("Rabotnik", 6, lblImeRab, Nothing)
    Private WithEvents txtIme_rab As New StrTextBox(30, "", False, GreskaProv)
    Private WithEvents txtDatum_Od As New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)

    Private lblOe As New Label
    Private lblImeOe As New Label

    Private WithEvents dgOprema As DataGridViewBridanoSifra

    Private grboxOsn As New GroupBox
    Private sPoraka As String = ""

    ''' <summary>
    ''' Base colour for duplicate highlighting; ObeleziGreska lightens it per row.
    ''' </summary>
    Private BojaGR1 As Color = Color.FromArgb(255, 100, 0)
    Private BojaGR2 As Color = Color.FromArgb(255, 0, 100)

    Private BrGreska1 As Integer
    Private BrGreska2 As Integer

    ''' <summary>
    ''' Non-Nothing only while a grid cell is being edited, so the callbacks can read text that has
    ''' not yet been committed to the cell.
    ''' </summary>
    Private WithEvents ctrlEdit As Control

    ''' <summary>
    ''' The grid is added to Controls before its columns are built. The callbacks are registered
    ''' last, and RutIzlezOdPole, RutNovKodOdGornoPole, RutHandleNapustiRed, RutProvImaPodatokRed,
    ''' RutPotvrda and RutSpecKey simply return True.
    ''' </summary>
    Private Sub PostaviDataGrid()
        dgOprema = New DataGridViewBridanoSifra(15, 130, 625, 330, 11, 24)
        With dgOprema
            .MozeTugKod = True
            ' Column 0 has to stay the sifoprema column, because NaKolonaBridanoSifraSme checks
            ' column indexes against this value.
            .KolonaTugKod = 0
            .MozeAlfaSifra = False
            .Refresh()
        End With
        Controls.Add(dgOprema)
        FormatirajDataGrid()

        dgOprema.RutunaIzlezOdPoleStavi = New DataGridViewBridanoSifra.RutinaIzlezOdPole(AddressOf RutIzlezOdPole)
        dgOprema.RutunaStegnaEnterStavi = New DataGridViewBridanoSifra.RutinaStegnaEnter(AddressOf RutStegnaEnter)
        dgOprema.RutunaOdenjePosledenRedPrvoEditabilnoPoleStavi = New DataGridViewBridanoSifra.RutinaHandleOdenjePosledenRedPrvoEditabilnoPole(AddressOf RutNovKodOdGornoPole)
        dgOprema.RutinaHandleNapustiRedStavi = New DataGridViewBridanoSifra.RutinaHandleNapustiRed(AddressOf RutHandleNapustiRed)
        dgOprema.RutinaProvImaPodatokRedStavi = New DataGridViewBridanoSifra.RutinaProvImaPodatokRed(AddressOf RutProvImaPodatokRed)
        dgOprema.RutinaPotvrdaStavi = New DataGridViewBridanoSifra.RutinaPotvrda(AddressOf RutPotvrda)
        dgOprema.RutinaSodrzinaZeskoPoleStavi = New DataGridViewBridanoSifra.RutinaSodrzinaZeskoPole(AddressOf RutSodrzinaZeskoPole)
        dgOprema.RutinaStuffKodStavi = New DataGridViewBridanoSifra.RutinaStuffKod(AddressOf RutStuffKod)
        dgOprema.RutinaSpecKeyStavi = New DataGridViewBridanoSifra.RutinaSpecKey(AddressOf RutSpecKey)
        dgOprema.RutinaBaraBrisenjeRedStavi = New DataGridViewBridanoSifra.RutinaBaraBrisenjeRed(AddressOf RutBaraBrisenjeRed)
    End Sub
    ''' <summary>
    ''' Column order matters: sifoprema must be index 0 to match KolonaTugKod, and NapolniDg adds
    ''' row values positionally in this order. Some name lookups elsewhere use lower-case spellings
    ''' such as "cena", which DataGridView column names match case-insensitively.
    ''' </summary>
    Private Sub FormatirajDataGrid()
        With dgOprema
            .TabStop = True
            .ShowEditingIcon = True
            .ReadOnly = False
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
            .DodajSifKolona("sifoprema", resTek.GetStrRob("m-sifoprema"), 71, False, True, True)
            .DodajObicnaKolona("imeoprema", resTek.GetStrRob("imeoprema"), 181, True, True, True, DataGridViewBridanoSifra.KakovPodatok.Ime)
            .DodajNumerickaKolona("Kolicina", resTek.GetStrRob("m-kolic"), 80, False, True, True)
            .DodajObicnaKolona("Broj", resTek.GetStrRob("m-broj"), 80, False, True, True, DataGridViewBridanoSifra.KakovPodatok.Broj)
            .DodajNumerickaKolona("Cena", resTek.GetStrRob("m-tekcena"), 80, False, True, True)
            .DodajDatumKolona("DatumProcenka", resTek.GetStrRob("datumprocenka"), 100, False, True, True)


            ' Allowing added rows keeps a trailing new row in the grid, which is why every loop
            ' over rows skips or excludes IsNewRow.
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
    ''' The base form receives the same object, and MojOprema is set only after InitializeComponent.
    ''' </summary>
    Public Sub New(ByVal LokObj As BazaRabZadolzOprema, ByVal AktMoznost As String)
        MyBase.New(LokObj, AktMoznost)
        InitializeComponent()
        MojOprema = LokObj

    End Sub
    ''' <summary>
    ''' The header group is completed before the grid is placed outside any group. The employee code
    ''' and the start date are both marked as part of the key.
    ''' </summary>
    Protected Overrides Sub NacrtajEkran()
        Dim fntTip As New Font(LorriBex.fontTekNum, 10)

        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("p-gr_orged", 570, LorriBex.fontTekNum, 9)
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)

        NovGroup(grboxOsn)

        DodPoleOpis("m-sifrabotnik", 6, lblSif_Rabot, txtSif_Rabot, lblImeRab, 30)
        DodPole("m-oe", 25, lblOe, lblImeOe)
        DodPole("m-datumod", 8, lblDatum_Od, txtDatum_Od)

        ZavrsiGroup(624)

        txtSif_Rabot.DelOdKluc = True


        txtDatum_Od.DelOdKluc = True

        NovBezGroup()
        PostaviDataGrid()

        ZavrsiNovBezGroup()

        
    End Sub

    ''' <summary>
    ''' These three names tell NajdiImeOdSifraTugoPole in ObrabSifra which table and fields to use
    ''' for resolving an equipment code into its name.
    ''' </summary>
    Protected Overrides Sub DrugoLoad()
        ActiveControl = txtSif_Rabot
        With dgOprema
            .TugoPoleImeTabela = "Oprema"
            .TugoPoleImeSifra = "Sif_Oprema"
            .TugoPoleIme = "Ime"
        End With
        EscapeZatvoriForma = False

        lblImeOe.Width = 400
        txtSif_Rabot.VoForma = Me
    End Sub
    Private Sub PozicionirajDataGrid()
        With dgOprema
            .Top = grboxOsn.Bottom + 5
            .Width = grboxOsn.Width - 2
            .Height = 270
        End With
    End Sub
    ''' <summary>
    ''' Resets the object and then reloads the screen from it through the same routine the
    ''' DodeliOdObj event uses, so the header and grid show the reset state.
    ''' </summary>
    Protected Overrides Sub OdPocetok()
        MojOprema.Odnovo()
        dgOprema.Rows.Clear()
        MojOprema_DodeliOdObj()
        If txtSif_Rabot.Visible And txtSif_Rabot.Enabled Then
            ActiveControl = txtSif_Rabot
        End If
    End Sub
    ''' <summary>
    ''' The privilege check loads the employee from the code currently in txtSif_Rabot, before that
    ''' box is refreshed from MojOprema below. The check is skipped if the employee is not found or
    ''' the object state is Nedefiniran. A failed check reports the missing privilege and cancels
    ''' the action.
    ''' </summary>
    Private Sub MojOprema_DodeliOdObj() Handles MojOprema.DodeliOdObj
        Dim G As Greski
        Dim LokRab As New BazaRabotnik
        Dim LokRabZadolzOpr As BazaRabZadolzOprema = MojOprema
        If LokRab.Podigni(txtSif_Rabot.Text, PodigniOpcii.Postoecki, G) Then
            If LokRabZadolzOpr.SostObj <> SostDataObj.Nedefiniran Then
                If Not (TekKorisnik.ProvDozvOrgTip(LokRab.Sifra_Oe, LokRab.Sifra_Firma, LokRabZadolzOpr.SostObj, False)) Then
                    Call Korisnik.NemaPriv()
                    Call Ponisti_Akc(True)
                End If
            End If
        End If
        LokRabZadolzOpr = Nothing

        ' An empty code leaves the grid's Enabled state unchanged.
        If txtSif_Rabot.Text <> "" Then
            dgOprema.Enabled = True
        End If
        With MojOprema
            txtSif_Rabot.Text = .Sif_Rabot
            txtDatum_Od.Value = .Datum_Od

        End With
        Call NapolniDg()
    End Sub

    ''' <summary>
    ''' Rebuilds all rows from Stavki. Nothing yields an empty grid, and a zero-length array has
    ''' UBound -1, so the loop adds nothing.
    ''' </summary>
    Private Sub NapolniDg()
        Dim i As Integer
        dgOprema.Rows.Clear()
        If MojOprema.Stavki Is Nothing Then
            Exit Sub
        End If
        Dim NumStavki As Integer = UBound(MojOprema.Stavki)
        If NumStavki >= 0 Then
            For i = 0 To NumStavki
                With MojOprema.Stavki(i)
                    dgOprema.Rows.Add(.Sif_Oprema, .Ime_Oprema, .Kolicina, .Broj, .Cena, .DatumProcenka)


                End With
            Next
        End If

    End Sub

    ''' <summary>
    ''' Rows.Count minus one leaves out the trailing new row; for example, three data rows plus the
    ''' new row give Count 4, so rows 0 to 2 are copied into Stav(0) to Stav(2). The function
    ''' returns True in every case.
    ''' </summary>
    Private Function VnesiStavki() As Boolean
        Dim BrojRedici As Integer = dgOprema.Rows.Count - 1
        Dim i As Integer
        Dim Stav(-1) As BazaRabZadolzOprema.StaOprema
        Dim Rd As DataGridViewRow

        ' With only the new row in the grid, Stavki is set to an empty list.
        If BrojRedici > 0 Then
            For i = 0 To BrojRedici - 1
                ReDim Preserve Stav(i)
                Rd = dgOprema.Rows(i)
                If Rd.IsNewRow Then
                    Exit For
                Else
                    With Rd
                        Stav(i).Sif_Oprema = Konv.ObjVoStr(.Cells("sifoprema").Value)
                        Stav(i).Ime_Oprema = Konv.ObjVoStr(.Cells("imeoprema").Value)
                        Stav(i).Kolicina = Konv.ObjVoDec(.Cells("Kolicina").Value)
                        Stav(i).Broj = Konv.ObjVoStr(.Cells("Broj").Value)
                        Stav(i).Cena = Konv.ObjVoDec(.Cells("Cena").Value)
                        Stav(i).DatumProcenka = Konv.ObjVoDate(.Cells("datumprocenka").Value)
                    End With
                End If
            Next
        End If
        ' Replaces the whole item list. A grid holding only the new row stores a zero-length array
        ' rather than Nothing.
        MojOprema.Stavki = Stav

        Return True
    End Function

    ''' <summary>
    ''' Compares every pair of rows on the trimmed, upper-cased code and ignores empty codes. For
    ''' example, rows 1 and 3 holding "ab1" and " AB1 " both get column 1 (the name cell) tinted
    ''' with offset 1. The message is shown once after all pairs are checked.
    ''' </summary>
    Private Function ProveriSodrzinaNaGrid() As Boolean
        Dim BR As Integer
        Dim Proverka As Boolean = True
        Dim str As String
        Dim str2 As String
        Dim i, j As Integer

        BR = dgOprema.Rows.Count
        If BR = 0 Then
            Return True
        End If

        For i = 0 To BR - 1
            If dgOprema.Rows(i).IsNewRow Then
                Continue For
            End If
            str = Konv.ObjVoStr(dgOprema.Rows(i).Cells("sifoprema").Value)

            For j = i + 1 To BR - 1

                str2 = Konv.ObjVoStr(dgOprema.Rows(j).Cells("sifoprema").Value)
                If UCase(str.Trim) = UCase(str2.Trim) AndAlso
                    str <> "" AndAlso str2 <> "" Then
                    ObeleziGreska(i, 1, BojaGR1, i)
                    ObeleziGreska(j, 1, BojaGR1, i)
                    Proverka = False
                End If
            Next
        Next
        If Not Proverka Then
            Call Msg.Por("istivred")
        End If
        Return Proverka
    End Function

    ''' <summary>
    ''' Lightens each channel by Ofset*20, and where that would pass 255 it uses 255 minus the shift
    ''' instead. For example, BojaGR1 (255,100,0) with Ofset 2 gives a shift of 40 and the colour
    ''' (215,140,40). Ofset 0 keeps the base colour, and any shift over 255 is reset to 0. Errors
    ''' from setting the style are ignored.
    ''' </summary>
    Private Sub ObeleziGreska(ByVal Redica As Integer, ByVal Kolona As Integer, ByVal Boja As Color, Optional ByVal Ofset As Integer = 1)
        Dim Ta As New DataGridViewCellStyle
        Dim ObrR, ObrG, ObrB, ProsR As Integer
        If dgOprema.Rows(Redica).IsNewRow Then
            Return
        End If


        ProsR = Ofset * 20
        If ProsR > 255 Then
            ProsR = 0
        End If
        If Boja.R + ProsR > 255 Then
            ObrR = 255 - ProsR
        Else
            ObrR = Boja.R + ProsR
        End If

        If Boja.G + ProsR > 255 Then
            ObrG = 255 - ProsR
        Else
            ObrG = Boja.G + ProsR
        End If

        If Boja.B + ProsR > 255 Then
            ObrB = 255 - ProsR
        Else
            ObrB = Boja.B + ProsR
        End If

        Ta.BackColor = Color.FromArgb(ObrR, ObrG, ObrB)

        Ta.Font = New Font("Mac C Swiss", 11, FontStyle.Regular, GraphicsUnit.Point, 0)
        Try
            dgOprema.Rows(Redica).Cells(Kolona).Style = Ta
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Items are copied into MojOprema only after the duplicate check passes; on failure the focus
    ''' moves to the grid so the highlighted rows can be corrected.
    ''' </summary>
    Protected Overrides Function DrugoProveriAkc() As Boolean
        Dim Prov As Boolean = False
        Dim Proverka2 As Boolean = False
        Prov = ProveriSodrzinaNaGrid()
        If Prov Then
            Prov = VnesiStavki()
        Else
            ActiveControl = dgOprema
        End If


        Return Prov
    End Function

    Protected Overrides Function MozeKopcePregled() As Boolean
        Return False
    End Function
    Protected Overrides Function DefMeniLevo() As String()
        Return New String() {"a-pregorged", "a-orged"}
    End Function
    ''' <summary>
    ''' Only Delete on an existing row is handled; it asks for confirmation with No as the default.
    ''' e.Handled is set even when the deletion is declined, so the grid's own Delete handling does
    ''' not run.
    ''' </summary>
    Private Sub dgOprema_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgOprema.KeyDown
        If dgOprema.CurrentRow.IsNewRow Then
            Exit Sub
        End If
        If e.KeyCode <> Keys.Delete Then
            Exit Sub
        End If
        Dim DelRedica As Integer

        DelRedica = dgOprema.CurrentRow.Index
        If e.KeyCode = Keys.Delete Then
            If Msg.Pras("m-prasbrisired1", resTek.GetStrRob("m-prasbrisired2"), DaNe.Ne) Then
                dgOprema.Rows.RemoveAt(DelRedica)
            End If
        End If
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Keeps the editing control so RutStegnaEnter, RutStuffKod and RutSodrzinaZeskoPole can work
    ''' with the text being typed.
    ''' </summary>
    Private Sub DataGridView_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles dgOprema.EditingControlShowing

        Try

        Catch ex As Exception

        End Try
        Try
            ctrlEdit = e.Control

        Catch ex As Exception

        End Try
    End Sub
    Private Sub NumerirajRedici()
        Dim rBroj As Integer = 0
        For Each dgRed As DataGridViewRow In dgOprema.Rows
            rBroj += 1
            If dgRed.IsNewRow Then
                Exit Sub
            End If
            dgRed.Cells("Rbr").Value = rBroj.ToString
            dgRed.Cells("Rbr").Style.BackColor = Color.LightGray
        Next
    End Sub

    ''' <summary>
    ''' The unit name label is updated only when both the employee and the unit are found, but
    ''' Sif_Rabot is stored whatever the lookups return.
    ''' </summary>
    Private Sub txtSif_Rabot_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSif_Rabot.Validated
        Dim G As Greski
        Dim LokRab As New BazaRabotnik
        If LokRab.Podigni(txtSif_Rabot.Text, PodigniOpcii.Postoecki, G) Then
            If LokRab.Sifra_Oe <> "" Then
                Dim LokOrgEd As New BazaOrgEd
                If LokOrgEd.Podigni(LokRab.Sifra_Oe, PodigniOpcii.Postoecki, G) Then
                    lblImeOe.Text = LokOrgEd.ImeOE
                End If
            End If
        End If
        MojOprema.Sif_Rabot = txtSif_Rabot.Text
    End Sub
    ''' <summary>
    ''' ObrabSifra reads txtDatum_Od directly, so lines entered before a date change keep the
    ''' assessment date computed from the earlier date.
    ''' </summary>
    Private Sub txtDatum_Od_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDatum_Od.Validated
        MojOprema.Datum_Od = txtDatum_Od.Value
    End Sub

#Region "Rutini za tugoPole"
    Private Function RutIzlezOdPole(ByVal wRed As Integer, ByVal wCol As Integer) As Boolean
        Return True
    End Function


    ''' <summary>
    ''' Acts only on the code column. An empty code returns False on Enter or Right, sends Left to
    ''' the previous editable field, and returns True otherwise. A non-empty code is resolved by
    ''' ObrabSifra; on success Left and Right set the target field while Enter leaves wKadeDaOdi as
    ''' received, and on failure the editor, the code and the name are cleared and False is
    ''' returned.
    ''' </summary>
    Private Function RutStegnaEnter(ByVal wNavig As DataGridViewBridanoSifra.Navig, ByRef wKadeDaOdi As DataGridViewBridanoSifra.KadeDaOdi, ByRef wStuffString As String) As Boolean
        Dim sPole As String
        If ctrlEdit Is Nothing Then
            Return True
        End If
        Dim lokCell As DataGridViewCell = dgOprema.CurrentCell
        Dim kolIme As String = dgOprema.Columns(lokCell.ColumnIndex).Name
        If NaKolonaBridanoSifraSme(lokCell.ColumnIndex) Then
            sPole = Konv.ObjVoStr(ctrlEdit.Text).Trim
            If sPole = "" Then
                If wNavig = DataGridViewBridanoSifra.Navig.nEnter OrElse
                    wNavig = DataGridViewBridanoSifra.Navig.nRight Then
                    Return False
                ElseIf wNavig = DataGridViewBridanoSifra.Navig.nLeft Then
                    wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaPrethodnoEditabilnoPole
                    Return True
                Else
                    Return True
                End If
            Else
                If ObrabSifra(lokCell.RowIndex, lokCell.ColumnIndex, sPole) Then
                    If wNavig = DataGridViewBridanoSifra.Navig.nLeft Then
                        wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaPrethodnoEditabilnoPole
                    ElseIf wNavig = DataGridViewBridanoSifra.Navig.nRight Then
                        wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaSlednoEditabilnoPole
                    End If


                    Return True
                Else
                    ctrlEdit.Text = ""
                    dgOprema.Rows(lokCell.RowIndex).Cells(lokCell.ColumnIndex).Value = ""
                    dgOprema.Rows(lokCell.RowIndex).Cells("imeoprema").Value = ""
                    Return False
                End If
            End If
        End If

        Return True
    End Function

    Private Function RutNovKodOdGornoPole(ByVal wStuffString As String) As Boolean
        Return True
    End Function

    Private Function RutHandleNapustiRed(ByVal wRow As DataGridViewRow) As Boolean
        Return True
    End Function

    Private Function RutProvImaPodatokRed(ByVal wRow As DataGridViewRow) As Boolean
        Return True
    End Function
    Private Function RutPotvrda() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Places the supplied string into the editor, but only on the code column; every other column
    ''' returns False.
    ''' </summary>
    Private Function RutStuffKod(ByVal wStuffString As String) As Boolean
        If ctrlEdit Is Nothing Then
            Return True
        End If
        Dim lokCell As DataGridViewCell = dgOprema.CurrentCell
        Dim kolIme As String = dgOprema.Columns(lokCell.ColumnIndex).Name
        If NaKolonaBridanoSifraSme(lokCell.ColumnIndex) Then
            ctrlEdit.Text = wStuffString
            Return True
        Else

            Return False
        End If
    End Function
    ''' <summary>
    ''' Removes the row only when wFors is set and the row is not the new row, and returns True
    ''' either way.
    ''' </summary>
    Private Function RutBaraBrisenjeRed(ByVal wRow As DataGridViewRow, ByVal wFors As Boolean) As Boolean
        If wFors Then
            If Not wRow.IsNewRow Then
                dgOprema.Rows.Remove(wRow)
            End If
        End If
        Return True
    End Function
    Private Function RutSpecKey(ByVal wKeyData As Keys) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Returns the live editor text whatever row is passed, or an empty string when no cell is
    ''' being edited.
    ''' </summary>
    Private Function RutSodrzinaZeskoPole(ByVal wRow As DataGridViewRow) As String

        If ctrlEdit Is Nothing Then
            Return ""
        End If
        Return ctrlEdit.Text

    End Function


    ''' <summary>
    ''' ctrlEdit is cleared first so that callbacks arriving after the edit see no active editor.
    ''' The committed code is passed through ObrabSifra again, so an edit that ends with an empty
    ''' code cell also opens the IzborPrazen dialog.
    ''' </summary>
    Private Sub dgOprema_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgOprema.CellEndEdit
        Dim RRedica As Integer = e.RowIndex 'na preminuva redica
        Dim RKolona As Integer = e.ColumnIndex  'na preminuva kolona
        Dim LokCell As DataGridViewCell = dgOprema.CurrentCell
        Dim RKolIme As String 'ime na kolona kade sto bil fokusot
        Dim StrPom As String ' pomosna promenlivga 
        ctrlEdit = Nothing
        RKolIme = dgOprema.Columns(RKolona).Name
        StrPom = Konv.ObjVoStr(dgOprema.Rows(RRedica).Cells(RKolona).Value)
        If NaKolonaBridanoSifraSme(RKolona) Then
            ObrabSifra(RRedica, RKolona, StrPom)

        End If

        dgOprema.Rows(e.RowIndex).ErrorText = String.Empty

    End Sub

    ''' <summary>
    ''' True only for the column configured as KolonaTugKod, which is 0 here.
    ''' </summary>
    Private Function NaKolonaBridanoSifraSme(ByVal wCol As Integer) As Boolean
        If wCol = dgOprema.KolonaTugKod Then
            Return True

        End If
        Return False
    End Function

    ''' <summary>
    ''' On a successful lookup the code is upper-cased and the name filled in. If the equipment
    ''' record also loads, the price is set to TekCena and the assessment date becomes the start
    ''' date plus RokTraenjeMes months; a start on day 31 with a one-month lifetime lands on the
    ''' last day of the next, shorter month. True is returned even when that record does not load,
    ''' with price and date left as they were.
    ''' </summary>
    Private Function ObrabSifra(ByVal wRed As Integer, ByVal wCol As Integer, ByVal wPole As String) As Boolean

        Dim LokRedica As DataGridViewRow = dgOprema.Rows(wRed)
        Dim Pomosna As String
        Dim G As Greski
        Dim BazaOpr As New BazaOprema

        Dim DatumProces As Date = txtDatum_Od.Value
        If wPole <> "" Then
            If DataGridViewBridanoSifra.NajdiImeOdSifraTugoPole(wPole, Pomosna, dgOprema.TugoPoleImeTabela, dgOprema.TugoPoleImeSifra, dgOprema.TugoPoleIme, "D") Then
                LokRedica.Cells("sifoprema").Value = UCase(wPole)
                LokRedica.Cells("imeoprema").Value = Pomosna
                If BazaOpr.Podigni(wPole, PodigniOpcii.Postoecki, G) Then
                    LokRedica.Cells("cena").Value = Konv.ObjVoDec(BazaOpr.TekCena)
                    DatumProces = DateAdd(DateInterval.Month, BazaOpr.RokTraenjeMes, DatumProces)
                    LokRedica.Cells("datumprocenka").Value = DatumProces
                End If


                Return True
            End If
        End If

        'izleznica napravi greska, prikazi sporedni ekran 
        LokRedica.Cells("sifoprema").Value = ""

        LokRedica.Cells("imeoprema").Value = ""
        Dim IzborPrazna As New IzborPrazen(wPole, False, False, False)
        IzborPrazna.ShowDialog()
        IzborPrazna.Dispose()

        Return False
    End Function
#End Region
End Class
