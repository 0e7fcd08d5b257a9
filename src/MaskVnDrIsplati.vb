' Provides an entry form for one BazaDrIsplati record, which is passed in through the constructor
' and held as MojVnDrIsplati. Data flows two ways: each control's Validated handler writes its
' value into the object, and the object's DodeliOdObj event copies the object back into every
' control. When a worker code is entered, the worker is loaded to fill the firm and org-unit
' labels, and that firm is loaded to prefill the year-month. The txtBrutoNeto value decides
' whether the single amount box reads and writes IznosNeto ("N") or IznosBruto (anything else).
Option Strict Off
Option Explicit On
Public Class MaskVnDrIsplati
    Inherits MaskOpst

    ''' <summary>
    ''' The code controls are created before InitializeComponent. lblImeRab and lblVid_Isplata are
    ''' passed to the two BridanoSifra boxes, and all validating boxes share the form's
    ''' ErrorProvider.
    ''' </summary>
    Public Sub New(ByVal LokObj As BazaDrIsplati, ByVal AktMoznost As String)
        MyBase.New(LokObj, AktMoznost)


        '  Inicijaliziraj objekti odnosno kontroli

        txtSif_Rabot = New BridanoSifra("Rabotnik", 6, lblImeRab, GreskaProv)
        txtSif_Isplata = New BridanoSifra("Isplati", 2, lblVid_Isplata, GreskaProv)
        txtIznos = New NumTextBox
        txtGodMes = New txtGodinaMesec(GreskaProv)
        ' The amount box only treats "N" specially, so any other content in this one-character box
        ' maps the amount to IznosBruto.
        txtBrutoNeto = New StrTextBox(1, "NB", True, GreskaProv)
        txtDanOsl = New NumTextBox


        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        '  Inicijaliziraj BazaDrIsplati objekt i vrski
        MojVnDrIsplati = LokObj
        MojVnDrIsplati.ImeBridanoSifra = True

    End Sub

#Region "Privatno"
    ''' <summary>
    ''' WithEvents is needed so that MojVnDrIsplati_DodeliOdObj can handle the object's DodeliOdObj
    ''' event.
    ''' </summary>
    Private WithEvents MojVnDrIsplati As BazaDrIsplati
    Private GreskaProv As New ErrorProvider

    ''' <summary>
    ''' The DodPole and DodPoleOpis calls place the fields in the order they are called, inside
    ''' grboxOsn. The firm and org-unit rows use labels rather than text boxes, because
    ''' txtSif_Rabot_Validated fills them.
    ''' </summary>
    Protected Overloads Overrides Sub NacrtajEkran()


        GreskaProv.ContainerControl = Me
        OpstiPodatociForma("meni-obj", 550, LorriBex.fontTekNum, 9)
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)
        NadoluTekMe(1)

        '   Masta na podatocite
        NovGroup(grboxOsn)
        DodPoleOpis("m-sifrabotnik", 6, lblSif_Rabot, txtSif_Rabot, lblImeRab, 30)
        DodPole("m-sifraoe", 3, lblSif_Oe, lblSifra_Oe, lblIme_Oe, "")
        DodPole("m-siffirma", 3, lblSif_Firma, lblSifra_Firma, lblIme_Firma, "")
        DodPole("m-godmes", 7, lblGodMes, txtGodMes)
        DodPoleOpis("m-sifispl", 5, lblSif_Isplata, txtSif_Isplata, lblVid_Isplata, 25)
        DodPole("m-brutoneto", 2, lblBrutoNeto, txtBrutoNeto, lblDodBrutoNeto, "m-dodbrutoneto")
        DodPole("m-danosl", 10, lblDanOsl, txtDanOsl)
        DodPole("m-iznos", 10, lblIznos, txtIznos)
        DodPole("m-sifprogr", 30, lblSif_Progr, lstSif_Progr)
        NadoluTekMe(3)


        ZavrsiGroup(620)


        txtSif_Rabot.DelOdKluc = True
        txtSif_Isplata.DelOdKluc = True
        txtGodMes.DelOdKluc = True

    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return 600
    End Function

    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = txtSif_Rabot
        txtGodMes.Font = New Font(LorriBex.fontTekNum, LorriBex.fontGol)
        lblIme_Firma.Font = New Font(LorriBex.fontTek, LorriBex.fontGol)
        lblIme_Firma.Width = 300
        lblIme_Oe.Width = 200
        lblIme_Oe.Font = New Font(LorriBex.fontTek, LorriBex.fontGol)
        lblImeRab.Width = 200
        lblDodBrutoNeto.Width = 150
        ' This default makes a new entry edit IznosBruto until the user types "N".
        txtBrutoNeto.Text = "B"


        txtSif_Rabot.VoForma = Me

    End Sub

    ''' <summary>
    ''' The object is reset first and then pushed into the controls, so that no values from the
    ''' previous record remain. Focus moves to the worker code only when that box can take it.
    ''' </summary>
    Protected Overrides Sub OdPocetok()

        MojVnDrIsplati.Odnovo()
        MojVnDrIsplati_DodeliOdObj()
        If txtSif_Rabot.Visible And txtSif_Rabot.Enabled Then
            Me.ActiveControl = txtSif_Rabot
        End If
    End Sub

#Region "MojVnDrIsplati Nastani"

    ''' <summary>
    ''' The handler works in two passes. First, if the object's state is not Nedefiniran, it checks
    ''' that the user's privileges cover the worker's org unit and firm; on failure it reports
    ''' NemaPriv and cancels the action. Second, it copies every object field into its control. The
    ''' copying happens even after a cancel.
    ''' </summary>
    Private Sub MojVnDrIsplati_DodeliOdObj() Handles MojVnDrIsplati.DodeliOdObj

        Dim Greshki As Greski

        Dim LocBazaRab As New BazaRabotnik
        ' The object's code is copied first: Podigni takes it ByRef and would set it back on the
        ' object, which reloads it and raises this event again.
        Dim SifRab As String = MojVnDrIsplati.Sif_Rabot
        With MojVnDrIsplati

            If LocBazaRab.Podigni(SifRab, PodigniOpcii.Postoecki, Greshki) Then
                If .SostObj <> SostDataObj.Nedefiniran Then
                    If Not TekKorisnik.ProvDozvOrgTip(LocBazaRab.Sifra_Oe, LocBazaRab.Sifra_Firma, .SostObj, False) Then
                        Korisnik.NemaPriv()
                        Ponisti_Akc(True)
                    End If
                End If
            End If

        End With

        With MojVnDrIsplati

            txtSif_Rabot.Text = .Sif_Rabot
            txtSif_Isplata.Text = .Sif_Isplata
            txtGodMes.Text = .GodMes
            txtDanOsl.Text = .Dan_Osl.ToString
            ' For example, with txtBrutoNeto "N" the box shows IznosNeto, and with "B" or an empty
            ' value it shows IznosBruto.
            If txtBrutoNeto.Text = "N" Then
                txtIznos.Text = .IznosNeto.ToString
            Else
                txtIznos.Text = .IznosBruto.ToString
            End If
            lstSif_Progr.NajdiPrikazi(.Sif_Progr, .ImeProgr)

        End With


    End Sub

#End Region

#Region "Kontroli od forma"

    ''' <summary>
    ''' The code is stored on the object before any lookup. An empty code stops there. Otherwise the
    ''' firm and org-unit labels and codes are updated only when the worker exists.
    ''' </summary>
    Private Sub txtSif_Rabot_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSif_Rabot.Validated

        MojVnDrIsplati.Sif_Rabot = txtSif_Rabot.Text

        Select Case txtSif_Rabot.Text

            Case ""

            Case Else
                Dim GreskaLoc As Greski

                Dim MaticnaFirma As BazaFirmi
                Dim LocBazaRab As New BazaRabotnik
                MaticnaFirma = New BazaFirmi
                LocBazaRab.ImeBridanoSifra = True
                '   Na osnova na sifrata vo osnovnite podatoci na virman ja prikazuje firmata
                If LocBazaRab.Podigni(txtSif_Rabot.Text, PodigniOpcii.Postoecki, GreskaLoc) Then
                    lblSifra_Firma.Text = LocBazaRab.Sifra_Firma
                    lblIme_Firma.Text = LocBazaRab.ImeFirma
                    lblSifra_Oe.Text = LocBazaRab.Sifra_Oe
                    lblIme_Oe.Text = LocBazaRab.ImeOrg

                    MojVnDrIsplati.Sifra_Firma = lblSifra_Firma.Text
                    MojVnDrIsplati.Sifra_Oe = lblSifra_Oe.Text

                End If

                '   Bara mesec i godina od mastata za presmetka i isplata na plati value txtGodMes
                If MaticnaFirma.Podigni(LocBazaRab.Sifra_Firma, PodigniOpcii.Postoecki, GreskaLoc) Then
                    ' Setting the text here does not raise txtGodMes.Validated, so
                    ' MojVnDrIsplati.GodMes changes only when that box itself is validated. An
                    ' empty Tek_GodMes_Pres leaves the current text as it is.
                    If MaticnaFirma.Tek_GodMes_Pres <> "" Then
                        txtGodMes.Text = MaticnaFirma.Tek_GodMes_Pres
                    End If
                End If

        End Select

    End Sub

    Private Sub txtSif_Isplata_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSif_Isplata.Validated


        MojVnDrIsplati.Sif_Isplata = txtSif_Isplata.Text


        Select Case txtSif_Isplata.Text

            Case ""

            Case Else
                Dim GreskaLoc As Greski

                Dim BazaIspl As New BazaIsplati
                ' If the code is not found, lblVid_Isplata keeps its previous text while the
                ' object already holds the new code.
                If BazaIspl.Podigni(txtSif_Isplata.Text, PodigniOpcii.Postoecki, GreskaLoc) Then
                    lblVid_Isplata.Text = BazaIspl.Vid_Isplata

                End If

        End Select

    End Sub

    Private Sub lstSif_Progr_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSif_Progr.Validated

        MojVnDrIsplati.Sif_Progr = lstSif_Progr.SelektiranaSifra.Trim

    End Sub


    Private Sub txtGodMes_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGodMes.Validated

        MojVnDrIsplati.GodMes = txtGodMes.Text

    End Sub

    ''' <summary>
    ''' The same box feeds IznosNeto or IznosBruto, depending on txtBrutoNeto at the moment of
    ''' validation.
    ''' </summary>
    Private Sub txtIznos_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIznos.Validated

        If txtBrutoNeto.Text = "N" Then
            MojVnDrIsplati.IznosNeto = TxtVoDec(txtIznos.Text)
        Else
            MojVnDrIsplati.IznosBruto = TxtVoDec(txtIznos.Text)
        End If

    End Sub


    Private Sub txtBrutoNeto_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBrutoNeto.Validated

        MojVnDrIsplati.Bruto_Neto = txtBrutoNeto.Text
        ' The controls are refreshed so the amount box switches to the other stored amount. For
        ' example, changing "B" to "N" replaces the shown IznosBruto with IznosNeto. The refresh
        ' also reruns the privilege check.
        MojVnDrIsplati_DodeliOdObj()

    End Sub

    Private Sub txtDanOsl_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDanOsl.Validated

        MojVnDrIsplati.Dan_Osl = TxtVoDec(txtDanOsl.Text)

    End Sub

#End Region

#End Region
End Class
