' Two forms built on ObrOpst run stored procedures over the shared connection cn. ObrPopraviVlIzl
' loads one worker's rows for a date range into an editable grid and marks each row whose code is
' changed. On processing, it sends only the marked rows back, one stored-procedure call per row.
' ObrPresmPlata collects a company, a worker range, a month and an org-unit code, and checks the
' month against one returned by pl_DajMaxPodMes. It then runs one of four stored procedures inside
' a transaction.
Option Strict On
Option Explicit On 
Imports System.Data.SqlClient
Public Class ObrPopraviVlIzl
    Inherits ObrOpst
    ''' <summary>
    ''' Set True when txtKod gets focus and False when cmdObrabotka or cmdKraj get focus;
    ''' MozePreviewNavig reads it.
    ''' </summary>
    Private bGridAktiven As Boolean = False
    ''' <summary>
    ''' Holds the kod cell value captured by Kod_Enter, so that Kod_Izlez can tell whether the user
    ''' changed it.
    ''' </summary>
    Private bBese As String

    Public Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call

    End Sub
    Protected Overrides Function ImeObrabotka() As String
        ImeObrabotka = "POPRAVKA NA PODATOCI ZA VLEZ / IZLEZ"
    End Function

    Protected Overrides Function ImaDodOpc() As Boolean
        Return False
    End Function

    Protected Overrides Sub NacrtajEkran()
        Dim fnt As New Font(LorriBex.fontTekNum, 10)
        Dim fntLst As New Font(LorriBex.fontTek, 10)
        GreskaProv.ContainerControl = Me
        OpstiPodatociForma("meni-otvkniz", TocnaVisina, LorriBex.fontTekNum, 9, 1280)
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)

        NovContainer(pnlLev)
        NovGroup(grboxOsn)

        DodPoleOpis("m-sifrab", 6, lblSifra_Rab, txtSifra_Rab, lblImeRab, 30)

        DodPole("m-datumod", 8, lblDatOd, txtDatOd)
        DodPole("m-datumdo", 8, lblDatDo, txtDatDo)
        DodPoleDesnoBezLbl(8, cmdPrik, lblSifZa, 10)

        DodLabela("m-kodvlizl", lblOpisKodovi)
        ZavrsiGroup(500)

        ' The grid has three columns: datvre, kod and cepnat. cepnat has width 0 and holds the
        ' flag that PromeniVlIzl reads: "N" for loaded rows, "D" once the code is edited.
        lstStavki = New NasLstEd("m-izmvlizl", _
                                  15, lblOpisKodovi.Top + 70, 500, 200, Nothing, True, fnt, fntLst)
        With lstStavki
            .PocniCrtanje()
            .DodajKolona("datvre", resTek.GetString("m-datvre"), txtDatumVreme, 150, True, Nothing)
            ' Only the kod column gets entry and exit callbacks, so only edits in this column set
            ' the cepnat flag.
            .DodajKolona("kod", resTek.GetString("m-kod"), txtKod, 50, False, New NasLstEd.IzlezOdPole(AddressOf Kod_Izlez), New NasLstEd.VlezVoPole(AddressOf Kod_Enter))
            .DodajKolona("cepnat", "cepnat", txtCepnat, 0, True, Nothing)
            .DodajRedica()
            .ZavrsiCrtanje()

            DodajHandleri()
            .Pocni()
        End With
        ' The cell editor text boxes are added to the form next to the grid, so they belong to the
        ' form's control collection.
        Me.Controls.AddRange(New Control() {lstStavki, txtDatumVreme, _
            txtKod, txtCepnat})
        NovContainer(pnlDesen)
        DefContainer()
    End Sub

    Private Sub DodajHandleri()
        AddHandler cmdObrabotka.Enter, AddressOf Pole_Enter
        AddHandler cmdKraj.Enter, AddressOf Pole_Enter
        AddHandler txtKod.Enter, AddressOf Pole_Enter1
    End Sub

    Private Sub Pole_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        bGridAktiven = False
    End Sub
    Private Sub Pole_Enter1(ByVal sender As Object, ByVal e As System.EventArgs)
        bGridAktiven = True
    End Sub

    ''' <summary>
    ''' Captures the cell's value before editing. It always returns True.
    ''' </summary>
    Private Function Kod_Enter() As Boolean
        bBese = lstStavki.Pole("kod")
        Return True
    End Function

    ''' <summary>
    ''' Uppercases the code before comparing it with the value captured on entry. If bBese is "P1"
    ''' and the user types "p2", the text becomes "P2", differs, and cepnat becomes "D". Typing "p1"
    ''' gives "P1", which is equal, so the flag is left as is. A flag already set to "D" is never
    ''' reset here.
    ''' </summary>
    Private Function Kod_Izlez() As Boolean
        txtKod.Text = txtKod.Text.ToUpper
        If txtKod.Text <> bBese Then
            txtCepnat.Text = "D"
        End If
        Return True
    End Function

    ''' <summary>
    ''' Sets the starting focus and fits the form, message box and show button around the group box
    ''' sized in NacrtajEkran.
    ''' </summary>
    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = txtSifra_Rab
        Me.Width = grboxOsn.Width + 50
        lstStavki.MozeBrisenjeRed = False
        With TekstPoraki
            .Font = New Font(LorriBex.fontTekNum, 9)
            .Height -= 60
            .Width = 500
            .Left += 5

        End With
        With cmdPrik
            .Left += 170
            .Text = resTek.GetString("m-prikazi")
            .BringToFront()
        End With

        txtSifra_Rab.VoForma = Me
    End Sub

    ''' <summary>
    ''' Reports False while the kod cell editor has focus, and True otherwise.
    ''' </summary>
    Protected Overrides Function MozePreviewNavig() As Boolean
        If bGridAktiven Then
            Return False
        End If
        Return True
    End Function
    Protected Overrides Function TocnaVisina() As Integer
        TocnaVisina = 580
    End Function

    ''' <summary>
    ''' With an empty worker code only a prompt is shown. Otherwise the marked grid rows are sent
    ''' for that code.
    ''' </summary>
    Protected Overrides Sub IzvrsiObrabotka()
        cmdObrabotka.Enabled = False
        If txtSifra_Rab.Text = "" Then
            Me.TekstPoraki.Text = "Vnesi " & resTek.GetString("m-sifrab")
        Else
            PromeniVlIzl(txtSifra_Rab.Text)
        End If
        Me.ActiveControl = txtSifra_Rab
    End Sub

    Protected Overrides Sub NaknPoPotv()
        Me.ActiveControl = cmdKraj
    End Sub

    ''' <summary>
    ''' Walks grid rows 1 to BrojNaRedici and calls pl_IzmeniVlIzlRab once for each row whose cepnat
    ''' is "D". No transaction is used, so an exception stops the loop, and rows already sent stay
    ''' written. The catch block then replaces the message text with the failure text.
    ''' </summary>
    Private Sub PromeniVlIzl(ByVal pSifRab As String)
        Dim wSQLKomanda As SqlCommand
        Dim BrRedici, I As Integer
        Dim BrVoDB As Integer = 0
        Dim BrGreski As Integer = 0

        wSQLKomanda = New SqlCommand
        wSQLKomanda.Connection = cn
        wSQLKomanda.CommandType = CommandType.StoredProcedure
        wSQLKomanda.CommandText = "pl_IzmeniVlIzlRab"
        Try
            BrRedici = lstStavki.BrojNaRedici
            For I = 1 To BrRedici
                If lstStavki.Pole("cepnat", I) = "D" Then
                    With wSQLKomanda
                        ' The same command object is reused for every row, so parameters are
                        ' cleared before each call to avoid adding duplicates.
                        .Parameters.Clear()
                        .Parameters.Add(New SqlParameter("@Sifra_Rab", pSifRab))
                        ' datvre was filled by Convert.ToString in cmdPrik_Click and is parsed
                        ' back here with Convert.ToDateTime; both use the current culture.
                        .Parameters.Add(New SqlParameter("@Datum", Convert.ToDateTime(lstStavki.Pole("datvre", I))))
                        .Parameters.Add(New SqlParameter("@Kod", lstStavki.Pole("kod", I)))
                        .ExecuteNonQuery()
                        BrVoDB += 1
                    End With
                End If
            Next
            ' Appends to the existing message text rather than replacing it, reporting how many
            ' rows were sent.
            TekstPoraki.Text &= "VNESENI SE " & BrVoDB.ToString & " DOKUMENTI " & vbCrLf
            If BrGreski > 0 Then
                TekstPoraki.Text &= "POSTAPKATA ZAVRSI SO PROBLEMI"
            Else
                TekstPoraki.Text &= resTek.GetString("uspesno")
            End If
        Catch ex As Exception
            TekstPoraki.Text = resTek.GetString("neuspesno")
            TekstPoraki.BackColor = Color.Red
            TekstPoraki.ForeColor = Color.Black
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Empties the grid and the worker code field.
    ''' </summary>
    Private Sub OdPocetok()
        lstStavki.BrisiLista()
        txtSifra_Rab.Text = ""
    End Sub

    ''' <summary>
    ''' Reloads the grid for the worker code and the two date fields. Every loaded row starts with
    ''' cepnat "N", so nothing is sent until a code is edited.
    ''' </summary>
    Private Sub cmdPrik_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrik.Click
        Dim eRow As SqlDataReader
        Dim wSQLKomanda As New SqlCommand

        Dim RentString() As String
        ' PocniCrtanje is paired with ZavrsiCrtanjeBezFokus below, with the list cleared and
        ' refilled in between.
        lstStavki.PocniCrtanje()
        lstStavki.BrisiLista()
        Try
            With wSQLKomanda
                .Connection = cn
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_PodigniViIzlRab"

                .Parameters.Clear()
                .Parameters.Add(New SqlParameter("@Sifra_Rab", txtSifra_Rab.Text))
                .Parameters.Add(New SqlParameter("@Datum_Od", txtDatOd.Value))
                .Parameters.Add(New SqlParameter("@Datum_Do", txtDatDo.Value))

                eRow = .ExecuteReader
                With eRow
                    While .Read
                        RentString = New String() {Convert.ToString(.Item("Datum")), _
                            ObjVoStr(.Item("Kod")), "N"}
                        lstStavki.DodajRedica(RentString)
                    End While
                    .Close()
                End With
                ' A trailing empty row is added after the data, as NacrtajEkran does for the
                ' initial grid.
                lstStavki.DodajRedica()
                lstStavki.ZavrsiCrtanjeBezFokus()
                lstStavki.PocniBezFokus()
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


End Class
#Region "Presmetka"
''' <summary>
''' Collects the selection fields, and on processing runs one stored procedure for the whole
''' selection within a single transaction.
''' </summary>
Public Class ObrPresmPlata
    Inherits ObrOpst

    Public Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)
        InitializeComponent()
        'Add any initialization after the InitializeComponent call
    End Sub
    ''' <summary>
    ''' The title text is chosen by TekParam.Drzava, with branches for "MK", "KS" and "SR".
    ''' </summary>
    Protected Overrides Function ImeObrabotka() As String
        If TekParam.Drzava = "MK" Then
            Return "PRESMETKA NA PLATA"
        ElseIf TekParam.Drzava = "KS" Then
            Return "LLOGARITJA E PAGȄS"
        ElseIf TekParam.Drzava = "SR" Then
            Return "OBRACUN PLATE"
        End If
    End Function

    Protected Overrides Function ImaDodOpc() As Boolean
        ImaDodOpc = True
    End Function

    'Pravenje na ekranot
    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me
        OpstiPodatociForma("meni-promcena", 380, LorriBex.fontTekNum, 9, 880)
        Me.SetirajParamForma(LorriBex.TipoviMaski.Gusta)
        NovBezGroup()
        NadoluTekMe(0.7F)
        DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblImeFirma, 20)
        DodPoleOpisMe("m-sifrabod", 6, lblSifra_RabOd, txtSifra_RabOd, lblImeRabOd, 30)
        DodPoleOpisMe("m-sifrabdo", 6, lblSifra_RabDo, txtSifra_RabDo, lblImeRabDo, 30)
        DodPoleMe("m-godmes", 7, lblMesec, txtMesec)
        DodPoleOpisMe("m-orgedod", 4, lblSifra_OeOd, txtSifra_OeOd, lblImeOeOd, 20)
        DodPoleOpisMe("m-orgeddo", 4, lblSifra_OeDo, txtSifra_OeDo, lblImeOeDo, 20)
        ZavrsiNovBezGroup()
    End Sub

    ''' <summary>
    ''' Preselects the default company when one is configured, before the user picks another.
    ''' </summary>
    Protected Overrides Sub DrugoLoad()
        If TekParam.DefFirma <> "" Then
            lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
        End If
        txtSifra_RabOd.VoForma = Me
        txtSifra_RabDo.VoForma = Me
    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        TocnaVisina = 550
    End Function

    ''' <summary>
    ''' The month check runs first; if it returns False, nothing is written to the database. The
    ''' company record's Presm_OdNeto value of "D" selects pl_PresmPlataOdNeto whatever the country.
    ''' Otherwise SR and KS have their own procedures and any other country uses pl_PresmPlata. For
    ''' example, Presm_OdNeto "N" with Drzava "KS" runs pl_PresmPlataKS.
    ''' </summary>
    Protected Overrides Sub IzvrsiObrabotka()
        Dim SqlKomanda As New SqlCommand
        Dim SqlTrans As SqlTransaction
        Dim PresmPoOdNeto As String = ""
        Dim bResult As Boolean

        TekstPoraki.Text = ""
        TekstPoraki.BackColor = Color.White
        bResult = ProveriPresmOdminatMesec(lstSifra_Firma.SelektiranaSifra.Trim, txtMesec.Text.Trim)
        If bResult = False Then
            TekstPoraki.Text = "Neuspe{no"
            TekstPoraki.BackColor = Color.Red
            TekstPoraki.ForeColor = Color.Black
            Exit Sub
        End If
        Try
            Dim BPfir As New BazaFirmi
            Dim Gres As Greski

            If BPfir.Podigni(lstSifra_Firma.SelektiranaSifra, _
                            PodigniOpcii.Postoecki, Gres) Then
                PresmPoOdNeto = BPfir.Presm_OdNeto
            End If

            ' SqlClient requires a command on a connection with a pending local transaction to
            ' carry that transaction, which is why .Transaction is set below.
            SqlTrans = cn.BeginTransaction()

            With SqlKomanda
                .Connection = cn
                ' Uses the long timeout from TekOpc.TimeOutOgromen.
                .CommandTimeout = TekOpc.TimeOutOgromen
                .CommandType = CommandType.StoredProcedure
                If PresmPoOdNeto = "D" Then
                    .CommandText = "pl_PresmPlataOdNeto"
                ElseIf TekParam.Drzava = "SR" Then
                    .CommandText = "pl_PresmPlataSR"
                ElseIf TekParam.Drzava = "KS" Then
                    .CommandText = "pl_PresmPlataKS"
                Else
                    .CommandText = "pl_PresmPlata"
                End If
                .Transaction = SqlTrans
                .Parameters.Clear()
                .Parameters.Add(New SqlParameter("@Sifra_Firma", lstSifra_Firma.SelektiranaSifra))
                .Parameters.Add(New SqlParameter("@GodMes", txtMesec.Text))
                ' Empty selection fields are sent as DBNull rather than empty strings.
                .Parameters.Add(New SqlParameter("@Sifra_Oe", IIf(txtSifra_OeOd.Text = "", DBNull.Value, txtSifra_OeOd.Text)))
                .Parameters.Add(New SqlParameter("@Sifra_Rab_Od", IIf(txtSifra_RabOd.Text = "", DBNull.Value, txtSifra_RabOd.Text)))
                .Parameters.Add(New SqlParameter("@Sifra_Rab_Do", IIf(txtSifra_RabDo.Text = "", DBNull.Value, txtSifra_RabDo.Text)))

                ' Empty TekParam settings are likewise passed as DBNull.
                .Parameters.Add(New SqlParameter("@StazVoMeseci", IIf(TekParam.StazVoMeseci = "", DBNull.Value, TekParam.StazVoMeseci)))
                .Parameters.Add(New SqlParameter("@IzvedPoPrijava", IIf(TekParam.IzvedPoPrijava = "", DBNull.Value, TekParam.IzvedPoPrijava)))
                .Parameters.Add(New SqlParameter("@NamaliBrutoZaStaz", IIf(TekParam.NamaliBrutoZaStaz = "", DBNull.Value, TekParam.NamaliBrutoZaStaz)))
                .Parameters.Add(New SqlParameter("@PresmStazSamoOdPreth", IIf(TekParam.PresmStazSamoOdPreth = "", DBNull.Value, TekParam.PresmStazSamoOdPreth)))
                .Parameters.Add(New SqlParameter("@MinatTrudOdBodovi", IIf(TekParam.MinatTrudOdBodovi = "", DBNull.Value, TekParam.MinatTrudOdBodovi)))

                .ExecuteNonQuery()

                SqlTrans.Commit()

                TekstPoraki.Text &= "Gotovo "
            End With
        Catch ex As Exception
            ' SqlTrans is Nothing if the failure happened before BeginTransaction. After a commit
            ' or rollback its Connection is Nothing, so Rollback runs only on a live transaction.
            If SqlTrans IsNot Nothing AndAlso SqlTrans.Connection IsNot Nothing Then SqlTrans.Rollback()

            TekstPoraki.Text = "Neuspe{no"
            TekstPoraki.BackColor = Color.Red
            TekstPoraki.ForeColor = Color.Black
            MessageBox.Show(ex.Message, "GRESKA", MessageBoxButtons.OK, _
            MessageBoxIcon.Stop)
        End Try

        ' Focus returns to the company list whether processing succeeded or failed.
        Me.ActiveControl = lstSifra_Firma
    End Sub

    ''' <summary>
    ''' Calls pl_DajMaxPodMes for the company, which returns a 7-character output month and a return
    ''' value. The month is read only when the return value is 0. If no month comes back, a message
    ''' is shown and the result is False. An entered month that sorts before the returned one needs
    ''' confirmation; an equal or later one passes.
    ''' </summary>
    Public Shared Function ProveriPresmOdminatMesec(ByVal wSifra_Firma As String, ByVal GodMes As String) As Boolean
        Dim SqlKomanda As New SqlCommand
        Dim MaxPodGodMes As String
        Try
            With SqlKomanda
                .Connection = cn
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_DajMaxPodMes"
                .Parameters.Clear()
                .Parameters.Add(New SqlParameter("@Sifra_Firma", ObjVoInt(wSifra_Firma)))
                ' The output parameter is declared as Char(7), matching the 7-character month
                ' field on the form.
                .Parameters.Add(New SqlParameter("@GodMes", SqlDbType.Char, 7))
                .Parameters("@GodMes").Direction = ParameterDirection.Output
                .Parameters("@GodMes").Value = ""
                .Parameters.Add(New SqlParameter("@Greska", SqlDbType.Int))
                ' The procedure's return value is read through this parameter; any value other
                ' than 0 leaves MaxPodGodMes unassigned.
                .Parameters("@Greska").Direction = ParameterDirection.ReturnValue
                .ExecuteNonQuery()
                If Convert.ToInt32(.Parameters("@Greska").Value) = 0 Then
                    MaxPodGodMes = ObjVoStr(.Parameters("@GodMes").Value).Trim
                End If
            End With

        Catch Ex As Exception
            MsgBox(Ex.Message + Ex.Source + Ex.GetBaseException.ToString)
        End Try

        ' In Visual Basic, Nothing compares equal to "", so an unassigned MaxPodGodMes also takes
        ' the else branch.
        If MaxPodGodMes <> "" Then
            ' This is a text comparison, so it follows month order only when both values share the
            ' same fixed-width layout.
            If GodMes < MaxPodGodMes Then
                Dim bRentNazad As ResN
                bRentNazad = ResNasi.ResPrasDaj
                ' Proceeds only when Msg.Pras returns True.
                If Msg.Pras("presmnanazad", bRentNazad.GetStrRob("prodolzinanazad"), DaNe.Ne, False) Then
                    ProveriPresmOdminatMesec = True
                Else
                    ProveriPresmOdminatMesec = False
                End If
            Else
                ProveriPresmOdminatMesec = True
            End If
        Else
            Dim bRent As ResN
            bRent = ResNasi.ResPorDaj
            Msg.Por("nedefpodmes")
            ProveriPresmOdminatMesec = False
        End If

    End Function

    Protected Overrides Sub NaknPoPotv()
    End Sub

    ''' <summary>
    ''' Returns three entries, the first of them empty.
    ''' </summary>
    Protected Overrides Function DefMeniLevo() As String()
        Dim MeniLevo(2) As String
        MeniLevo(0) = ""
        MeniLevo(1) = "a-komint"
        MeniLevo(2) = "a-zadrski"
        Return MeniLevo
    End Function

    ''' <summary>
    ''' When the company list is validated, the month field is overwritten with the company's
    ''' Tek_GodMes_Pres, if that value is not empty.
    ''' </summary>
    Private Sub lstSifra_Firma_Validated(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles lstSifra_Firma.Validated
        Dim PodatociFirma As BazaFirmi
        Dim Gres As Greski

        PodatociFirma = New BazaFirmi
        If PodatociFirma.Podigni(lstSifra_Firma.SelektiranaSifra, _
                        PodigniOpcii.Postoecki, Gres) Then
            If PodatociFirma.Tek_GodMes_Pres <> "" Then
                txtMesec.Text = PodatociFirma.Tek_GodMes_Pres
            End If
        End If
    End Sub
End Class
#End Region
