' Collects filters for an employee listing, then either runs the report through
' IzvIzvestai.PreglRabotnik or, when the label box is ticked, builds a PecEtikNov with a label
' template path. NacrtajEkran places the firm, the organisational units and the txtRabOdnos and
' txtInvalid codes. It then adds grouped hire and leave date ranges, an all/added/added-or-changed
' radio set with its own date range, a label box and an optional program field. DrugoLoad sets the
' defaults. The CheckedChanged and ValueChanged handlers keep the change-date group's visibility
' and the two all-dates boxes in step with the user's edits, and IzvrsiPrikaz reads that state.
Partial Public Class PodgRabotnik
    Inherits PodgOpst

    ''' <summary>
    ''' Shared folder for label templates. The trailing backslash lets IzvrsiPrikaz append Rab.xml
    ''' directly, giving C:\ib\plata\Etiketi\Rab.xml.
    ''' </summary>
    Private Shared PatekaXML As String = "C:\ib\plata\Etiketi\"

    Sub New(ByVal AktMoznost As String)
        '
        ' Del of code required by Windows Form Designer
        '
        MyBase.New("", AktMoznost)
        InitializeComponent()

    End Sub
    Protected Overrides Function DaliMozePrekin() As Boolean
        Return True
    End Function

    Protected Overrides Function ImeInterno() As String
        Return ImeNaUserot & "PodgRabotnik"
    End Function


    Protected Overrides Function ImeIzvestaj() As String
        Return ""
    End Function
    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me
        OpstiPodatociForma("", 550, LorriBex.fontTekNum, 9, 880)
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)
        NovContainer(Me.pnlLev)
        NovBezGroup()
        NadoluTekMe(1)


        DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblIme_Firma, 20)
        DodPoleMe("m-sifoe", 5, lblSifra_Oe, lstSifra_Oe)
        NadoluTekMe(1.3!)
        DodPoleMe("m-rabodnos", 2, lblRabOdnos, txtRabOdnos, lblOpisRabOdnos, "m-rabodopis")
        DodPoleMe("m-invalid", 2, lblInvalid, txtInvalid, lblOpisInvalid, "m-rabodopis")
        ZavrsiNovBezGroup()


        ' Each From/To pair sits on one row: DodPoleDesnoTxt places the To box to the right under
        ' the same label, and the check box below stands for all dates of that range.
        NovGroup(grBoxDatVrab, pnlLev, "")
        DodPole("m-datumvrab", 8, lblDatVrabOd, txtDatVrabOd)
        DodPoleDesnoTxt(1, 8, lblDatVrabOd, txtDatVrabDo)
        DodPole("prazen", 10, lblSiteDatVrab, chSiteDatVrab)
        DodPole("m-datumpres", 8, lblDatPresOd, txtDatPresOd)
        DodPoleDesnoTxt(1, 8, lblDatPresOd, txtDatPresDo)
        DodPole("prazen", 10, lblSiteDatPres, chSiteDatPres)
        ZavrsiGroup(390)

        ' Only one of these radios can be checked at a time. Their handlers below show grBoxDatum
        ' for added or added-or-changed and hide it for all.
        NovGroup(grboxDodIzm, pnlLev, "")
        DodPoleRadio("m-site", btnSite)
        DodPoleRadio("m-dodadeni", btnDodadeni)
        DodPoleRadio("m-dodizm", btnDodIzm)
        ZavrsiGroup(390)

        NovGroup(grBoxDatum, pnlLev, "")
        DodPole("m-datumoddo", 8, lblDatumOd, txtDatumOd)
        DodPoleDesnoTxt(1, 8, lblDatumOd, txtDatumDo)
        NadoluTekMe(0.8!)
        ZavrsiGroup(390)

        NovContainer(Me.pnlDesen)
        NovBezGroup()
        DodPoleMe("prazno", 18, lblPecEtik, chPecEtik)
        ' The program field is placed only when the parameter programvorabotnik equals D.
        If TekParam.ZemiStr("programvorabotnik") = "D" Then
            DodPoleMe("m-sifprogr", 22, lblSif_Progr, lstSif_Progr)
        End If


        ZavrsiNovBezGroup()
        DefContainer()


    End Sub


    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = lstSifra_Firma

        If TekParam.DefFirma <> "" Then

            lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)        'D3.150118.0231

        End If
        ' The date group starts hidden to match btnSite being checked. Setting btnSite.Checked
        ' also runs btnSite_CheckStateChanged, which hides it again.
        grBoxDatum.Visible = False
        btnSite.Checked = True
        chSiteDatVrab.Text = resTek.GetStrRob("p-check")
        chSiteDatPres.Text = resTek.GetStrRob("p-check")
        lstSifra_Oe.Width = 205
        lstSifra_Oe.Height = 60
        lstSifra_Oe.PopolniLista("OrgEd")
        chPecEtik.Text = resTek.GetStrRob("pecetik")
        ' The From dates default to the first day of the current month, so any day in a month
        ' gives day 1 of that month. The To pickers are not set here.
        txtDatPresOd.Value = DatVre.PrvDatumMesec(Now)
        txtDatumOd.Value = DatVre.PrvDatumMesec(Now)
        txtDatVrabOd.Value = DatVre.PrvDatumMesec(Now)
        ' With these boxes checked, the hire and leave ranges are not sent. Editing a date clears
        ' the matching box, so they are checked after the defaults above.
        chSiteDatVrab.Checked = True
        chSiteDatPres.Checked = True


    End Sub


    Protected Overrides Function TocnaVisina() As Integer
        Return ZgolemenaVisina(2.9!)
    End Function

    Protected Overrides Sub NaknPoPotv()
        Me.ActiveControl = lstSifra_Firma

    End Sub
    Protected Overrides Sub IzvrsiPrikaz()
        UnvFunkcii.PostTekFirma(lstSifra_Firma.SelektiranaSifra)

        ' The checked organisational units arrive as a single string from DajCekiraniPoNovo.
        Dim StrOE As String = lstSifra_Oe.DajCekiraniPoNovo()
        ' A range whose all-dates box is ticked leaves both of its strings Nothing, and that is
        ' what PreglRabotnik and PecEtikNov receive in place of dates.
        Dim DatPresOd, DatPresDo, DatVrabOd, DatVrabDo As String
        If Not chSiteDatVrab.Checked Then
            DatVrabOd = Convert.ToString(txtDatVrabOd.Value)
            DatVrabDo = Convert.ToString(txtDatVrabDo.Value)
        End If
        If Not chSiteDatPres.Checked Then
            DatPresOd = Convert.ToString(txtDatPresOd.Value)
            DatPresDo = Convert.ToString(txtDatPresDo.Value)
        End If

        ' The radio state travels as two flags: all gives False, False; added gives True, False;
        ' added or changed gives False, True. The change-date texts are passed even while
        ' grBoxDatum is hidden.
        If Not chPecEtik.Checked Then
            IzvIzvestai.PreglRabotnik(Me.KadeIzv, lstSifra_Firma.SelektiranaSifra.Trim, StrOE, _
                                       txtRabOdnos.Text, btnDodadeni.Checked, btnDodIzm.Checked, _
                                       txtDatumOd.Text, txtDatumDo.Text, DatVrabOd, DatVrabDo, _
                                       DatPresOd, DatPresDo, txtInvalid.Text, lstSif_Progr.SelektiranaSifra.Trim)
        Else
            ' The PecEtikNov instance is not kept. Its constructor receives the form itself as the
            ' first argument, and the template path built from PatekaXML.
            Dim PecEtik As New PecEtikNov(Me, lstSifra_Firma.SelektiranaSifra.Trim, txtRabOdnos.Text, StrOE, _
                                      lstSif_Progr.SelektiranaSifra.Trim, DatVrabOd, DatVrabDo, _
                                      DatPresOd, DatPresDo, txtDatumOd.Text, txtDatumDo.Text, _
                                      txtInvalid.Text, 1, PatekaXML & "Rab.xml", "", btnDodadeni.Checked, btnDodIzm.Checked)
        End If

    End Sub
    Protected Overrides Function DefMeniLevo() As String()
        Return {"", "a-vlizl", "a-prisutnost", "a-popravivlizl", "a-rabkalendar", "a-pregvlzil", _
                "a-rekapsati", "a-edenkod", "h-F8p", "h-F11", "h-F12"}

    End Function

    ''' <summary>
    ''' Acts only when the radio becomes checked, because unchecking the previously checked radio
    ''' raises CheckedChanged too.
    ''' </summary>
    Private Sub btnDodadeni_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDodadeni.CheckedChanged
        If btnDodadeni.Checked Then
            grBoxDatum.Visible = True
        End If
    End Sub

    Private Sub btnDodIzm_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDodIzm.CheckedChanged
        If btnDodIzm.Checked Then
            grBoxDatum.Visible = True
        End If
    End Sub

    Private Sub btnSite_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSite.CheckedChanged
        If btnSite.Checked Then
            grBoxDatum.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Both hire date pickers raise this, so changing either From or To alone is enough for
    ''' IzvrsiPrikaz to send the hire range.
    ''' </summary>
    Private Sub txtDatVrabOdDo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDatVrabOd.ValueChanged, txtDatVrabDo.ValueChanged
        chSiteDatVrab.CheckState = CheckState.Unchecked

    End Sub

    ''' <summary>
    ''' The same rule applies to the leave range: a change to either picker unticks its all-dates
    ''' box.
    ''' </summary>
    Private Sub txtDatPresOdDo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDatPresOd.ValueChanged, txtDatPresDo.ValueChanged
        chSiteDatPres.CheckState = CheckState.Unchecked
    End Sub

End Class
