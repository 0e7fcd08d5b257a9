''' <summary>
''' A form for editing one employee's evaluation: the employee code and evaluation date sit in a
''' group box, and a grid below lists the evaluation criteria, each with a character or a numeric
''' score and an evaluator. When the bound evaluation object raises DodeliOdObj, the header fields
''' are copied into the controls and its Stavki array is loaded into the grid. Grid edits pass
''' through callbacks handed to the grid: a criterion code is checked against the criterion table,
''' and a score is checked against that criterion's allowed values. On save, DrugoProveriAkc first
''' rejects duplicate criterion codes and then writes the grid rows back into Stavki.
''' </summary>
Public Class MaskEvalRabot
    Inherits MaskOpst

    Private bGridAktiven As Boolean = False

    'Promenlivi
    Private WithEvents MojEvalRabot As BazaEvalRabot

    'Komponenti
    Private GreskaProv As New ErrorProvider

    'Labeli
    Private lblSif_Rabot As New Label
    Private lblIme_rab As New Label
    Private lblImeRab As New Label
    Private lblDatum_Eval As New Label
    Private lblOe As New Label
    Private lblImeOe As New Label
    Private lbltemp As New Label
    Private lblA As New Label

    'Textboxovi
    Private WithEvents txtSif_Rabot As New BridanoSifra("Rabotnik", 6, lblImeRab, Nothing)
    Private WithEvents txtIme_rab As New StrTextBox(30, "", False, GreskaProv)
    Private WithEvents txtDatum_Eval As New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)

    Private grboxOsn As New GroupBox

    'DataGrid
    Private WithEvents dgEval As DataGridViewBridanoSifra

    'Dodatna kontrola
    Private sPoraka As String = ""

    Private BojaGR1 As Drawing.Color = Color.FromArgb(255, 100, 0)
    Private BojaGR2 As Drawing.Color = Color.FromArgb(255, 0, 100)

    Private BrGreska1 As Integer
    Private BrGreska2 As Integer

    Private WithEvents ctrlEdit As Control

    ''' <summary>
    ''' Format used for the allowed range in the numeric score message; up to five decimals, with no
    ''' trailing zeros. For example, 2.5 prints as "2.5" and 3 prints as "3".
    ''' </summary>
    Private bFormatStr As String = "#####0.#####"


    Private Sub PostaviDataGrid()

        dgEval = New DataGridViewBridanoSifra(15, 142, 632, 330, 11, 24)
        With dgEval
            .MozeTugKod = True
            ' Column 0 is the code column, and NaKolonaBridanoSifraSme compares against this value.
            .KolonaTugKod = 0
            .MozeAlfaSifra = False
            .Refresh()
        End With
        Controls.Add(dgEval)

        FormatirajDataGrid()
        ' Hooks this form's routines into the grid's navigation, Enter, row-leave, confirm, key
        ' and delete steps; the grid calls them during editing.
        dgEval.RutunaIzlezOdPoleStavi = AddressOf RutIzlezOdPole
        dgEval.RutunaStegnaEnterStavi = AddressOf RutStegnaEnter
        dgEval.RutunaOdenjePosledenRedPrvoEditabilnoPoleStavi = AddressOf RutNovKodOdGornoPole
        dgEval.RutinaHandleNapustiRedStavi = AddressOf RutHandleNapustiRed
        dgEval.RutinaProvImaPodatokRedStavi = AddressOf RutProvImaPodatokRed
        dgEval.RutinaPotvrdaStavi = AddressOf RutPotvrda
        dgEval.RutinaSodrzinaZeskoPoleStavi = AddressOf RutSodrzinaZeskoPole
        dgEval.RutinaStuffKodStavi = AddressOf RutStuffKod
        dgEval.RutinaSpecKeyStavi = AddressOf RutSpecKey
        dgEval.RutinaBaraBrisenjeRedStavi = AddressOf RutBaraBrisenjeRed

    End Sub

    Private Sub FormatirajDataGrid()
        With dgEval
            .TabStop = True
            .ShowEditingIcon = True
            .ReadOnly = False
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize

            ' Other methods find these columns by name through Cells("..."), and also by position:
            ' index 0 is the code column (KolonaTugKod), index 1 gets the duplicate highlight, and
            ' index 2 is OcenaC, which RutSpecKey tests for. Adding or reordering columns must
            ' keep these in step.
            .DodajSifKolona("sifkriteval", resTek.GetStrRob("m-sifkriteval"), 80, False, True, True)
            .DodajObicnaKolona("imekriteval", resTek.GetStrRob("imekriteval"), 250, True, True, True, DataGridViewBridanoSifra.KakovPodatok.Ime)
            .DodajObicnaKolona("OcenaC", resTek.GetStrRob("OcenaC"), 85, False, True, True, DataGridViewBridanoSifra.KakovPodatok.Ime)
            .DodajNumerickaKolona("OcenaN", resTek.GetStrRob("OcenaN"), 65, False, True, True)
            .DodajObicnaKolona("Ocenuvac", resTek.GetStrRob("otcenuvac"), 120, False, True, True, DataGridViewBridanoSifra.KakovPodatok.Ime)

            ' With adding allowed, the grid always keeps a trailing new row; VnesiStavki,
            ' ProveriSodrzinaNaGrid and the delete handlers each skip it.
            .AllowUserToAddRows = True
            .AllowUserToDeleteRows = True
            .AllowUserToOrderColumns = False
            .AllowUserToResizeColumns = True
            .AllowUserToResizeRows = False
            .SelectionMode = DataGridViewSelectionMode.CellSelect
            .DviziDesnoNaEnter = True
            .ColumnHeadersHeight = 40

        End With
    End Sub


    Public Sub New(ByVal LokObj As BazaEvalRabot, ByVal AktMoznost As String)
        MyBase.New(LokObj, AktMoznost)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MojEvalRabot = LokObj
    End Sub

    'Rutini za nacrtuvanje na formata i prisposobuvanje pred pojavuvanje vo ekran
    Protected Overrides Sub NacrtajEkran()
        Dim fFont As New System.Drawing.Font(LorriBex.fontTekNum, 10)
        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("p-gr_orged", 570, LorriBex.fontTekNum, 9)
        'Ostanati nastani i polinja...
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)

        ' The group is closed before the grid is added, so the grid is laid out under the header
        ' fields rather than inside the group.
        NovGroup(grboxOsn)
        '''''''''''''''''''''''''''''''''''''''
        DodPoleOpis("m-sifrabotnik", 6, lblSif_Rabot, txtSif_Rabot, lblImeRab, 30)
        DodPole("m-oe", 25, lblOe, lblImeOe)
        DodPole("m-datumod", 8, lblDatum_Eval, txtDatum_Eval)
        DodPole("m-pomosf11", 0, lbltemp, lblA)
        ZavrsiGroup(632)
        ' Both the employee code and the date are marked with DelOdKluc, so together they form
        ' what the base form treats as the record's key.
        txtSif_Rabot.DelOdKluc = True
        txtDatum_Eval.DelOdKluc = True

        NovBezGroup()
        PostaviDataGrid()
        ZavrsiNovBezGroup()
    End Sub

    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = txtSif_Rabot

        ' ObrabSifra passes these three names to NajdiImeOdSifraTugoPole to turn a typed criterion
        ' code into its name. They must be set before any grid editing happens.
        dgEval.TugoPoleImeTabela = "KritEvalRab"
        dgEval.TugoPoleImeSifra = "Sif_KritEval"
        dgEval.TugoPoleIme = "ImeKritEval"

        EscapeZatvoriForma = False
        lblImeOe.Width = 400
        txtSif_Rabot.VoForma = Me

        ' Shifts the F11 hint label 350 pixels to the right of where DodPole placed it.
        lbltemp.Left = lbltemp.Left + 350

    End Sub

    Private Sub PozicionirajDataGrid()
        With dgEval
            ' Places the grid 5 pixels below the header group and 2 pixels narrower than it, with
            ' a fixed height of 270.
            .Top = grboxOsn.Bottom + 5
            .Width = grboxOsn.Width - 2
            .Height = 270
        End With

    End Sub

    Protected Overrides Sub OdPocetok()
        ' Resets the object and clears the grid. The object's cleared values are then pushed back
        ' into the controls, so the header fields and grid show an empty record.
        MojEvalRabot.Odnovo()
        dgEval.Rows.Clear()
        MojEvalRabot_DodeliOdObj()

        If txtSif_Rabot.Visible And txtSif_Rabot.Enabled Then Me.ActiveControl = txtSif_Rabot
    End Sub

    Private Sub MojEvalRabot_DodeliOdObj() Handles MojEvalRabot.DodeliOdObj
        Dim grRab As Boolean
        Dim rRab As New BazaRabotnik()
        Dim grSifra As Greski

        With MojEvalRabot
            ' Podigni takes the code ByRef; passing a copy keeps it from setting Sif_Rabot again,
            ' which would reload the object and raise this event over and over.
            grRab = rRab.Podigni(CStr(.Sif_Rabot), PodigniOpcii.Postoecki, grSifra)
            ' The permission check runs only when the employee was found and the object's state is
            ' defined. A user without rights for the employee's organisational unit and firm is
            ' notified, and the action is cancelled.
            If grRab AndAlso .SostObj <> SostDataObj.Nedefiniran AndAlso Not TekKorisnik.ProvDozvOrgTip(rRab.Sifra_Oe, rRab.Sifra_Firma, .SostObj, False) Then
                Korisnik.NemaPriv()
                Ponisti_Akc(True)
            End If
        End With

        ' The grid is enabled only once an employee code is present. An empty code leaves the
        ' grid's Enabled flag as it was.
        If MojEvalRabot.Sif_Rabot <> "" Then
            dgEval.Enabled = True
        End If

        With MojEvalRabot
            txtSif_Rabot.Text = .Sif_Rabot
            txtDatum_Eval.Value = .Datum_Eval
        End With

        ' The grid is rebuilt last, after the header controls are filled, from the object's
        ' current Stavki.
        NapolniDG()

    End Sub

    Private Sub NapolniDG()
        Dim wgr As Greski
        Dim iNumRows As Integer
        Dim i As Integer

        Dim bazaKritEval As BazaKritEvalRab

        dgEval.Rows.Clear()
        ' A Nothing Stavki or an empty Stavki (UBound -1) leaves the grid cleared with no rows.
        If MojEvalRabot.Stavki Is Nothing Then Exit Sub

        iNumRows = UBound(MojEvalRabot.Stavki)
        If iNumRows < 0 Then Exit Sub

        'Kreirame sloj od na begin
        bazaKritEval = New BazaKritEvalRab


        With MojEvalRabot
            ' Rows are cleared first and added in order, so row i is the one just added for
            ' Stavki(i). The trailing new row stays after it.
            For i = 0 To iNumRows
                dgEval.Rows.Add(.Stavki(i).Sif_KritEval, .Stavki(i).ImeKritEval, _
                                 .Stavki(i).OcenaC, .Stavki(i).OcenaN, .Stavki(i).Ocenuvac)

                ' The score columns are locked according to the criterion's type: "C" allows only
                ' OcenaC, and any other type allows only OcenaN. Unlike ObrabSifra, this keeps the
                ' stored values. If the criterion can't be loaded, neither cell's ReadOnly flag is
                ' changed.
                If bazaKritEval.Podigni(.Stavki(i).Sif_KritEval, PodigniOpcii.Postoecki, wgr) Then
                    If bazaKritEval.Tip = "C" Then
                        dgEval.Rows(i).Cells("OcenaN").ReadOnly = True
                        dgEval.Rows(i).Cells("OcenaC").ReadOnly = False
                    Else
                        dgEval.Rows(i).Cells("OcenaC").ReadOnly = True
                        dgEval.Rows(i).Cells("OcenaN").ReadOnly = False
                    End If
                End If
            Next i
        End With

    End Sub


    Private Function VnesiStavki() As Boolean
        Dim iNumRows As Integer
        Dim i As Integer

        ' Count minus one leaves out the last row, the new row the grid keeps while
        ' AllowUserToAddRows is True. With only that row present, Stavki becomes empty.
        iNumRows = dgEval.Rows.Count - 1
        If iNumRows >= 0 Then
            Dim wStavki(-1) As BazaEvalRabot.StaOcena
            Dim wRedDGV As DataGridViewRow

            ' For example, three filled rows plus the new row give Count 4 and iNumRows 3, so i
            ' runs from 0 to 2 and Stavki gets three items. The array grows by one with ReDim
            ' Preserve on each pass.
            For i = 0 To iNumRows - 1
                ReDim Preserve wStavki(i)
                wRedDGV = dgEval.Rows(i)
                If wRedDGV.IsNewRow Then Exit For
                wStavki(i).Sif_KritEval = ObjVoStr(wRedDGV.Cells("sifkriteval").Value)
                wStavki(i).ImeKritEval = ObjVoStr(wRedDGV.Cells("imekriteval").Value)
                wStavki(i).OcenaC = ObjVoStr(wRedDGV.Cells("OcenaC").Value)
                wStavki(i).OcenaN = ObjVoDec(wRedDGV.Cells("OcenaN").Value)
                wStavki(i).Ocenuvac = ObjVoStr(wRedDGV.Cells("Ocenuvac").Value)
                wRedDGV = Nothing
            Next i

            ' Stavki is replaced as a whole, so rows the user deleted from the grid are dropped
            ' from the object. The function always reports success.
            MojEvalRabot.Stavki = wStavki
        End If
        Return True
    End Function

    Private Function ProveriSodrzinaNaGrid() As Boolean
        Dim vrednDGV As Boolean = True
        Dim i, j As Integer
        Dim iNumRows As Integer

        Dim Pole1, Pole2 As String

        iNumRows = dgEval.Rows.Count
        If iNumRows = 0 Then Return True

        ' Each row is compared with every later row. Codes are trimmed and compared without regard
        ' to case, so " k1" and "K1" count as duplicates; empty codes never match.
        For i = 0 To iNumRows - 1
            If dgEval.Rows(i).IsNewRow Then Continue For

            Pole1 = ObjVoStr(dgEval.Rows(i).Cells("sifkriteval").Value)

            For j = i + 1 To iNumRows - 1
                Pole2 = ObjVoStr(dgEval.Rows(j).Cells("sifkriteval").Value)

                If UCase(Pole1.Trim) = UCase(Pole2.Trim) AndAlso Pole1 <> "" AndAlso Pole2 <> "" Then
                    ' Both rows of a duplicate pair get the shade derived from the first row's
                    ' index i. All copies of the same code therefore share one colour, while
                    ' different duplicate groups get different shades.
                    ObeleziGreska(i, 1, BojaGR1, i)
                    ObeleziGreska(j, 1, BojaGR1, i)
                    vrednDGV = False
                End If
            Next j
        Next i

        If Not vrednDGV Then
            ' The message is shown once per check, however many duplicates were found.
            Msg.Por("istikrit")
        End If
        Return vrednDGV

    End Function

    Private Sub ObeleziGreska(ByVal Redica As Integer, ByVal Kolona As Integer, _
                                ByVal Boja As Color, Optional ByVal Ofset As Integer = 1)

        Dim dggcsGreska As DataGridViewCellStyle

        Dim natR As Integer
        Dim natG As Integer
        Dim natB As Integer

        Dim nat1 As Integer

        dggcsGreska = New DataGridViewCellStyle

        With dgEval
            ' The grid's new row is never coloured.
            If .Rows(Redica).IsNewRow Then Exit Sub

            ' The shade is the base colour lightened by 20 per offset step, with each channel
            ' capped. For example, with BojaGR1 (255,100,0) and offset 2, nat1 is 40: R gives
            ' 255+40>255, so 215; G gives 140; B gives 40. An offset of 13 or more makes nat1
            ' exceed 255, so it resets to 0 and the base colour is used unchanged.
            nat1 = Ofset * 20
            If nat1 > 255 Then
                nat1 = 0
            End If

            If Boja.R + nat1 > 255 Then
                natR = 255 - nat1
            Else
                natR = Boja.R + nat1
            End If

            If Boja.G + nat1 > 255 Then
                natG = 255 - nat1
            Else
                natG = Boja.G + nat1
            End If

            If Boja.B + nat1 > 255 Then
                natB = 255 - nat1
            Else
                natB = Boja.B + nat1
            End If

            dggcsGreska.BackColor = Color.FromArgb(natR, natG, natB)

            dggcsGreska.Font = New System.Drawing.Font("Mac C Swiss", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

            ' A failure while assigning the style is ignored, so the check goes on without that
            ' highlight.
            Try
                .Rows(Redica).Cells(Kolona).Style = dggcsGreska

            Catch ex As Exception
            End Try
        End With

    End Sub

    Protected Overrides Function DrugoProveriAkc() As Boolean
        Dim VoRed As Boolean = False

        ' Duplicates are checked before the rows are copied, so a failed check leaves Stavki
        ' untouched and moves focus to the grid for correction.
        VoRed = ProveriSodrzinaNaGrid()

        If VoRed Then
            VoRed = VnesiStavki()

        Else

            Me.ActiveControl = dgEval

        End If

        Return VoRed

    End Function

    ''' <summary>
    ''' Returns False for this form without any condition.
    ''' </summary>
    Protected Overrides Function MozeKopcePregled() As Boolean
        Return False
    End Function

    'Rutini za definiranje na stavki vo meniata
    Protected Overrides Function DefMeniLevo() As String()
        ' Two resource keys for the left menu entries.
        Dim Stav(1) As String

        Stav(0) = "a-pregorged"
        Stav(1) = "a-orged"

        Return Stav
    End Function

    Private Sub dgEval_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgEval.KeyDown
        Dim irRedBrisi As Integer
        If dgEval.CurrentRow.IsNewRow Then Exit Sub

        ' Only the Delete key on an existing row is handled. Setting Handled stops the grid's own
        ' deletion, so a row is removed only after the user confirms, with No as the default
        ' answer.
        If e.KeyCode <> Keys.Delete Then Exit Sub
        irRedBrisi = dgEval.CurrentRow.Index

        With dgEval
            If e.KeyCode = Keys.Delete Then
                If Msg.Pras("m-prasbrisired1", resTek.GetStrRob("m-prasbrisired2"), DaNe.Ne) Then
                    .Rows.RemoveAt(irRedBrisi)
                End If
            End If
            e.Handled = True
        End With
    End Sub

    Private Sub DataGridView_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgEval.EditingControlShowing
        Try
            ' Remembers the active editor. RutStegnaEnter, RutStuffKod and RutSodrzinaZeskoPole
            ' read its text, and dgEval_CellEndEdit clears it again.
            ctrlEdit = e.Control
        Catch ex As Exception
        End Try
    End Sub

    Private Sub NumerirajRedici()
        With dgEval

            Dim IntIndex As Integer = 0
            Dim nextRow1 As DataGridViewRow

            For Each nextRow1 In .Rows
                IntIndex += 1
                If nextRow1.IsNewRow() Then Exit Sub
                nextRow1.Cells("Rbr").Value = IntIndex.ToString()
                nextRow1.Cells("Rbr").Style.BackColor = Color.LightGray
            Next

        End With

    End Sub


    Private Sub txtSif_Rabot_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSif_Rabot.Validated
        Dim grRab As Boolean
        Dim rRab As New BazaRabotnik
        Dim grOE As Boolean
        Dim rOE As BazaOrgEd

        Dim wgr As Greski

        ' The unit name is cleared first. An unknown employee, or one with no unit code, therefore
        ' leaves it blank.
        lblImeOe.Text = ""
        With rRab
            grRab = .Podigni(txtSif_Rabot.Text, PodigniOpcii.Postoecki, wgr)
            If grRab AndAlso rRab.Sifra_Oe <> "" Then
                rOE = New BazaOrgEd
                grOE = rOE.Podigni(.Sifra_Oe, PodigniOpcii.Postoecki, wgr)
                If grOE Then
                    lblImeOe.Text = rOE.ImeOE
                End If
            End If
        End With

        ' The code is copied to the object only after the unit label is updated.
        MojEvalRabot.Sif_Rabot = txtSif_Rabot.Text

    End Sub

    Private Sub txtDatum_Eval_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDatum_Eval.Validated
        ' Copies the validated date into the object.
        MojEvalRabot.Datum_Eval = txtDatum_Eval.Value

    End Sub

    ''' <summary>
    ''' Accepts every exit from a cell.
    ''' </summary>
    Private Function RutIzlezOdPole(ByVal wRed As Integer, ByVal wCol As Integer) As Boolean
        Return True
    End Function

    Private Function RutStegnaEnter(ByVal wNavig As DataGridViewBridanoSifra.Navig, _
                                    ByRef wKadeDaOdi As DataGridViewBridanoSifra.KadeDaOdi, _
                                    ByRef wStuffString As String) As Boolean

        ' With no editor open, a keypress passes through unchecked.
        If ctrlEdit Is Nothing Then Return True


        Dim wCell As DataGridViewCell
        Dim sColName As String
        Dim dString As String
        Dim iIndex As Integer

        wCell = dgEval.CurrentCell
        iIndex = dgEval.CurrentCell.RowIndex

        sColName = dgEval.Columns(wCell.ColumnIndex).Name
        ' Code column: an empty code stops Enter and Right but lets Left move back a field. A
        ' non-empty code is resolved through ObrabSifra. On success the move direction is kept; on
        ' failure both the code and name are cleared and False is returned.
        If NaKolonaBridanoSifraSme(wCell.ColumnIndex) Then

            dString = ObjVoStr(ctrlEdit.Text).Trim

            If dString = "" Then
                If (wNavig = DataGridViewBridanoSifra.Navig.nEnter) OrElse (wNavig = DataGridViewBridanoSifra.Navig.nRight) Then
                    Return False
                ElseIf wNavig = DataGridViewBridanoSifra.Navig.nLeft Then
                    wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaPrethodnoEditabilnoPole
                    Return True
                Else
                    Return True
                End If

            Else
                Dim tmp As Boolean
                tmp = ObrabSifra(wCell.RowIndex, wCell.ColumnIndex, dString)

                If tmp Then
                    If wNavig = DataGridViewBridanoSifra.Navig.nLeft Then
                        wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaPrethodnoEditabilnoPole
                    ElseIf wNavig = DataGridViewBridanoSifra.Navig.nRight Then
                        wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaSlednoEditabilnoPole
                    End If
                    Return True
                Else
                    ctrlEdit.Text = ""
                    dgEval.Rows(wCell.RowIndex).Cells(wCell.ColumnIndex).Value = ""
                    dgEval.Rows(wCell.RowIndex).Cells("imekriteval").Value = ""
                    Return False
                End If
            End If
        Else
            ' Score columns are checked against the criterion of the same row. If that criterion
            ' can't be loaded, OcenaN falls through to the final True, while OcenaC returns False.
            Select Case sColName
                Case "OcenaN"
                    Dim bazaKritEval As New BazaKritEvalRab

                    Dim wNum As Decimal
                    Dim wGr1 As Greski
                    Dim greskaTekst As String
                    Dim IP As IzborPrazen

                    wNum = ObjVoDec(ctrlEdit.Text)
                    If bazaKritEval.Podigni(ObjVoStr(dgEval.Rows(iIndex).Cells("sifkriteval").Value), PodigniOpcii.Postoecki, wGr1) Then
                        ' The bounds are inclusive. For example, with a range of 1 to 5, the
                        ' values 1 and 5 pass, but 6 shows "Od: 1 Do: 5", clears the cell and
                        ' returns False.
                        If wNum >= bazaKritEval.DozvVredNOd And wNum <= bazaKritEval.DozvVredNDo Then
                            Return True
                        Else
                            greskaTekst = "Od: " & bazaKritEval.DozvVredNOd.ToString(bFormatStr) & " Do: " & bazaKritEval.DozvVredNDo.ToString(bFormatStr)

                            IP = New IzborPrazen(greskaTekst, False, False, True)
                            IP.ShowDialog()
                            ctrlEdit.Text = ""
                            dgEval.Rows(wCell.RowIndex).Cells(wCell.ColumnIndex).Value = ""
                            dgEval.Rows(wCell.RowIndex).Cells("OcenaN").Value = ""
                            Return False
                        End If
                    End If

                Case "OcenaC"
                    Dim bazaKritEval As New BazaKritEvalRab

                    Dim wTekst As String
                    Dim wGr1 As Greski
                    Dim greskaTekst As String
                    Dim IP As IzborPrazen

                    Dim listaSifri As String()
                    Dim j As Integer

                    wTekst = ObjVoStr(ctrlEdit.Text)
                    If bazaKritEval.Podigni(ObjVoStr(dgEval.Rows(iIndex).Cells("sifkriteval").Value), PodigniOpcii.Postoecki, wGr1) Then
                        If bazaKritEval.DozvVredC.Trim() <> "" Then
                            ' The allowed values are a comma-separated list, trimmed one by one.
                            ' For example, "A, B ,C" becomes {"A","B","C"}. The match is exact and
                            ' case-sensitive, so "b" is rejected. A blank list accepts any text,
                            ' through the final True.
                            listaSifri = bazaKritEval.DozvVredC.Split(","c)

                            For j = 0 To UBound(listaSifri)
                                listaSifri(j) = listaSifri(j).Trim

                            Next j

                            If Array.IndexOf(listaSifri, wTekst) >= 0 Then
                                Return True
                            Else

                                greskaTekst = bazaKritEval.DozvVredC
                                IP = New IzborPrazen(greskaTekst, False, False, True)
                                IP.ShowDialog()
                                ctrlEdit.Text = ""
                                dgEval.Rows(wCell.RowIndex).Cells(wCell.ColumnIndex).Value = ""
                                dgEval.Rows(wCell.RowIndex).Cells("OcenaC").Value = ""
                                Return False
                            End If
                        End If
                    Else

                        Return False
                    End If

            End Select

        End If


        Return True
    End Function



    ''' <summary>
    ''' These grid callbacks accept every case without any checks.
    ''' </summary>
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

    Private Function RutStuffKod(ByVal wStuffString As String) As Boolean

        If ctrlEdit Is Nothing Then Return True

        Dim wCell As DataGridViewCell
        Dim sColName As String

        wCell = dgEval.CurrentCell
        sColName = dgEval.Columns(wCell.ColumnIndex).Name

        ' Text coming from the grid is put into the editor only for the code column. In any other
        ' column, False is returned.
        If NaKolonaBridanoSifraSme(wCell.ColumnIndex) Then
            ctrlEdit.Text = wStuffString
            Return True
        End If

        Return False
    End Function

    Private Function RutBaraBrisenjeRed(ByVal wRow As DataGridViewRow, ByVal wFors As Boolean) As Boolean
        ' A row is removed only when the grid forces it and the row isn't the new row. True is
        ' returned either way.
        If wFors AndAlso (Not wRow.IsNewRow) Then
            dgEval.Rows.Remove(wRow)
        End If
        Return True
    End Function

    Private Function RutSpecKey(ByVal wKeyData As System.Windows.Forms.Keys) As Boolean
        Dim wColInd As Integer


        If wKeyData = Keys.F11 Then
            wColInd = dgEval.CurrentCell.ColumnIndex

            ' F11 in the OcenaC column opens a list of the criterion's allowed values. The chosen
            ' value is written to the cell, and an Enter keystroke is sent afterwards. Nothing
            ' happens if the list is blank, the criterion is unknown or nothing is chosen.
            If wColInd = 2 Then
                Dim bazaKritEval As New BazaKritEvalRab
                Dim wgrRab As Boolean

                Dim Grs As Greski
                Dim arrStr As String()
                Dim wMat As frmMatic
                Dim Odbrano As String

                wgrRab = bazaKritEval.Podigni(ObjVoStr(dgEval.Rows(dgEval.CurrentCell.RowIndex).Cells("sifkriteval").Value), PodigniOpcii.Postoecki, Grs)
                If wgrRab = True Then
                    If bazaKritEval.DozvVredC.Trim <> "" Then

                        arrStr = bazaKritEval.DozvVredC.Split(","c)
                        For iInd As Integer = 0 To UBound(arrStr)
                            arrStr(iInd) = arrStr(iInd).Trim
                        Next iInd
                        wMat = New frmMatic("LISTAVRED", arrStr)
                        wMat.ShowDialog()
                        Odbrano = wMat.Odbrano
                        wMat.Dispose()

                        If Odbrano <> "" Then

                            dgEval.Rows(dgEval.CurrentCell.RowIndex).Cells("OcenaC").Value = Odbrano
                            SendKeys.Send(Chr(13))
                        End If

                    End If

                End If
            End If

        End If


        Return True
    End Function

    Private Function RutSodrzinaZeskoPole(ByVal wRow As DataGridViewRow) As String

        ' Returns the editor's live text, or an empty string when no edit is open.
        If ctrlEdit Is Nothing Then Return ""


        Return ctrlEdit.Text
    End Function

    Private Sub dgEval_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgEval.CellEndEdit
        Dim iRed As Integer
        Dim wCol As Integer
        Dim wCell As DataGridViewCell
        Dim sColName As String


        iRed = e.RowIndex
        wCol = e.ColumnIndex
        wCell = dgEval.CurrentCell
        ' Cleared here so that the callbacks see no editor once editing has ended.
        ctrlEdit = Nothing

        sColName = dgEval.Columns(wCol).Name
        ' A code column value is resolved again when editing ends, so the name and score locks
        ' also follow codes that were entered without Enter.
        If NaKolonaBridanoSifraSme(wCol) Then
            ObrabSifra(iRed, wCol, ObjVoStr(dgEval.Rows(iRed).Cells(wCol).Value))
        End If

        dgEval.Rows(e.RowIndex).ErrorText = String.Empty
    End Sub


    ''' <summary>
    ''' True only for the column set as KolonaTugKod (0 in PostaviDataGrid).
    ''' </summary>
    Private Function NaKolonaBridanoSifraSme(ByVal wCol As Integer) As Boolean
        If wCol = dgEval.KolonaTugKod Then
            Return True
        Else
            Return False
        End If
    End Function


    Private Function ObrabSifra(ByVal wRed As Integer, ByVal wCol As Integer, ByVal wPole As String) As Boolean
        Dim sImeOpis As String

        With dgEval.Rows(wRed)
            Dim racunskiDatum As Date = txtDatum_Eval.Value

            If wPole <> "" Then
                ' The code is looked up through the table and field names set in DrugoLoad. When a
                ' name is found, the code and name are written to the row.
                If DataGridViewBridanoSifra.NajdiImeOdSifraTugoPole(wPole, sImeOpis, dgEval.TugoPoleImeTabela, dgEval.TugoPoleImeSifra, dgEval.TugoPoleIme, "D") Then


                    .Cells("sifkriteval").Value = wPole
                    .Cells("imekriteval").Value = sImeOpis

                    Dim bazaKritEval As New BazaKritEvalRab
                    Dim Gre As Greski

                    If bazaKritEval.Podigni(wPole, PodigniOpcii.Postoecki, Gre) Then
                        ' The score cell that doesn't match the criterion's type is locked and
                        ' emptied, and the other one is unlocked. A criterion that can't be loaded
                        ' leaves both as they were, and True is still returned.
                        If bazaKritEval.Tip = "C" Then
                            dgEval.Rows(wRed).Cells("OcenaN").ReadOnly = True
                            dgEval.Rows(wRed).Cells("OcenaN").Value = ""
                            dgEval.Rows(wRed).Cells("OcenaC").ReadOnly = False
                        Else
                            dgEval.Rows(wRed).Cells("OcenaC").ReadOnly = True
                            dgEval.Rows(wRed).Cells("OcenaC").Value = ""
                            dgEval.Rows(wRed).Cells("OcenaN").ReadOnly = False
                        End If

                    End If

                    Return True
                End If

            End If


            ' An empty or unknown code clears the code and name in the row. It also shows a dialog
            ' with the entered text (empty when the code was empty) and returns False.
            .Cells("sifkriteval").Value = ""
            .Cells("imekriteval").Value = ""
            
            Dim IP As New IzborPrazen(wPole, False, False, False)
            IP.ShowDialog()
            IP.Dispose()
            Return False
        End With

    End Function

End Class
