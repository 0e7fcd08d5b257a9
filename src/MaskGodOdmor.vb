' Windows Forms editor for one employee's yearly record: an employee code, a year, a days-due
' figure and a grid of date periods with the working days used in each. The data object
' MojGodOdmor raises DodeliOdObj to push its values into the controls, while the Validated
' handlers write the header fields back one at a time. VnesiStavki copies the grid rows into its
' GodOdmorSta array, and it is called only after ProveriSodrzinaNaGrid accepts them. Working days
' for a period are counted against the working calendar. Days from seniority and days from the job
' position are looked up per employee and shown in labels that feed the prefill, the total check
' and the generated document, which a button builds from a Word template and saves under a fixed
' folder on drive C.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports System
Imports System.Runtime.InteropServices
Imports System.IO

Public Class MaskGodOdmor
    Inherits MaskOpst
    Private bGridAktiven As Boolean = False
    ''' <summary>
    ''' Declared WithEvents so that MojGodOdmor_DodeliOdObj runs whenever this object raises
    ''' DodeliOdObj; the constructor assigns it from the same object passed to the base class.
    ''' </summary>
    Private WithEvents MojGodOdmor As BazaGodOdmor
    Private GreskaProv As New ErrorProvider
    Private lblSif_Rabot As New Label
    Private lblImeRab As New Label
    Private WithEvents txtSif_Rabot As New BridanoSifra("Rabotnik", 6, lblImeRab, GreskaProv, False)
    Private lblGodina As New Label
    Private WithEvents txtGodina As New NumTextBox(4)
    Private lblSleduva As New Label
    Private WithEvents txtSleduva As New NumTextBox(NumTextBox.FormatirackiOpcii.Defaultot)
    Private WithEvents dgGodOdmor As New DataGridViewMoj(5, 200, 340, 100)
    ''' <summary>
    ''' Shared by the permission check and NajdiDenoviOdRabMesto; each successful Podigni call there
    ''' reloads it, so it holds whichever employee was looked up last.
    ''' </summary>
    Private MojRabotnik As New BazaRabotnik
    Private grboxOsn As New GroupBox
    Private sPoraka As String = ""
    ''' <summary>
    ''' BojaGR1 marks range, year and duplicate-start errors, and BojaGR2 marks duplicate end dates,
    ''' so the two kinds of clash show in different colours.
    ''' </summary>
    Private BojaGR1 As Color = Color.FromArgb(255, 100, 0)
    Private BojaGR2 As Color = Color.FromArgb(255, 0, 100)
    Private BrGreska1 As Integer
    Private BrGreska2 As Integer
    Private lblImeIskoristeni As New Label
    Private lblIskoristeni As New Label
    Private lblImeDenStaz As New Label
    Private lblDenStaz As New Label
    Private lblImeDenRabMesto As New Label
    Private lblDenRabMesto As New Label

    Private WithEvents cmdResGodOdmor As New Button

    Private strFilePathTemplate
    Private strFilePathResenie As String 'Patot do direktoriumot
    Private strFileNameResenie As String 'Imeto na resenieto

    Public Sub New(ByVal LokObj As BazaGodOdmor, ByVal AktMoznost As String)
        MyBase.New(LokObj, AktMoznost)
        InitializeComponent()
        MojGodOdmor = LokObj
    End Sub

    Protected Overrides Sub NacrtajEkran()
        Dim LokFont As New System.Drawing.Font(LorriBex.fontTekNum, 10)

        GreskaProv.ContainerControl = Me
        OpstiPodatociForma("p-gr_orged", 570, LorriBex.fontTekNum, 9, 750)

        SetirajParamForma(LorriBex.TipoviMaski.Gusta)
        NovBezGroup()
        NadoluTekMe(0.2)
        DodPoleOpisMe("m-sifrab", 6, lblSif_Rabot, txtSif_Rabot, lblImeRab, 30)
        DodPoleMe("m-godina", 6, lblGodina, txtGodina)
        DodPoleMe("m-dengododmor", 6, lblSleduva, txtSleduva)
        ZavrsiNovBezGroup()
        NovGroup(grboxOsn)

        ZavrsiGroup(700)

        ' Only the employee code and the year get DelOdKluc; the days-due box does not.
        txtSif_Rabot.DelOdKluc = True
        txtGodina.DelOdKluc = True
        grboxOsn.Controls.Add(dgGodOdmor)
    End Sub
    Protected Overrides Sub DrugoLoad()
        ' Each of the three label pairs sits 250 pixels right of its input box on the same row,
        ' with the value label 10 pixels past the caption, so the positions depend on the inputs
        ' having been laid out in NacrtajEkran first.
        lblImeIskoristeni.Text = resTek.GetStrRob("m-vkiskoristeni") & ":"
        lblImeIskoristeni.TextAlign = ContentAlignment.TopRight
        lblImeIskoristeni.Width = 120
        lblImeIskoristeni.Location = New Point(txtSleduva.Right + 250, txtSleduva.Top)
        lblIskoristeni.Location = New Point(lblImeIskoristeni.Right + 10, lblImeIskoristeni.Top)
        Me.Controls.AddRange(New Control() {lblImeIskoristeni, lblIskoristeni})

        lblImeDenStaz.Text = resTek.GetStrRob("m-denstaz") & ":"
        lblImeDenStaz.TextAlign = ContentAlignment.TopRight
        lblImeDenStaz.Width = 120
        lblImeDenStaz.Location = New Point(txtGodina.Right + 250, txtGodina.Top)
        lblDenStaz.Location = New Point(lblImeDenStaz.Right + 10, lblImeDenStaz.Top)
        Me.Controls.AddRange(New Control() {lblImeDenStaz, lblDenStaz})

        lblImeDenRabMesto.Text = resTek.GetStrRob("m-denrabmes") & ":"
        lblImeDenRabMesto.TextAlign = ContentAlignment.TopRight
        lblImeDenRabMesto.Width = 120
        lblImeDenRabMesto.Location = New Point(txtSif_Rabot.Right + 250, txtSif_Rabot.Top)
        lblDenRabMesto.Location = New Point(lblImeDenRabMesto.Right + 10, lblImeDenRabMesto.Top)
        Me.Controls.AddRange(New Control() {lblImeDenRabMesto, lblDenRabMesto})

        Me.ActiveControl = txtSif_Rabot

        ' The 100 pixels left below the group box leave room for the bottom-anchored button added
        ' by DodajKopceResGodOdmor.
        grboxOsn.Height = Me.Height - grboxOsn.Top - 100
        With dgGodOdmor
            .TabStop = True
            .ShowEditingIcon = True
            .ReadOnly = False
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
            ' Column names here are what the rest of the form looks cells up by; DataGridView name
            ' lookups ignore case, so "DatumOd" and "datumod" reach the same column. Index 0 is
            ' rbr, 1 datumod and 2 datumdo, which is what the column numbers passed to
            ' ObeleziGreska refer to.
            .DodajNumerickaKolona("rbr", resTek.GetStrRob("m-broj"), 35, True, True)
            .DodajDatumKolona1("datumod", resTek.GetStrRob("m-datumod"), 90, False, True)
            .DodajDatumKolona1("datumdo", resTek.GetStrRob("m-datumdo"), 90, False, True)
            .DodajNumerickaKolona("iskoristeno", resTek.GetStrRob("m-iskoristeno"), 90, True, True)
            .DodajNumerickaKolona("delododmor", resTek.GetStrRob("m-delododmor"), 60, False, True)
            .DodajNumerickaKolona("Zabeleska", resTek.GetStrRob("m-zabel"), 280, False, True)
            .DviziDesnoNaEnter = True
            .AllowUserToDeleteRows = True
        End With
        PozicionirajDataGrid()
        txtSif_Rabot.VoForma = Me
        DodajKopceResGodOdmor()
    End Sub
    Private Sub DodajKopceResGodOdmor()
        'Generiraj resenie
        With cmdResGodOdmor
            .Location = New Point(426, 505)
            .Size = New Size(75, 35)
            .Text = resTek.GetStrRob("m-resgododmor")
            .BackColor = Color.FromArgb(189, 189, 214)
            .FlatStyle = FlatStyle.Popup
            .TextAlign = ContentAlignment.BottomCenter
            .Anchor = (AnchorStyles.Left Or AnchorStyles.Bottom)
            .TabStop = False
            Me.Controls.Add(cmdResGodOdmor)
        End With
    End Sub
    Private Sub PozicionirajDataGrid()
        With dgGodOdmor
            ' Fills the group box with a 5-pixel left margin and 10 pixels spare on the right and
            ' bottom, so it must run after the group box height is set.
            .Top = 15
            .Left = 5
            .Width = grboxOsn.Width - 20
            .Height = grboxOsn.Height - dgGodOdmor.Top - 10
        End With
    End Sub
    Protected Overrides Sub OdPocetok()
        ' The object is reset first, then the grid is emptied and the handler is called directly,
        ' so the controls show the reset object's values instead of the previous record's.
        MojGodOdmor.Odnovo()
        dgGodOdmor.Rows.Clear()
        MojGodOdmor_DodeliOdObj()
        If txtSif_Rabot.Visible And txtSif_Rabot.Enabled Then
            Me.ActiveControl = txtSif_Rabot
        End If
    End Sub
#Region "PodigniZapis"
    Private Sub MojGodOdmor_DodeliOdObj() Handles MojGodOdmor.DodeliOdObj
        Dim Greska As Greski
        Dim MojRab As New BazaRabotnik

        With MojGodOdmor

            ' The lookup uses the code still in the text box, before the next line overwrites it
            ' with the object's Sif_Rabot. The permission test runs only if that employee loads
            ' and the object's state is not Nedefiniran; failing it calls NemaPriv and
            ' Ponisti_Akc(True).
            If MojRabotnik.Podigni(txtSif_Rabot.Text, PodigniOpcii.Postoecki, Greska) AndAlso .SostObj <> SostDataObj.Nedefiniran AndAlso Not TekKorisnik.ProvDozvOrgTip(MojRabotnik.Sifra_Oe, MojRabotnik.Sifra_Firma, .SostObj, False) Then
                Korisnik.NemaPriv()
                Ponisti_Akc(True)
            End If
            txtSif_Rabot.Text = .Sif_Rabot
            txtGodina.Text = .Godina
            txtSleduva.Text = Konv.ObjVoStr(.Sleduva)

            ' The grid is enabled here once both key fields hold text, and this handler never
            ' disables it.
            If txtSif_Rabot.Text.Trim <> "" AndAlso txtGodina.Text.Trim <> "" Then
                dgGodOdmor.Enabled = True
            End If
            ' The two lookups after the grid refill the seniority and job-position labels, and the
            ' sum is taken last so it covers the rows just loaded.
            NapolniDG()
            NajdiDenoviOdRabMesto(.Sif_Rabot)
            NajdiDenoviOdStaz(.Sif_Rabot)
            PresmSumaIskoristeni()
        End With
    End Sub
    Private Sub NapolniDG()
        Dim lbu As Integer
        Dim i As Integer
        ' UBound of an empty array is -1, which skips the loop and leaves an empty grid.
        lbu = UBound(MojGodOdmor.GodOdmorSta)

        dgGodOdmor.Rows.Clear()

        If lbu >= 0 Then
            For i = 0 To lbu
                With MojGodOdmor.GodOdmorSta(i)
                    ' The rbr cell is left empty here; NumerirajRedici fills it, and the RowsAdded
                    ' handler also renumbers after each Add.
                    dgGodOdmor.Rows.Add(Nothing, .DatumOd, .DatumDo, .Iskoristeno, .DelOdOdmor, .Zabeleska)
                End With
            Next
        End If
        NumerirajRedici()
    End Sub
#End Region
    Private Function VnesiStavki() As Boolean
        ' MasInd counts every row including the trailing new-row placeholder, so the loop below
        ' copies rows 0 to Count - 2. With only the placeholder (Count 1) the loop does not run
        ' and an empty array replaces GodOdmorSta. With no rows at all, GodOdmorSta is left as it
        ' was.
        Dim MasInd As Integer = dgGodOdmor.Rows.Count - 1
        Dim i As Integer

        If MasInd >= 0 Then
            Dim MasLok(-1) As BazaGodOdmor.GodOdmorStavki
            For i = 0 To MasInd - 1
                ReDim Preserve MasLok(i)
                With dgGodOdmor.Rows(i)
                    If .IsNewRow Then Exit For
                    MasLok(i).DatumOd = Konv.ObjVoDate(.Cells("DatumOd").Value)
                    MasLok(i).DatumDo = Konv.ObjVoDate(.Cells("DatumDo").Value)
                    MasLok(i).Iskoristeno = Konv.ObjVoInt(.Cells("Iskoristeno").Value)
                    MasLok(i).DelOdOdmor = Konv.ObjVoInt(.Cells("DelOdOdmor").Value)
                    MasLok(i).Zabeleska = Konv.ObjVoStr(.Cells("Zabeleska").Value)

                End With
            Next
            MojGodOdmor.GodOdmorSta = MasLok
        End If
        ' Always returns True; DrugoProveriAkc passes this result on as its own.
        Return True
    End Function
    Private Function ProveriSodrzinaNaGrid() As Boolean
        Dim brojac As Integer
        Dim Rezultat As Boolean = True
        Dim GranicaDatum As Date
        Dim DatumOd1, DatumDo1 As Date
        Dim DatumOd2, DatumDo2 As Date
        Dim K As Integer
        Dim KORed As Integer
        Dim k1 As Integer
        With dgGodOdmor
            KORed = .Rows.Count
            If KORed = 0 Then
                ProveriSodrzinaNaGrid = True
                Exit Function
            End If
            ' 1900-01-01 is treated as "no date"; every check below skips a date equal to it, so a
            ' row with an empty date is not flagged for that date.
            GranicaDatum = Konv.ObjVoDate("1900-01-01")

            For K = 0 To KORed - 1
                If .Rows(K).IsNewRow Then
                    Continue For
                End If
                DatumOd1 = Konv.ObjVoDate(.Rows(K).Cells("datumod").Value)
                DatumDo1 = Konv.ObjVoDate(.Rows(K).Cells("datumdo").Value)
                ' Range and year errors are marked on column 2, the end-date cell, even when it is
                ' the start date that has the wrong year. Passing K as the offset gives each row
                ' its own shade.
                If DatumDo1 <> GranicaDatum AndAlso DatumDo1 < DatumOd1 Then
                    ObeleziGreska(K, 2, BojaGR1, K)
                    Rezultat = False
                End If
                If DatumDo1 < DatumOd1 AndAlso DatumDo1 <> GranicaDatum Then
                    Rezultat = False
                End If
                ' Both dates must fall in the year typed in txtGodina; for example, with year 2023
                ' a period ending on 2024-01-02 is rejected.
                If DatumDo1 <> GranicaDatum AndAlso DatumDo1.Year <> Konv.ObjVoInt(txtGodina.Text.Trim) Then
                    ObeleziGreska(K, 2, BojaGR1, K)
                    Rezultat = False
                End If
                If DatumOd1 <> GranicaDatum AndAlso DatumOd1.Year <> Konv.ObjVoInt(txtGodina.Text.Trim) Then
                    ObeleziGreska(K, 2, BojaGR1, K)
                    Rezultat = False
                End If

                ' Compares every row with every other one in both orders, so a clash between rows
                ' 1 and 3 is found twice. Both cells are marked with the shade of the outer row K,
                ' so the second pass recolours the pair with the other row's shade.
                For k1 = 0 To KORed - 1
                    If K = k1 Then
                        Continue For
                    End If
                    If .Rows(k1).IsNewRow Then
                        Continue For
                    End If
                    DatumOd2 = Konv.ObjVoDate(.Rows(k1).Cells("datumod").Value)
                    DatumDo2 = Konv.ObjVoDate(.Rows(k1).Cells("datumdo").Value)

                    If DatumOd1 = DatumOd2 AndAlso DatumOd1 <> GranicaDatum AndAlso DatumOd2 <> GranicaDatum Then
                        ObeleziGreska(K, 1, BojaGR1, K)
                        ObeleziGreska(k1, 1, BojaGR1, K)

                        Rezultat = False
                    End If
                    If DatumDo1 = DatumDo2 AndAlso DatumDo1 <> GranicaDatum AndAlso DatumDo2 <> GranicaDatum Then
                        ObeleziGreska(K, 2, BojaGR2, K)
                        ObeleziGreska(k1, 2, BojaGR2, K)
                        Rezultat = False
                    End If
                Next
            Next

            brojac = -1
            Dim iskoristeno As Integer = 0
            'Sumiranje na iskoristeni dena
            For brojac = 0 To KORed - 1
                ' The sum runs over every row, including the new-row placeholder. The limit adds
                ' the entered days due to the seniority and job-position days. With 20 entered, 2
                ' from seniority and 3 from the job position, a total of 26 used days fails.
                ' NajdiDenoviOdRabMesto also rewrites its label and reloads MojRabotnik as a side
                ' effect.
                iskoristeno += Konv.ObjVoDec(.Rows(brojac).Cells("Iskoristeno").Value)
            Next

            If iskoristeno > Konv.ObjVoInt(txtSleduva.Text.Trim) + BazaRabotnik.DenoviOdmorOdStaz(MojGodOdmor.Sif_Rabot) + NajdiDenoviOdRabMesto(MojGodOdmor.Sif_Rabot) Then
                Rezultat = False
            End If

            If Not Rezultat Then
                ' One message is shown for any number of failures; the coloured cells show which
                ' rows caused them.
                MsgBox(resTek.GetStrRob("greskavnes"), MsgBoxStyle.Exclamation)
            End If
            ProveriSodrzinaNaGrid = Rezultat

        End With
    End Function
    Private Sub ObeleziGreska(ByVal Redica As Integer, ByVal Kolona As Integer, ByVal Boja As Color, Optional ByVal Ofset As Integer = 1)
        Dim Bdodaj, Gdodaj, Rdodaj, Dodaj As Integer
        Dim stil As New DataGridViewCellStyle

        ' The placeholder row is never coloured. The Try below drops any error raised while
        ' setting the style.
        If dgGodOdmor.Rows(Redica).IsNewRow Then Exit Sub

        ' Ofset is the row index, so each row's marked cells get their own shade, 20 more per row.
        ' From row 13 on the addition would pass 255 and drops back to 0. A channel that would
        ' overflow becomes 255 minus the addition instead. Example: BojaGR1 (255, 100, 0) on row 2
        ' adds 40, giving red 215, green 140 and blue 40, which are passed to FromArgb as (215,
        ' 140, 40).
        Dodaj = Ofset * 20
        If Dodaj > 255 Then Dodaj = 0

        If Boja.R + Dodaj > 255 Then
            Rdodaj = 255 - Dodaj
        Else
            Rdodaj = Boja.R + Dodaj
        End If

        If Boja.G + Dodaj > 255 Then
            Gdodaj = 255 - Dodaj
        Else
            Gdodaj = Boja.G + Dodaj
        End If

        If Boja.B + Dodaj > 255 Then
            Bdodaj = 255 - Dodaj
        Else
            Bdodaj = Boja.B + Dodaj
        End If
        stil.BackColor = Color.FromArgb(Rdodaj, Gdodaj, Bdodaj)
        Try
            dgGodOdmor.Rows(Redica).Cells(Kolona).Style = stil
        Catch ex As Exception

        End Try
    End Sub
    Protected Overrides Function DrugoProveriAkc() As Boolean
        ' The grid is checked first and copied into the data object only if every check passed. On
        ' failure, focus moves to the grid so the marked cells can be corrected.
        DrugoProveriAkc = False
        DrugoProveriAkc = ProveriSodrzinaNaGrid()
        If DrugoProveriAkc Then
            DrugoProveriAkc = VnesiStavki()
        Else
            Me.ActiveControl = dgGodOdmor
        End If
    End Function
    Protected Overrides Function MozeKopcePregled() As Boolean
        Return False
    End Function
    Protected Overrides Function DefMeniLevo() As String()
        Return {"a-pregorged", "a-orged"}
    End Function
    Private Sub dgGodOdmor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgGodOdmor.KeyDown
        Dim Lok As Integer

        With dgGodOdmor
            ' Keys other than Delete return before e.Handled is set, so the grid still processes
            ' them normally.
            If .CurrentRow.IsNewRow Then Exit Sub
            If e.KeyCode <> Keys.Delete Then
                Exit Sub
            End If
            Lok = .CurrentRow.Index

            ' The confirmation defaults to No. e.Handled is set afterwards whatever the answer, so
            ' the grid's own Delete handling never runs for an existing row.
            If e.KeyCode = Keys.Delete AndAlso Msg.Pras("m-prasbrisired1", resTek.GetStrRob("m-prasbrisired2"), DaNe.Ne) Then
                .Rows.RemoveAt(Lok)
            End If

        End With
        e.Handled = True
    End Sub
    Private Sub dgGodOdmor_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgGodOdmor.RowsAdded
        NumerirajRedici()
    End Sub
    Private Sub dgGodOdmor_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgGodOdmor.RowsRemoved
        NumerirajRedici()
    End Sub
    Private Sub NumerirajRedici()
        Dim Brojach As Integer

        ' The last row is taken to be the new-row placeholder and is not numbered. For example,
        ' with 3 rows, rows 0 and 1 get "1" and "2". With one row or none, nothing is written.
        Dim RR As Integer = dgGodOdmor.Rows.Count
        If RR > 1 Then
            For Brojach = 0 To RR - 2
                dgGodOdmor.Rows(Brojach).Cells("rbr").Value = Konv.ObjVoStr(Brojach + 1)
            Next
        End If
    End Sub
    Private Sub txtSifra_Rab_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSif_Rabot.Validated
        ' Storing the code and refreshing both reference labels here keeps the prefill in
        ' txt_Sleduva_onEnter and the total check in step with the code just typed.
        MojGodOdmor.Sif_Rabot = txtSif_Rabot.Text.Trim
        NajdiDenoviOdStaz(txtSif_Rabot.Text.Trim)
        NajdiDenoviOdRabMesto(txtSif_Rabot.Text.Trim)
    End Sub
    Private Sub txtGodina_OnEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGodina.Enter
        ' Runs on every focus entry, so the year box is set to the current year, replacing
        ' whatever value it held, including one loaded from the record.
        txtGodina.Text = System.DateTime.Today.Year
    End Sub
    Private Sub txt_Sleduva_onEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSleduva.Enter
        ' Prefill applies only to a new record whose days-due box is empty or "0". It takes the
        ' sum of the two reference labels; for example, 2 from seniority and 20 from the job
        ' position give 22.
        If MojGodOdmor.SostObj = SostDataObj.DefiniranNov Then
            If txtSleduva.Text.Trim = "0" OrElse txtSleduva.Text.Trim = "" Then
                txtSleduva.Text = Konv.ObjVoStr(Konv.ObjVoInt(lblDenStaz.Text) + Konv.ObjVoInt(lblDenRabMesto.Text))
            End If
        End If

    End Sub
    Private Sub txtGodina_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGodina.Validated
        ' Only years 1951 to 2049 are stored in the object; any other value leaves the object
        ' unchanged and sends focus back to the box.
        If Konv.ObjVoInt(txtGodina.Text.Trim) > 1950 And Konv.ObjVoInt(txtGodina.Text.Trim) < 2050 Then
            MojGodOdmor.Godina = txtGodina.Text.Trim
        Else
            txtGodina.Focus()
            Exit Sub
        End If
    End Sub
    Private Sub txtSleduva_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSleduva.Validated
        MojGodOdmor.Sleduva = txtSleduva.Text.Trim
    End Sub

    Private Sub dgGodOdmor_EndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgGodOdmor.CellEndEdit
        Dim DatOd, DatDo As Date
        Dim Str, ImeKol As String
        Dim Red As Integer
        ' At CellEndEdit the current cell is the one just edited, so Str is the new value of
        ' column ImeKol.
        Str = Konv.ObjVoStr(dgGodOdmor.CurrentCell.Value)
        ImeKol = dgGodOdmor.Columns(e.ColumnIndex).Name
        Red = e.RowIndex
        ' Editing a date clears the used-days cell, so it holds a number again only once both
        ' dates are set. It is then recomputed from the calendar, which overwrites any value typed
        ' into it by hand.
        If Not Str.Trim = "" And NaDatumKolonaSme(ImeKol) Then
            dgGodOdmor.Rows(Red).Cells("Iskoristeno").Value = ""
            DatOd = Konv.ObjVoDate(dgGodOdmor.Rows(Red).Cells("DatumOd").Value)
            DatDo = Konv.ObjVoDate(dgGodOdmor.Rows(Red).Cells("DatumDo").Value)

            If DatOd <> Convert.ToDateTime("1900-01-01") AndAlso DatDo <> Convert.ToDateTime("1900-01-01") Then
                dgGodOdmor.Rows(Red).Cells("Iskoristeno").Value = OdrediRabotniDenovi(DatOd, DatDo)
            End If
        End If
        ' Clears the row's error text after every cell edit, whichever column changed.
        dgGodOdmor.Rows(e.RowIndex).ErrorText = String.Empty
    End Sub
    Private Function NaDatumKolonaSme(ByVal wColName As String) As Boolean
        If wColName = "datumod" OrElse wColName = "datumdo" Then
            Return True
        Else
            Return False
        End If
    End Function
    Private Function OdrediRabotniDenovi(ByVal DatumOd As Date, ByVal DatumDo As Date) As Integer
        Dim Greska As Greski
        Dim DenObjLok As New BazaRabKalendar
        Dim Brojac As Integer = 0

        ' Both dates are counted. A day is left out if it is a Sunday, if its calendar entry has
        ' Sto "P", or if it is a Saturday whose entry does not have Sto "R". Because VB's Or and
        ' And evaluate both sides, the calendar is queried for every day, Sundays included. If the
        ' lookup returns False for every day, Monday to the following Sunday gives 6.
        While DatumOd <= DatumDo
            If DatumOd.DayOfWeek = DayOfWeek.Sunday Or (DenObjLok.Podigni(DatumOd, PodigniOpcii.PostoiNepostoi, Greska) And (DenObjLok.Sto = "P" Or (DatumOd.DayOfWeek = DayOfWeek.Saturday And DenObjLok.Sto <> "R"))) Then
            Else
                Brojac = Brojac + 1
            End If
            DatumOd = DatumOd.AddDays(1)
        End While

        Return Brojac
    End Function
    Private Sub PresmSumaIskoristeni()
        Dim KORed As Integer = dgGodOdmor.Rows.Count
        Dim brojac As Integer = -1
        Dim iskoristeno As Integer = 0

        'Sumiranje na iskoristeni dena
        For brojac = 0 To KORed - 1
            iskoristeno += Konv.ObjVoDec(dgGodOdmor.Rows(brojac).Cells("Iskoristeno").Value)
        Next
        lblIskoristeni.Text = iskoristeno.ToString
    End Sub
    Private Sub dgGodOdmor_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgGodOdmor.RowValidated
        PresmSumaIskoristeni()
    End Sub
    Private Function NajdiDenoviOdStaz(ByVal Sif_Rabot As String) As Integer
        ' The shared DenoviOdmorOdStaz call supplies the figure; the label is updated as well as
        ' the value returned.
        Dim denoviodmor As Integer = BazaRabotnik.DenoviOdmorOdStaz(Sif_Rabot)
        lblDenStaz.Text = Konv.ObjVoStr(denoviodmor)
        Return denoviodmor
    End Function
    Private Function NajdiDenoviOdRabMesto(ByVal Sif_Rabot As String) As Integer
        Dim denodmordata As Integer = 0
        Dim Greska As Greski

        ' Returns 0 and shows 0 if either the employee or that employee's job position fails to
        ' load. The employee lookup replaces the contents of MojRabotnik.
        If MojRabotnik.Podigni(Sif_Rabot, PodigniOpcii.Postoecki, Greska) Then
            Dim rabmesto As New BazaRabMesto
            If rabmesto.Podigni(MojRabotnik.Sif_RabMesto, PodigniOpcii.Postoecki, Greska) Then
                denodmordata = Konv.ObjVoInt(rabmesto.Den_GodOdm)
            End If
        End If
        lblDenRabMesto.Text = denodmordata
        Return denodmordata
    End Function
    Private Sub cmdResGodOdmor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdResGodOdmor.Click

        Dim objApp As New Word.Application
        Dim objDoc1 As Word.Document
        Dim objDoc2 As Word.Document
        Dim objDoc3 As Word.Document
        Dim objDoc4 As Word.Document
        Dim Ex As COMException

        strFilePathTemplate = "C:\" & "GodOdmori" & "\" & "Template" & "\" & "R_GodOdmor.doc"
        strFilePathResenie = "C:\" & "GodOdmori"
        ' The output name is year, code and the displayed employee name joined by underscores, so
        ' the same employee and year always map to the same .doc file.
        strFileNameResenie = txtGodina.Text.Trim & "_" & txtSif_Rabot.Text.Trim & "_" & lblImeRab.Text

        If Not Directory.Exists(strFilePathResenie) Then
            Directory.CreateDirectory(strFilePathResenie)
        End If

        ' A new record generates the file if it is absent, and asks before overwriting one that
        ' exists. A record loaded from the database opens an existing file after asking, and
        ' generates one only when it is missing.
        If MojGodOdmor.SostObj = SostDataObj.DefiniranNov Then
            If Not File.Exists(Path.Combine(strFilePathResenie, strFileNameResenie & ".doc")) Then
                If GenerirajResGodOdmor(objApp) Then
                    If Msg.Pras("zacuvano", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "otvori", "izlez") Then
                        objDoc3 = Nothing
                        ' Word is made visible only when the user chooses to open the saved file.
                        ' Declining, or a COMException while opening, ends with Quit on the same
                        ' instance.
                        objApp.Visible = True
                        Try
                            objDoc3 = objApp.Documents.Open(strFilePathResenie & "\" & strFileNameResenie & ".doc")
                            objApp.Activate()
                        Catch Ex
                            MessageBox.Show("Greska vo otvoranje na resenieto")
                            objApp.Quit()
                        End Try
                    Else
                        objApp.Quit()
                    End If
                End If
            Else
                If Msg.Pras("postoi", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "prezapisi", "izlez") Then
                    If GenerirajResGodOdmor(objApp) Then
                        If Msg.Pras("zacuvano", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "otvori", "izlez") Then
                            objDoc2 = Nothing
                            objApp.Visible = True
                            Try
                                objDoc2 = objApp.Documents.Open(strFilePathResenie & "\" & strFileNameResenie & ".doc")
                                objApp.Activate()
                            Catch Ex
                                MessageBox.Show("Greska vo otvoranje na resenieto")
                                objApp.Quit()
                            End Try
                        Else
                            objApp.Quit()
                        End If
                    End If
                Else
                    objApp.Quit()
                End If
            End If
        ElseIf MojGodOdmor.SostObj = SostDataObj.DefiniranOdBaza Then
            If File.Exists(Path.Combine(strFilePathResenie, strFileNameResenie & ".doc")) Then
                If Msg.Pras("postoi", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "otvori", "izlez") Then
                    objDoc1 = Nothing
                    objApp.Visible = True
                    Try
                        objDoc1 = objApp.Documents.Open(strFilePathResenie & "\" & strFileNameResenie & ".doc")
                        objApp.Activate()
                    Catch Ex
                        MessageBox.Show("Greska vo otvoranje na resenieto")
                        objApp.Quit()
                    End Try
                Else
                    objApp.Quit()
                End If
            Else
                If GenerirajResGodOdmor(objApp) Then
                    If Msg.Pras("zacuvano", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "otvori", "izlez") Then
                        objDoc4 = Nothing
                        objApp.Visible = True
                        Try
                            objDoc4 = objApp.Documents.Open(strFilePathResenie & "\" & strFileNameResenie & ".doc")
                            objApp.Activate()
                        Catch Ex
                            MessageBox.Show("Greska vo otvoranje na resenieto")
                            objApp.Quit()
                        End Try
                    Else
                        objApp.Quit()
                    End If
                End If
            End If
        End If
    End Sub
    Private Function ERabotenDen(ByVal datum As Date) As Boolean
        Dim RabKal As New BazaRabKalendar
        Dim Greska As Greski

        ' Weekday counts from Sunday by default, so 1 is Sunday and 7 is Saturday. And binds
        ' tighter than Or, so this is the same test for one day as the loop in
        ' OdrediRabotniDenovi.
        If Weekday(datum) = 1 Or (RabKal.Podigni(datum, PodigniOpcii.PostoiNepostoi, Greska) And (RabKal.Sto = "P" Or (Weekday(datum) = 7) And RabKal.Sto <> "R")) Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Fills strFilePathTemplate with the employee, the year, the days due (entered, from seniority,
    ''' from the job position), the days used and one line per leave period in the grid, and saves
    ''' it as strFilePathResenie\strFileNameResenie.doc.
    ''' </summary>
    Private Function GenerirajResGodOdmor(ByVal wApp As Word.Application) As Boolean
        Dim Periodi As New System.Text.StringBuilder
        For Each Red As DataGridViewRow In dgGodOdmor.Rows
            ' Each real grid row becomes one line, for example "1. <from> - <to>: 5 rabotni dena",
            ' using the row number already written by NumerirajRedici.
            If Red.IsNewRow Then Continue For
            Periodi.AppendLine(Konv.ObjVoStr(Red.Cells("rbr").Value) & ". " & _
                               DatumVoTekst(Konv.ObjVoDate(Red.Cells("datumod").Value)) & " - " & _
                               DatumVoTekst(Konv.ObjVoDate(Red.Cells("datumdo").Value)) & ": " & _
                               Konv.ObjVoStr(Red.Cells("iskoristeno").Value) & " rabotni dena")
        Next
        ' Placeholder names and their values are passed in pairs, all taken from what the form
        ' shows. The result of PopolniSablon decides whether the click handler offers to open the
        ' file.
        Return PopolniSablon(wApp, strFilePathTemplate, strFilePathResenie & "\" & strFileNameResenie & ".doc", _
                             "Datum", DatumVoTekst(Today), "SifRabot", txtSif_Rabot.Text, "ImeRab", lblImeRab.Text, _
                             "Godina", txtGodina.Text, "Sleduva", txtSleduva.Text, "DenoviStaz", lblDenStaz.Text, _
                             "DenoviRabMesto", lblDenRabMesto.Text, "Iskoristeni", lblIskoristeni.Text, _
                             "Periodi", Periodi.ToString())
    End Function

End Class
