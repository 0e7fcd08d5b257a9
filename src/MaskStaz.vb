' Edits the list of dated periods held by one BazaStaz object for a worker chosen by code. Each
' period has from and to dates, an exclusion flag, a note and two short text fields, and each is
' shown as a row of dgStaz. The worker code box writes the code into MojStaz when it is validated.
' Whenever MojStaz raises DodeliOdObj, the grid is rebuilt from StavkiStaz. When the base form
' asks for a check through DrugoProveriAkc, the grid is first scanned for reversed and repeated
' dates, and only a grid without errors is copied back into StavkiStaz.
Option Strict On
Imports System.Collections.Generic
Imports System.Windows.Forms.ErrorProvider
Imports System.ComponentModel
Imports System.Drawing

Partial Public Class MaskStaz
    Inherits MaskOpst
    Dim bGridAktiven As Boolean = False

    ''' <summary>
    ''' Same object as the one passed to the base constructor; it is held WithEvents here so that
    ''' its DodeliOdObj event reaches MojStaz_DodeliOdObj.
    ''' </summary>
    Private WithEvents MojStaz As BazaStaz
    Dim GreskaProv As New ErrorProvider

    'vo glava
    Dim lblSifra_Rab As New Label
    Dim lblImeRab As New Label
    ''' <summary>
    ''' VB runs field initializers in declaration order, so lblImeRab and GreskaProv must stay
    ''' declared above this line or they would be passed as Nothing.
    ''' </summary>
    Private WithEvents txtSifra_Rab As New BridanoSifra("Rabotnik", 6, lblImeRab, GreskaProv, False)

    ''' <summary>
    ''' Whatever placement these arguments give, PozicionirajDataGrid later overwrites Top, Left,
    ''' Width and Height.
    ''' </summary>
    Private WithEvents dgStaz As New DataGridViewMoj(5, 200, 340, 100)
    ''' <summary>
    ''' Reused by MojStaz_DodeliOdObj to load the worker whose unit and firm feed the permission
    ''' check.
    ''' </summary>
    Dim MojRabotnik As New BazaRabotnik
    Dim grboxOsn As New GroupBox
    Dim sPoraka As String = ""
    ''' <summary>
    ''' BojaGR1 marks shared from-dates and reversed ranges, and BojaGR2 marks shared to-dates;
    ''' ObeleziGreska lightens both by row.
    ''' </summary>
    Dim BojaGR1 As Color = Color.FromArgb(255, 100, 0)
    Dim BojaGR2 As Color = Color.FromArgb(255, 0, 100)
    Dim BrGreska1, BrGreska2 As Integer
    Dim lblOpis As New Label

    Dim lsKol As New List(Of NovaSt)
    ''' <summary>
    ''' Pairs a display text with a value; Display and Value only return what the constructor
    ''' stored, because their setters do nothing.
    ''' </summary>
    Public Class NovaSt
        Public disp As String
        Public val As String
        Sub New(ByVal d As String, ByVal v As String)
            disp = d
            val = v
        End Sub
        Public Property Display() As String
            Get
                Return disp
            End Get
            Set(ByVal Value As String)

            End Set
        End Property
        Public Property Value() As String
            Get
                Return val
            End Get
            Set(ByVal Value As String)

            End Set
        End Property
    End Class

    Sub New(ByVal LokObj As BazaStaz, ByVal AktMoznost As String)
        MyBase.New(LokObj, AktMoznost)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        MojStaz = LokObj
    End Sub

    Protected Overrides Sub NacrtajEkran()
        Dim FontPom As New Font(LorriBex.fontTekNum, 10)
        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("p-gr_orged", 570, LorriBex.fontTekNum, 9, 750)
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)

        NovBezGroup()


        NadoluTekMe(0.2)
        DodPoleOpisMe("m-sifrab", 6, lblSifra_Rab, txtSifra_Rab, lblImeRab, 30)

        DodLabelaMe("m-priczam", lblOpis)

        ZavrsiNovBezGroup()

        NovGroup(grboxOsn)

        ZavrsiGroup(700)

        txtSifra_Rab.DelOdKluc = True

        ' The grid goes inside grboxOsn, so the coordinates set in PozicionirajDataGrid are
        ' relative to the group box.
        grboxOsn.Controls.Add(dgStaz)
    End Sub
    Private Sub dataGridView1_CellEndEdit(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
        Handles dgStaz.CellEndEdit
        ' Clears any row error text once a cell edit finishes.
        dgStaz.Rows(e.RowIndex).ErrorText = String.Empty
    End Sub

    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = txtSifra_Rab
        ' Stretches the group box to the form's height minus 100 pixels; this must come before
        ' PozicionirajDataGrid, which sizes the grid from the group box.
        grboxOsn.Height = Me.Height - grboxOsn.Top - 100
        With dgStaz
            .TabStop = True
            .ShowEditingIcon = True
            .ReadOnly = False
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize

            ' NapolniDG fills these columns by position, and VnesiStavki, ProveriSodrzinaNaGrid
            ' and NumerirajRedici look them up by name; ProveriSodrzinaNaGrid also marks datumod
            ' as column 1 and datumdo as column 2.
            .DodajNumerickaKolona("rbr", resTek.GetStrRob("m-broj"), 35, True, True)
            .DodajDatumKolona1("datumod", resTek.GetStrRob("dat-poc-rab-od"), 90, False, True)
            .DodajDatumKolona1("datumdo", resTek.GetStrRob("dat-kr-rab-do"), 90, False, True)
            .DodajCheckBoxKolona("iskluci", resTek.GetStrRob("m-iskl"), 65, False, True)
            .DodajObicnaKolona("Zabeleska", resTek.GetStrRob("m-zabel"), 280, False, True, DataGridViewMoj.KakovPodatok.Ime)
            .DodajObicnaKolona("Staz_DrFirma", resTek.GetStrRob("stazdrfir"), 75, False, True, DataGridViewMoj.KakovPodatok.Ime)
            .DodajObicnaKolona("Pricina_Zamin", resTek.GetStrRob("prizam"), 75, False, True, DataGridViewMoj.KakovPodatok.Ime)

            .DviziDesnoNaEnter = True
            .AllowUserToDeleteRows = True
        End With
        PozicionirajDataGrid()

        txtSifra_Rab.VoForma = Me

        ' The exclusion column is visible only when parameter IsklZaMPIN is "D"; VnesiStavki still
        ' reads it when it is hidden.
        If TekParam.ZemiStr("IsklZaMPIN") = "D" Then
            dgStaz.Columns("iskluci").Visible = True
        Else
            dgStaz.Columns("iskluci").Visible = False
        End If
    End Sub

    Private Sub PozicionirajDataGrid()
        With dgStaz
            .Top = 15
            .Left = 5
            .Width = grboxOsn.Width - 20
            ' The grid fills the group box below a 15 pixel top margin, leaving 10 pixels under it
            ' and 20 across.
            .Height = grboxOsn.Height - .Top - 10
        End With
    End Sub

    Protected Overrides Sub OdPocetok()
        ' Resets the object, then runs the assignment handler directly so the emptied object is
        ' shown again.
        MojStaz.Odnovo()
        dgStaz.Rows.Clear()
        Call MojStaz_DodeliOdObj()

        If txtSifra_Rab.Visible And txtSifra_Rab.Enabled Then
            Me.ActiveControl = txtSifra_Rab
        End If
    End Sub

    Private Sub MojStaz_DodeliOdObj() Handles MojStaz.DodeliOdObj
        'iskoristeno zatoa shto frmOpstBaza vo btnBrisi go gasi dobieniot objekt
        Dim MozePov As Boolean
        Dim grMora As Greski

        Dim MojRab As New BazaRabotnik
        With MojStaz
            ' Loads the worker for the typed code into MojRabotnik; the permission check runs only
            ' when that load succeeds and the object state is defined, and a refusal shows the
            ' no-privilege message and cancels the action.
            MozePov = MojRabotnik.Podigni(txtSifra_Rab.Text, PodigniOpcii.Postoecki, grMora)
            If MozePov Then
                If .SostObj <> SostDataObj.Nedefiniran Then
                    'Ovaa provera e napravena  
                    'zatoa shto e diskutabilno vidi kako bukvalno da se napravi
                    'ili da se proveruva i kaj brisiPonisti
                    If Not TekKorisnik.ProvDozvOrgTip(MojRabotnik.Sifra_Oe, MojRabotnik.Sifra_Firma, .SostObj, False) Then
                        Korisnik.NemaPriv()
                        Ponisti_Akc(True)
                    End If
                End If
            End If
        End With
        ' The grid is enabled here once a code is present; nothing in this handler disables it.
        If txtSifra_Rab.Text <> "" Then
            dgStaz.Enabled = True
        End If
        ' The grid is refilled whether or not the load or the permission check succeeded.
        NapolniDG()
    End Sub
    Private Sub NapolniDG()
        Dim U, i As Integer
        ' UBound of an empty array is -1, so no rows are added.
        U = UBound(MojStaz.StavkiStaz)
        dgStaz.Rows.Clear()

        If U >= 0 Then
            For i = 0 To U
                With MojStaz.StavkiStaz(i)
                    ' The rbr cell is left empty for NumerirajRedici, which each Add triggers
                    ' through RowsAdded; a Nova value of "D" shows as a ticked exclusion box.
                    dgStaz.Rows.Add(Nothing, _
                            (.DatumOd), .DatumDo _
                            , IIf(.Nova = "D", True, False) _
                            , .Zabeleska, .Staz_DrFirma, .Pricina_Zamin)
                End With
            Next i
        End If
        NumerirajRedici()
    End Sub


    'od gridot gi zema stavkite i gi vnesuva vo object BazaStaz
    Private Function VnesiStavki() As Boolean
        Dim pA As Integer
        ' The last row is the new-entry row: with three stored rows, Count is 4, pA is 3 and the
        ' loop reads rows 0 to 2.
        pA = dgStaz.Rows.Count - 1
        ' With no rows, StavkiStaz is left as it was; with only the new-entry row, pA is 0, the
        ' loop does not run and StavkiStaz becomes an empty array.
        If pA >= 0 Then
            Dim StavkiPom(-1) As Staz
            For pcoun As Integer = 0 To pA - 1
                ReDim Preserve StavkiPom(pcoun)
                With dgStaz.Rows(pcoun)
                    If .IsNewRow Then Exit For

                    StavkiPom(pcoun).Sifra_Rab = ObjVoInt(txtSifra_Rab.Text)
                    StavkiPom(pcoun).DatumOd = ObjVoDate(.Cells("datumod").Value)
                    StavkiPom(pcoun).DatumDo = ObjVoDate(.Cells("datumdo").Value)
                    ' A ticked box converts to 1 and is stored as "D"; anything else is stored as
                    ' "N".
                    If ObjVoInt(.Cells("iskluci").Value) = 1 Then
                        StavkiPom(pcoun).Nova = "D"
                    Else : StavkiPom(pcoun).Nova = "N"
                    End If

                    Dim strpom As String = ObjVoStr(.Cells("zabeleska").Value)
                    ' Notes longer than 100 characters are cut to their first 100.
                    If strpom.Length > 100 Then strpom = strpom.Substring(0, 100)
                    StavkiPom(pcoun).Zabeleska = strpom
                    StavkiPom(pcoun).Staz_DrFirma = ObjVoStr(.Cells("staz_drfirma").Value)
                    StavkiPom(pcoun).Pricina_Zamin = ObjVoStr(.Cells("pricina_zamin").Value)
                End With
            Next
            MojStaz.StavkiStaz = StavkiPom
        End If
        ' Always reports success, so the result of DrugoProveriAkc depends only on the grid check.
        Return True
    End Function


    Private Function ProveriSodrzinaNaGrid() As Boolean
        'datum do < datum od da ne ima vo ist red

        Dim BezGreski As Boolean = True
        Dim rw As Integer = dgStaz.Rows.Count

        If rw = 0 Then Return True
        ' Dates equal to datum0 count as unset and are skipped by every comparison below.
        Dim datum0 As DateTime = ObjVoDate("1900-01-01")

        For i As Integer = 0 To rw - 1            'prvo pominuvanje
            If dgStaz.Rows(i).IsNewRow Then Continue For
            Dim datdo1, datod1 As DateTime
            Dim datdo2, datod2 As DateTime
            Dim red As Integer
            Dim i0 As Integer

            datod1 = ObjVoDate(dgStaz.Rows(i).Cells("datumod").Value)
            datdo1 = ObjVoDate(dgStaz.Rows(i).Cells("datumdo").Value)


            ' A to-date before the from-date colours that row's datumdo cell with BojaGR1.
            If datdo1 <> datum0 AndAlso datdo1 < datod1 Then
                ObeleziGreska(i, 2, BojaGR1, i)
                BezGreski = False
            End If
            ' The same condition also shows a message straight away, once for each such row, in
            ' addition to the summary at the end.
            If datdo1 < datod1 AndAlso datdo1 <> datum0 Then
                MsgBox("Pogresen Datum na prestanok!")
                BezGreski = False
            End If


            ' Each row is compared with every other row, so a clashing pair is met twice; for rows
            ' 0 and 2 sharing a from-date, the pass with i = 2 recolours both cells with offset 2,
            ' overwriting the colour set in the pass with i = 0.
            For i0 = 0 To rw - 1
                If i = i0 Then Continue For
                If dgStaz.Rows(i0).IsNewRow Then Continue For

                datod2 = ObjVoDate(dgStaz.Rows(i0).Cells("datumod").Value)
                datdo2 = ObjVoDate(dgStaz.Rows(i0).Cells("datumdo").Value)

                If datod1 = datod2 AndAlso datod1 <> datum0 AndAlso datod2 <> datum0 Then
                    ObeleziGreska(i, 1, BojaGR1, i)
                    ObeleziGreska(i0, 1, BojaGR1, i)
                    BezGreski = False
                End If
                If datdo1 = datdo2 AndAlso datdo1 <> datum0 AndAlso datdo2 <> datum0 Then
                    ObeleziGreska(i, 2, BojaGR2, i)
                    ObeleziGreska(i0, 2, BojaGR2, i)
                    BezGreski = False
                End If
            Next
        Next
        ' One summary warning covers all errors found.
        If Not BezGreski Then
            MsgBox(resTek.GetStrRob("greskavnes"), MsgBoxStyle.Exclamation)
        End If
        Return BezGreski
    End Function

    Private Sub ObeleziGreska(ByVal Redica As Integer, ByVal Kolona As Integer, ByVal Boja As Color, Optional ByVal Ofset As Integer = 1)
        Dim stil As New DataGridViewCellStyle
        Dim Baz As Integer
        Dim Cer As Integer
        Dim Ze As Integer
        Dim i As Integer

        If dgStaz.Rows(Redica).IsNewRow Then Exit Sub

        ' The colour is lightened by 20 for each offset step, and a step past 255 falls back to
        ' the base colour. Example: BojaGR1 (255,100,0) with Ofset 2 gives i = 40; red would pass
        ' 255 and so becomes 215, giving (215,140,40). Ofset 13 gives 260, which is reset to 0.
        i = Ofset * 20

        If i > 255 Then
            i = 0
        End If
        If (Boja.R + i > 255) Then
            Cer = 255 - i
        Else
            Cer = Boja.R + i
        End If
        If (Boja.G + i > 255) Then
            Ze = 255 - i
        Else
            Ze = Boja.G + i
        End If
        If (Boja.B + i > 255) Then
            Baz = 255 - i
        Else
            Baz = Boja.B + i
        End If
        stil.BackColor = Color.FromArgb(Cer, Ze, Baz)

        Try
            ' A failure to set the cell style is ignored and the check carries on.
            dgStaz.Rows(Redica).Cells(Kolona).Style = stil
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Items are copied into MojStaz only when the grid check passes; otherwise focus moves to the
    ''' grid and StavkiStaz is left unchanged.
    ''' </summary>
    Protected Overrides Function DrugoProveriAkc() As Boolean
        Dim rez As Boolean = False
        rez = ProveriSodrzinaNaGrid()
        If rez Then
            rez = VnesiStavki()
        Else
            Me.ActiveControl = dgStaz
        End If
        Return rez
    End Function

    Protected Overrides Function MozeKopcePregled() As Boolean
        Return False
    End Function

    Protected Overrides Function DefMeniLevo() As String()
        Dim rez(1) As String
        rez(0) = "a-pregorged"
        rez(1) = "a-orged"
        Return rez
    End Function
    Private Sub dgStaz_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgStaz.KeyDown
        ' Only Delete on a stored row is acted on. The user confirms with No as the default,
        ' RemoveAt triggers renumbering through RowsRemoved, and e.Handled stops the grid from
        ' processing the key itself.
        If dgStaz.CurrentRow.IsNewRow Then Exit Sub

        If e.KeyCode <> Keys.Delete Then Exit Sub

        Dim rn As Integer
        rn = dgStaz.CurrentRow.Index
        If e.KeyCode = Keys.Delete Then
            If Msg.Pras("m-prasbrisired1", resTek.GetStrRob("m-prasbrisired2"), DaNe.Ne) Then
                dgStaz.Rows.RemoveAt(rn)
            End If
        End If
        e.Handled = True
    End Sub


    Private Sub dgStaz_RowsAdded(ByVal sender As Object, ByVal e As DataGridViewRowsAddedEventArgs) Handles dgStaz.RowsAdded
        NumerirajRedici()
    End Sub
    Private Sub dgStaz_RowsRemoved(ByVal sender As Object, ByVal e As DataGridViewRowsRemovedEventArgs) Handles dgStaz.RowsRemoved
        NumerirajRedici()
    End Sub
    Private Sub NumerirajRedici()
        Dim red As Integer
        Dim rc As Integer
        ' Every row but the last (the new-entry row) is numbered from 1; with only that row, rc is
        ' 1 and nothing is numbered.
        rc = dgStaz.Rows.Count

        If rc > 1 Then
            For red = 0 To rc - 2
                dgStaz.Rows(red).Cells("rbr").Value = ObjVoStr(red + 1)
            Next
        End If
    End Sub

    Private Sub txtSifra_Rab_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSifra_Rab.Validated

        Dim MojRab As New BazaRabotnik 
        With MojRab
            Dim MozeVoDG As Boolean

            Dim grMora As Greski
            ' Loads the worker with the PostoiNepostoi option; if that succeeds, its Mat_Br is
            ' appended to the name label after " EMBG: ".
            MozeVoDG = .Podigni(txtSifra_Rab.Text.Trim, PodigniOpcii.PostoiNepostoi, grMora)
            If MozeVoDG Then
                lblImeRab.Text &= " EMBG: " & MojRab.Mat_Br
            End If
        End With
        ' The untrimmed text is stored as the worker code even when the load fails.
        MojStaz.Sifra_Rab = txtSifra_Rab.Text
    End Sub
End Class
