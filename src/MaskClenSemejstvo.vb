''' <summary>
''' Defines a data-entry form for the family members of one employee. The employee code typed in
''' txtSifra is loaded through BazaRabotnik, checked against the current user's rights, and used to
''' fill the grid from the Clenovi array of the BazaClenSemejstvo object. The grid is then edited in
''' place: rows are renumbered on every add or remove, sex and ID-number cells are normalised or
''' checked on validation, and Delete asks for confirmation. On save, DrugoProveriAkc first rejects
''' duplicate names, then VnesiStavki copies the grid rows back into Clenovi.
''' </summary>
Public Class MaskClenSemejstvo
    Inherits MaskOpst
    Private bGridAktiven As Boolean = False
    ''' <summary>
    ''' Declared WithEvents so that the object's DodeliOdObj event reaches
    ''' MojClenSemejstvo_DodeliOdObj.
    ''' </summary>
    Private WithEvents MojClenSemejstvo As BazaClenSemejstvo
    Private GreskaProv As New ErrorProvider
    Private lblSifra, lblIme, lblRbr, lblPol, lblDatum_Rag, lblSrodstvo, lblImeRab As New Label
    Private lblOe, lblImeOe As New Label
    Private WithEvents txtSifra As New BridanoSifra("Rabotnik", 6, lblImeRab, GreskaProv)
    Private WithEvents dgClenovi As DataGridViewMoj
    Private grboxOsn As New GroupBox
    Private sPoraka As String = ""
    ''' <summary>
    ''' Base colour for marking duplicate names; ObeleziGreska lightens it per duplicate group.
    ''' </summary>
    Private BojaGR1 As System.Drawing.Color = Color.FromArgb(255, 100, 0)
    Private BojaGR2 As System.Drawing.Color = Color.FromArgb(255, 0, 100)
    Private BrGreska1, BrGreska2 As Integer
    Private WithEvents cmdPecPrijavaOdjava As New Button

    Private Sub PostaviDataGrid()
        ' The grid is created here rather than at declaration, so it exists only after
        ' NacrtajEkran has called PostaviDataGrid.
        dgClenovi = New DataGridViewMoj(15, 120, 930, 250)
        dgClenovi.Refresh()
        Me.Controls.Add(dgClenovi)
        FormatirajDataGrid()
    End Sub

    Private Sub FormatirajDataGrid()
        With dgClenovi
            .TabStop = True
            .ShowEditingIcon = True
            .ReadOnly = False
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize

            ' Column names given here are the keys that NapolniDG, VnesiStavki, the validation
            ' handler and NumerirajRedici use to reach cells, so they must stay in step.
            .DodajNumerickaKolona("RbrClen", resTek.GetStrRob("rbrclen"), 40, True, True)
            .DodajObicnaKolona("imerab", resTek.GetStrRob("imeprezime"), 248, False, True, DataGridViewMoj.KakovPodatok.Ime)
            .DodajNumerickaKolona("matbr", resTek.GetStrRob("matbr"), 100, False, True, 13)
            .DodajObicnaKolona("Pol", resTek.GetStrRob("pol"), 30, False, True, DataGridViewMoj.KakovPodatok.Ime)
            .DodajObicnaKolona("Srodstvo", resTek.GetStrRob("srodstvo"), 105, False, True, DataGridViewMoj.KakovPodatok.Ime)

            .DodajDatumKolona1("DatumRag", resTek.GetStrRob("DatumRag"), 110, False, True)

            .DodajCheckBoxKolona("Osiguran", resTek.GetStrRob("Osiguran"), 65, False, True)
            .DodajObicnaKolona("DatumPrijava", resTek.GetStrRob("datprijava"), 90, False, True, DataGridViewMoj.KakovPodatok.Ime)
            .DodajObicnaKolona("DatumOdjava", resTek.GetStrRob("datodjava"), 90, False, True, DataGridViewMoj.KakovPodatok.Ime)

            ' Allowing added rows gives the grid a trailing new-entry row, which the counting in
            ' VnesiStavki and NumerirajRedici allows for.
            .AllowUserToAddRows = True
            .AllowUserToDeleteRows = True
            .AllowUserToOrderColumns = False
            .AllowUserToResizeColumns = False
            .AllowUserToResizeRows = False
            .SelectionMode = DataGridViewSelectionMode.CellSelect
            .DviziDesnoNaEnter = True
            .ColumnHeadersHeight = 50
        End With
    End Sub

    Public Sub New(ByVal LokObj As BazaClenSemejstvo, ByVal AktMoznost As String)
        MyBase.New(LokObj, AktMoznost)
        InitializeComponent()
        ' The same object goes to the base form and to the WithEvents field, so base-class actions
        ' and this form's event handler work on one instance.
        MojClenSemejstvo = LokObj
    End Sub

    Protected Overrides Sub NacrtajEkran()
        Dim FontTekNum As New System.Drawing.Font(LorriBex.fontTekNum, 10)
        Dim fontTek As New System.Drawing.Font(LorriBex.fontTek, 12)
        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("p-gr_orged", 570, LorriBex.fontTekNum, 9, 940)

        SetirajParamForma(LorriBex.TipoviMaski.Gusta)

        NovGroup(grboxOsn)
        DodPoleOpis("m-sifrabotnik", 6, lblSifra, txtSifra, lblImeRab, 30)
        DodPole("m-oe", 25, lblOe, lblImeOe)
        DodButton("m-pecprijavaodjava", 10, cmdPecPrijavaOdjava)

        ' The header group holds the employee code, the org-unit name and the print button; the
        ' grid is built afterwards in its own ungrouped block.
        ZavrsiGroup(624)
        txtSifra.DelOdKluc = True
        grboxOsn.Controls.Add(dgClenovi)

        NovBezGroup()
        PostaviDataGrid()
        ZavrsiNovBezGroup()
    End Sub

    Protected Overrides Sub DrugoLoad()
        If txtSifra.Visible And txtSifra.Enabled Then Me.ActiveControl = txtSifra
        EscapeZatvoriForma = False
        lblImeOe.Width = 400

        txtSifra.VoForma = Me
        cmdPecPrijavaOdjava.TabStop = False
        With cmdPecPrijavaOdjava
            .Width = 180
        End With
    End Sub

    Protected Overrides Sub OdPocetok()
        MojClenSemejstvo.Odnovo()
        dgClenovi.Rows.Clear()
        ' Called directly so the grid is emptied and refilled from the freshly reset object.
        MojClenSemejstvo_DodeliOdObj() 'zatoa sto ne se sluci so predhodniot

        If txtSifra.Visible And txtSifra.Enabled Then Me.ActiveControl = txtSifra

        lblImeOe.Width = 400
    End Sub

    Private Sub MojClenSemejstvo_DodeliOdObj() Handles MojClenSemejstvo.DodeliOdObj
        Dim BRab As New BazaRabotnik

        With MojClenSemejstvo
            Dim gr As Greski
            ' The rights check runs only when the employee exists and the object has a defined
            ' state; otherwise only the grid refill below happens.
            If BRab.Podigni(txtSifra.Text, PodigniOpcii.Postoecki, gr) Then
                If .SostObj <> SostDataObj.Nedefiniran AndAlso Not TekKorisnik.ProvDozvOrgTip(BRab.Sifra_Oe, BRab.Sifra_Firma, .SostObj, False) Then
                    Korisnik.NemaPriv()
                    ' Without the right for this employee's org unit and firm, the user is told
                    ' and the current action is cancelled.
                    Ponisti_Akc(True)
                End If
            End If
        End With

        ' The grid is enabled once a code is present, but nothing here disables it again.
        If txtSifra.Text <> "" Then dgClenovi.Enabled = True

        NapolniDG()
    End Sub

    Private Sub NapolniDG()
        Dim i As Integer
        dgClenovi.Rows.Clear()
        ' A Nothing or empty Clenovi leaves the grid with only its new-entry row.
        If MojClenSemejstvo.Clenovi Is Nothing Then Return
        With MojClenSemejstvo
            Dim MaxI As Integer = UBound(.Clenovi)
            If MaxI < 0 Then Return
            For i = 0 To MaxI
                With .Clenovi(i)
                    ' Sex is upper-cased for display, and the stored "D" becomes a ticked
                    ' checkbox; any other value leaves it clear.
                    dgClenovi.Rows.Add(.bRbr, .bIme_Clen, .bMat_Br, (.bPol).ToUpper, .bSrodstvo, .bDatum_Rag, IIf(.bOsiguran = "D", True, False), .bDatumPrijava, .bDatumOdjava)
                End With
            Next i
        End With
    End Sub

    Private Function VnesiStavki() As Boolean
        ' Rows.Count includes the new-entry row, so RedNum is the number of real rows. The
        ' object's list is replaced by them, or emptied when there are none.
        Dim RedNum As Int32 = dgClenovi.Rows.Count - 1
        If RedNum > 0 Then
            Dim i As Int32
            Dim stra(-1) As StaClenovi
            For i = 0 To RedNum - 1
                ReDim Preserve stra(i)
                With dgClenovi.Rows.Item(i)
                    If .IsNewRow Then Exit For
                    stra(i).bRbr = Konv.ObjVoInt(.Cells("RbrClen").Value)
                    stra(i).bIme_Clen = Konv.ObjVoStr(.Cells("imerab").Value)
                    stra(i).bMat_Br = Konv.ObjVoStr(.Cells("matbr").Value)
                    stra(i).bPol = Konv.ObjVoStr(.Cells("Pol").Value)
                    stra(i).bSrodstvo = Konv.ObjVoStr(.Cells("Srodstvo").Value)
                    stra(i).bDatum_Rag = Konv.ObjVoDate(.Cells("DatumRag").Value)
                    stra(i).bDatumPrijava = Konv.ObjVoStr(.Cells("DatumPrijava").Value)
                    stra(i).bDatumOdjava = Konv.ObjVoStr(.Cells("DatumOdjava").Value)
                    ' The checkbox value is read back as an integer: 1 stores "D", and anything
                    ' else, including an empty cell, stores "N".
                    If Konv.ObjVoInt(.Cells("osiguran").Value) = 1 Then
                        stra(i).bOsiguran = "D"
                    Else
                        stra(i).bOsiguran = "N"
                    End If
                End With
            Next i
            ' The object's previous list is dropped and replaced wholesale.
            MojClenSemejstvo.Clenovi = stra
        Else
            MojClenSemejstvo.Clenovi = New StaClenovi() {}
        End If
        Return True
    End Function

    Private Function ProveriSodrzinaNaGrid() As Boolean
        Dim BrRedici As Int32
        Dim bOK As Boolean = True
        BrRedici = dgClenovi.Rows.Count
        If BrRedici = 0 Then Return True
        ' Compares every real row's name with each later row, so n rows take about n²/2
        ' comparisons; empty names never count as duplicates.
        For i As Int32 = 0 To BrRedici - 1
            If dgClenovi.Rows(i).IsNewRow Then Continue For
            Dim sIme As String = Konv.ObjVoStr(dgClenovi.Rows(i).Cells("imerab").Value)
            For j As Int32 = i + 1 To BrRedici - 1
                Dim sIme2 As String = Konv.ObjVoStr(dgClenovi.Rows(j).Cells("imerab").Value)
                If sIme = sIme2 AndAlso sIme <> "" AndAlso sIme2 <> "" Then
                    ' Column 1 is the name column. Passing i as the offset shades each duplicate
                    ' group differently, and a name repeated three times gets marked more than
                    ' once.
                    ObeleziGreska(i, 1, BojaGR1, i)
                    ObeleziGreska(j, 1, BojaGR1, i)
                    bOK = False
                End If
            Next j
        Next i
        ' A single message is shown however many duplicates were found.
        If Not bOK Then Msg.Por("istivred")
        Return bOK
    End Function

    Private Sub ObeleziGreska(ByVal Redica As Integer, ByVal Kolona As Integer, ByVal Boja As System.Drawing.Color, Optional ByVal Ofset As Integer = 1)
        Dim R, G, B, inc As Integer
        Dim CellStil As New System.Windows.Forms.DataGridViewCellStyle
        If dgClenovi.Rows(Redica).IsNewRow Then Return

        ' Each offset step lightens the colour by 20. For example, offset 2 gives inc 40, and
        ' BojaGR1 (255,100,0) becomes (215,140,40), because R would overflow and is set to 255-40.
        ' An offset of 13 or more makes inc exceed 255, so it resets to 0 and the base colour is
        ' used.
        inc = Ofset * 20
        If inc > 255 Then inc = 0
        If (Boja.R + inc > 255) Then R = 255 - inc Else R = Boja.R + inc
        If (Boja.G + inc > 255) Then G = 255 - inc Else G = Boja.G + inc
        If (Boja.B + inc > 255) Then B = 255 - inc Else B = Boja.B + inc

        CellStil.BackColor = System.Drawing.Color.FromArgb(R, G, B)
        CellStil.Font = New System.Drawing.Font("Mac C Swiss", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

        ' A failure to apply the style is ignored, so marking never stops the check.
        Try
            dgClenovi.Rows(Redica).Cells(Kolona).Style = CellStil
        Catch ex As Exception
        End Try
    End Sub

    Protected Overrides Function DrugoProveriAkc() As Boolean
        Dim bOK As Boolean = False
        Dim bEmbgOK As Boolean = False

        ' Rows are copied into the object only when there are no duplicate names; otherwise focus
        ' moves to the grid so the marked cells can be fixed.
        bOK = ProveriSodrzinaNaGrid()
        If bOK Then
            bOK = VnesiStavki()
        Else
            Me.ActiveControl = dgClenovi
        End If
        Return bOK
    End Function

    Protected Overrides Function MozeKopcePregled() As Boolean
        Return False
    End Function

    Protected Overrides Function DefMeniLevo() As String()
        Return {"a-pregorged", "a-orged"}
    End Function

    Private Sub dgClenovi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgClenovi.KeyDown
        If dgClenovi.CurrentRow.IsNewRow Then Return
        If e.KeyCode = Keys.Delete = False Then Return
        Dim idx As Int32 = dgClenovi.CurrentRow.Index
        ' The confirmation defaults to No. Removing a row raises RowsRemoved, which renumbers the
        ' rest.
        If e.KeyCode = Keys.Delete AndAlso Msg.Pras("m-prasbrisired1", resTek.GetStrRob("m-prasbrisired2"), DaNe.Ne) Then
            dgClenovi.Rows.RemoveAt(idx)
        End If
        ' The key is marked handled even when deletion is declined, so the grid never applies its
        ' own Delete handling to a real row.
        e.Handled = True
    End Sub

    Private Sub dgClenovi_Cellvalidate(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgClenovi.CellValidated
        Dim ColIndex As Int32 = e.ColumnIndex
        Dim TekCell As DataGridViewCell = dgClenovi.CurrentCell
        Dim ImeKolona As String = dgClenovi.Columns(ColIndex).Name
        ' The value is read from the current cell, not from e's cell, so this relies on the
        ' validated cell still being current.
        Select Case ImeKolona
            Case "Pol"
                Dim StrPol As String = Konv.ObjVoStr(dgClenovi.CurrentCell.Value)
                ' "m" and "M" become "M"; "z", "Z", "`" and "@" become "@"; every other value,
                ' including empty, becomes "M".
                Select Case StrPol

                    Case "m" : StrPol = "M"
                    Case "z" : StrPol = "@"
                    Case "Z" : StrPol = "@"
                    Case "`" : StrPol = "@"
                    Case "@" : StrPol = "@"
                    Case "M" : StrPol = "M"
                    Case Else : StrPol = "M"
                End Select
                dgClenovi.CurrentCell.Value = StrPol

            Case "matbr"
                Dim sEMBG As String = Konv.ObjVoStr(dgClenovi.CurrentCell.Value).Trim
                Dim TekCell2 As DataGridViewCell = dgClenovi.CurrentCell

                ' A non-empty number that fails ProveriEMBG is cleared unless
                ' EmbgTest.PrasGresenKod returns True.
                If sEMBG <> "" AndAlso Not EmbgTest.ProveriEMBG(sEMBG) Then If Not EmbgTest.PrasGresenKod() Then dgClenovi.CurrentCell.Value = ""

        End Select
    End Sub

    Private Sub dgClenovi_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgClenovi.RowsAdded
        NumerirajRedici()
    End Sub

    Private Sub dgClenovi_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgClenovi.RowsRemoved
        NumerirajRedici()
    End Sub

    Private Sub NumerirajRedici()
        Dim BrRedici As Int32 = dgClenovi.Rows.Count
        If BrRedici > 1 Then
            ' The last row is the new-entry row and is left unnumbered. For example, 4 rows get 1,
            ' 2 and 3 in their first three rows.
            For j As Int32 = 0 To BrRedici - 2
                dgClenovi.Rows(j).Cells("RbrClen").Value = Konv.ObjVoStr(j + 1)
            Next
        End If
    End Sub

    Private Sub txtSifra_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txtSifra.Validated
        Dim gr As Greski
        With New BazaRabotnik
            ' The org-unit name is shown only when the employee loads and has a non-empty unit;
            ' otherwise the label keeps its previous text.
            If .Podigni(txtSifra.Text, PodigniOpcii.Postoecki, gr) AndAlso .Sifra_Oe <> "" Then
                Dim OE As New BazaOrgEd
                If OE.Podigni(.Sifra_Oe, PodigniOpcii.Postoecki, gr) Then lblImeOe.Text = OE.ImeOE
            End If
            ' The code is stored in the object even when no employee was found for it.
            MojClenSemejstvo.Sif_Rabot = txtSifra.Text
        End With
    End Sub

    Private Sub cmdPecPrijavaOdjava_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPecPrijavaOdjava.Click
        If txtSifra.Text = "" Then
            Msg.Por("vnsifrabot")
            Exit Sub
        End If
        ' Runs only with a non-empty employee code, passing "E" together with that code.
        IzvIzvestai.PrijavaOdjavaFZO("E", txtSifra.Text)
        Exit Sub
    End Sub

End Class
