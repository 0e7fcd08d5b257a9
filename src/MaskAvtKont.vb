''' <summary>
''' Edits the list of rows held by a BazaAvtKont object in an editable grid, one row per account
''' with its amount kind, earnings group, municipality, DP and organisational-unit codes, plus
''' read-only name columns. NacrtajEkran builds the grid and wires the editor controls. Whenever the
''' object raises DodeliOdObj, its Stavki array is copied and loaded into the grid, followed by one
''' blank row for new input. On accept, DrugoProveriAkc rejects the form if two rows repeat the same
''' account and amount kind; otherwise it rebuilds Stavki from the rows that have an account and
''' hands the array back to the object. Once focus has entered any grid editor, bGridAktiven is set
''' and preview navigation is refused.
''' </summary>
Public Class MaskAvtKont

#Region " WinForms Admin vars "
    Private WithEvents MojAvtKont As BazaAvtKont
    ''' <summary>
    ''' Becomes True when focus enters any grid editor wired in DodajHandleri. MozePreviewNavig
    ''' returns False while it is set.
    ''' </summary>
    Dim bGridAktiven As Boolean = False
    Dim GreskaProv As New ErrorProvider
    Dim grboxOsn As New GroupBox
    ''' <summary>
    ''' Local copy of the rows. MojAvtKont_DodeliOdObj fills it from the object, and ProveriStavki
    ''' rebuilds it from the grid before assigning it back.
    ''' </summary>
    Dim Stavki() As BazaAvtKont.StrAvtKont
#End Region

#Region "Objekt"
    ''' <summary>
    ''' The name boxes appear only in grid columns that are added with True as the last argument.
    ''' ProveriStavki never reads these columns back.
    ''' </summary>
    Private txtImeKto_Anal As New OpstTextBox
    Private txtImeOrg As New OpstTextBox
    Private txtIme_Opstina As New OpstTextBox
    Private WithEvents txtKto_Anal As New BridanoSifra("Anal", 10, txtImeKto_Anal, Nothing, False)
    Private WithEvents txtKojIznos As New StrTextBox(1, , False, GreskaProv)
    Private WithEvents txtSif_GrupaZarab As New StrTextBox(5, , True, GreskaProv)
    Private WithEvents txtSif_Opstina As New BridanoSifra("Opstini", 5, txtIme_Opstina, Nothing, True)
    Private WithEvents txtDP As New StrTextBox(1, "DP", False, GreskaProv)
    Private WithEvents txtSifra_Oe As New BridanoSifra("OrgEd", 6, txtImeOrg, Nothing, False)
    Private lbllegenda1 As New Label, lblLegenda2 As New Label
    Private sPoraka As String = ""
    Private WithEvents lstSostav As NasLstEd
#End Region


#Region " WinForms Admin code "
    Public Sub New(ByVal LokObj As BazaAvtKont, ByVal AktMoznost As String)
        MyBase.New(LokObj, True, AktMoznost)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        MojAvtKont = LokObj

    End Sub

#End Region


#Region " Inkluduvanje "

    Protected Overrides Sub NacrtajEkran()
        Dim iPomFont As Integer = 10
        Dim Nfont As New Font(LorriBex.fontTekNum, iPomFont)
        Dim tFont As New Font(LorriBex.fontTek, iPomFont)

        GreskaProv.ContainerControl = Me
        OpstiPodatociForma("meni-sostav", 570, LorriBex.fontTekNum, 9, 960)
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)

        '--- Dodavanje na panelScroll
        NovGroup(grboxOsn)
        DodLabela("p-opisavtkont1", lbllegenda1)
        DodLabela("p-opisavtkont2", lblLegenda2)
        ZavrsiGroup(624)
        NovBezGroup()

        ' The nine columns are added in the same order as the indexes 0 to 8 of the row arrays
        ' built in MojAvtKont_DodeliOdObj. Any change to one order must be made in the other.
        lstSostav = New NasLstEd("sostav", 30, 120, 550, 370, , True, Nfont, tFont)
        With lstSostav
            .PocniCrtanje()
            .DodajKolona("Kto_Anal", resTek.GetStrRob("p-kto_anal"), txtKto_Anal, 100, False)
            .DodajKolona("ImeKto_Anal", resTek.GetStrRob("p-ImeKto_Anal"), txtImeKto_Anal, 150, True)
            .DodajKolona("KojIznos", resTek.GetStrRob("p-kojiznos"), txtKojIznos, 70)
            .DodajKolona("Sif_GrupaZarab", resTek.GetStrRob("m-grzarab"), txtSif_GrupaZarab, 70)
            .DodajKolona("Sif_Opstina", resTek.GetStrRob("m-opstina"), txtSif_Opstina, 60)
            .DodajKolona("Ime_Opstina", resTek.GetStrRob("m-imeopstina"), txtIme_Opstina, 90, True)
            .DodajKolona("DP", resTek.GetStrRob("p-DP"), txtDP, 70)
            .DodajKolona("Sifra_Oe", resTek.GetStrRob("p-orged"), txtSifra_Oe, 70)
            .DodajKolona("ImeSifra_Oe", resTek.GetStrRob("p-imeorged"), txtImeOrg, 150, True)
            .DodajRedica()
            .ZavrsiCrtanje()
            '"OdiVoNovRed" e ime na public, Boolean RutinaOdiVoNovRedica(Integer brojRed)
            .PostaviCallBackRutini(AddressOf OdiVoNovRed)

            ' Enter handlers are attached after the editors are registered as columns and before
            ' the grid is started.
            DodajHandleri()

            ' Rows cannot be deleted from the grid. A row is dropped by clearing its account,
            ' because ProveriStavki skips rows with an empty account.
            .MozeBrisenjeRed = False
            .Pocni()
        End With

        ' The editors are added to the form's own Controls as well as being registered with the
        ' grid.
        Controls.AddRange(New System.Windows.Forms.Control() {lstSostav, _
                        txtKto_Anal, txtImeKto_Anal, txtKojIznos, _
                        txtSif_GrupaZarab, _
                        txtSif_Opstina, txtIme_Opstina, txtDP, _
                        txtSifra_Oe, txtImeOrg})

    End Sub

    ''' <summary>
    ''' Every editor except txtIme_Opstina routes Enter to Pole_Enter1, so entering almost any cell
    ''' marks the grid as active.
    ''' </summary>
    Private Sub DodajHandleri()
        AddHandler txtKto_Anal.Enter, AddressOf Pole_Enter1
        AddHandler txtImeKto_Anal.Enter, AddressOf Pole_Enter1
        AddHandler txtKojIznos.Enter, AddressOf Pole_Enter1
        AddHandler txtSif_Opstina.Enter, AddressOf Pole_Enter1
        AddHandler txtDP.Enter, AddressOf Pole_Enter1
        AddHandler txtSifra_Oe.Enter, AddressOf Pole_Enter1
        AddHandler txtImeOrg.Enter, AddressOf Pole_Enter1
        AddHandler txtSif_GrupaZarab.Enter, AddressOf Pole_Enter1
    End Sub


    Private Sub Pole_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        bGridAktiven = False
    End Sub

    Private Sub Pole_Enter1(ByVal sender As Object, ByVal e As System.EventArgs)
        bGridAktiven = True
    End Sub

    ''' <summary>
    ''' The grid calls this when moving to a new row. It calls ForsCepnat on the object and returns
    ''' True, so the move is never refused here.
    ''' </summary>
    Private Function OdiVoNovRed(ByVal OdRed As Integer) As Boolean
        MojAvtKont.ForsCepnat()
        Return True
    End Function
#End Region


#Region " Drugi rutini "
    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = txtKto_Anal
        MojAvtKont.SebePodigni()
    End Sub

    ''' <summary>
    ''' Resets the object with Odnovo, then reloads the grid by calling the DodeliOdObj handler
    ''' directly.
    ''' </summary>
    Protected Overrides Sub OdPocetok()
        'Trans
        MojAvtKont.Odnovo()
        MojAvtKont_DodeliOdObj()
    End Sub

    Private Sub MojAvtKont_DodeliOdObj() Handles MojAvtKont.DodeliOdObj
        '--------------- Dodeli Sostav
        Dim i, j As Integer
        Dim Stavka() As String

        With MojAvtKont
            ' UBound is -1 for an empty array. ReDim then gives an empty local copy, Array.Copy
            ' copies zero items and the loop adds nothing, so the grid holds only the blank row.
            j = UBound(.Stavki)
            ReDim Stavki(j)
            System.Array.Copy(.Stavki, Stavki, j + 1)
        End With

        ' Naeruvaj stavkite
        lstSostav.PocniCrtanje()
        lstSostav.BrisiLista()
        For i = 0 To j
            ' A fresh nine-element array is built for each row, with one slot per grid column in
            ' column order.
            ReDim Stavka(8)
            Stavka(0) = Stavki(i).Kto_anal
            Stavka(1) = Stavki(i).ImeKto_Anal
            Stavka(2) = Stavki(i).KojIznos
            Stavka(3) = Stavki(i).Sif_GrupaZarab
            Stavka(4) = Stavki(i).Sif_Opstina
            Stavka(5) = Stavki(i).Ime_Opstina
            Stavka(6) = Stavki(i).DP
            Stavka(7) = Stavki(i).Sifra_Oe
            Stavka(8) = Stavki(i).ImeOrg


            lstSostav.DodajRedica(Stavka)
        Next
        ' Dodadi prazna redica.
        lstSostav.DodajRedica()
        lstSostav.ZavrsiCrtanjeBezFokus()
        lstSostav.PocniBezFokus()

    End Sub

    Protected Overrides Function DrugoProveriAkc() As Boolean
        DrugoProveriAkc = ProveriStavki()
    End Function


    ''' <summary>
    ''' On the first duplicate pair it shows IstiRedovi and returns False, leaving the object's
    ''' Stavki untouched. Otherwise it stores the rows and returns True.
    ''' </summary>
    Private Function ProveriStavki() As Boolean
        Dim BrRedici As Integer = lstSostav.BrojNaRedici
        Dim i, j As Integer
        Dim IznKonto As String
        Dim IznArt As String '-sporedi i art. ne moze iden kont i ist art da se povtoruva (DP=nema problem imaat dve stavki )
        Dim IAA As String, IkonArt As String

        ' Each row is compared with every later row, and a pair is a duplicate only when both
        ' account and amount kind match after trimming. For example, rows 1 and 3 both holding
        ' account X and kind A give the message "r. 1, 3". A row with an empty account is never
        ' compared.
        For i = 1 To BrRedici
            IznKonto = lstSostav.Pole("Kto_Anal", i).Trim()
            IznArt = lstSostav.Pole("KojIznos", i).Trim()
            If IznKonto <> "" Then
                For j = i + 1 To BrRedici
                    IkonArt = lstSostav.Pole("Kto_Anal", j).Trim()
                    IAA = lstSostav.Pole("KojIznos", j).Trim()
                    If IznKonto = IkonArt AndAlso _
                    IznArt = IAA Then
                        Msg.Por("IstiRedovi", "r. " & i.ToString & ", " & j.ToString)

                        Return False
                    End If

                Next
            End If
        Next

        ' Vo bazata smesti gi sostavnicite
        ReDim Stavki(-1)
        ' With zero rows, Stavki stays the empty array created by ReDim Stavki(-1).
        If BrRedici > 0 Then
            Dim Ind As Integer
            ' Sized for BrRedici + 1 items, which is more than the kept rows can need. The surplus
            ' is trimmed after the loop.
            ReDim Stavki(BrRedici)
            Ind = -1
            For i = 1 To BrRedici
                ' Rows with an empty account are skipped, so the blank input row is not stored.
                ' Only the code columns are copied into the item.
                If lstSostav.Pole("Kto_Anal", i).Trim <> "" Then
                    Ind = Ind + 1
                    With Stavki(Ind)
                        .Kto_anal = lstSostav.Pole("Kto_Anal", i).Trim
                        .KojIznos = lstSostav.Pole("KojIznos", i).Trim()
                        .Sif_GrupaZarab = lstSostav.Pole("Sif_GrupaZarab", i).Trim()
                        .Sif_Opstina = lstSostav.Pole("Sif_Opstina", i).Trim()
                        .DP = lstSostav.Pole("DP", i).Trim()
                        .Sifra_Oe = lstSostav.Pole("Sifra_Oe", i).Trim()
                    End With
                End If
            Next
            ' Trims the array to Ind + 1 items. Three rows with row 2 blank give Ind = 1 and two
            ' items. If every account is blank, Ind stays -1 and the array becomes empty.
            ReDim Preserve Stavki(Ind)
        End If
        ' The new array replaces the object's rows only after the duplicate check has passed.
        MojAvtKont.Stavki = Stavki

        Return True
    End Function

    Protected Overrides Function MozeKopceNavig() As Boolean
        Return False
    End Function

    Protected Overrides Function MozeKopcePregled() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Preview navigation is refused once focus has entered a grid editor.
    ''' </summary>
    Protected Overrides Function MozePreviewNavig() As Boolean
        If bGridAktiven = True Then
            Return False
        Else
            Return True
        End If
    End Function

    Protected Overrides Function DefMeniLevo() As String()
        Return New String() {"a-avtkont", "a-ktoan"}
    End Function

    Private Sub PrikDodPolinja()
    End Sub

#End Region

End Class
