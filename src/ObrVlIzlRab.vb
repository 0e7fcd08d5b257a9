' Two independent filter panels drive two stored procedures over the inherited connection cn. The
' left panel takes an org unit, shift, worker, date range and shift start/end times, and
' IzvrsiObrabotka passes them to pl_ZacuvajPrisutnost. The right panel uses its own D-suffixed
' controls with the same filters minus shift times. Its button asks Pras for confirmation and then
' calls pl_BrisiPrisutnost. Both paths read the controls at call time and turn a zero or blank
' filter into SQL NULL. No state is kept between calls apart from the controls themselves.
Imports System.Data.SqlClient

Public Class ObrVlIzlRab : Inherits ObrOpst

    Private GreskaProv As New ErrorProvider


    Private lblOrgEd As New Label, lblImeOrgEd As New Label
    Private txtOrgEd As New BridanoSifra("OrgEd", 3, lblImeOrgEd, Nothing)
    Private lblSmena As New Label
    Private txtSmena As New NumTextBox(1)

    Private lblOrgEdD As New Label, lblImeOrgEdD As New Label
    ''' <summary>
    ''' This is a separate control set from the left panel's, so the delete filter never reads what
    ''' was entered for saving.
    ''' </summary>
    Private txtOrgEdD As New BridanoSifra("OrgEd", 3, lblImeOrgEdD, Nothing)
    Private lblSmenaD As New Label
    Private txtSmenaD As New NumTextBox(1)


    Private lblDatumOd As New Label, lblDatumDo As New Label
    Private txtDatumOd As New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema), txtDatumDo As New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)

    Private lblRabotnik As New Label, lblImeRabotnik As New Label
    Private txtRabotnik As New BridanoSifra("Rabotnik", 6, lblImeRabotnik, GreskaProv, True)

    Private lblDatumOdD As New Label, lblDatumDoD As New Label
    Private txtDatumOdD As New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema), txtDatumDoD As New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)

    Private lblSmenaPoc As New Label, lblSmenaKraj As New Label
    Private txtSmenaPoc As New DatumTextBox(True, False), txtSmenaKraj As New DatumTextBox(True, False)

    Private lblRabotnikD As New Label, lblImeRabotnikD As New Label
    Private txtRabotnikD As New BridanoSifra("Rabotnik", 6, lblImeRabotnikD, GreskaProv, True)

    ''' <summary>
    ''' WithEvents is required for the Handles clause on btnBrisi_Click to bind.
    ''' </summary>
    Private WithEvents btnBrisi As New Button
    Private WithEvents grOsn As New GroupBox, grOsnDesen As New GroupBox, grBrisi As New GroupBox

    Public Sub New(ByVal AktMoznost As String)
        'ova e vaka bidejki forma1 e MdiChildren
        MyBase.new("", AktMoznost)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Protected Overrides Function ImeObrabotka() As String
        Return "Влез/излез на вработени"
    End Function

    Protected Overrides Function ImaDodOpc() As Boolean
        Return True
    End Function

    Protected Overrides Function DaliMozePak() As Boolean
        Return True
    End Function

    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("m-vlizl-rab", 450, LorriBex.fontTekNum, FormToolBar.KopA, 960)
        SetirajParamForma(LorriBex.TipoviMaski.Sredna)
        NadoluTekMe(0.3!)

        NovContainer(pnlLev)
        NovGroup(grOsn)
        DodPoleOpis("m-orged", 6, lblOrgEd, txtOrgEd, lblImeOrgEd, 20)
        DodPole("p-smena", 6, lblSmena, txtSmena)
        DodPoleOpis("m-sifrabotnik", 6, lblRabotnik, txtRabotnik, lblImeRabotnik, 20)
        DodPole("m-datum-od-do", 10, lblDatumOd, txtDatumOd)
        DodPoleDesnoBezLbl(10, txtDatumDo, lblDatumOd, 25)
        DodPole("m-smena-poc-kraj", 10, lblSmenaPoc, txtSmenaPoc)
        DodPoleDesnoBezLbl(10, txtSmenaKraj, lblSmenaPoc, 25)
        NadoluTekMe(0.5!)
        ZavrsiGroup(450)


        ' The right panel is the only one with the delete button, so deletion always uses the
        ' D-suffixed filters.
        NovContainer(pnlDesen)
        NovGroup(grOsnDesen)
        DodPoleOpis("m-orged", 6, lblOrgEdD, txtOrgEdD, lblImeOrgEdD, 20)
        DodPole("p-smena", 6, lblSmenaD, txtSmenaD)
        DodPoleOpis("m-sifrabotnik", 6, lblRabotnikD, txtRabotnikD, lblImeRabotnikD, 20)
        DodPole("m-datum-od-do", 10, lblDatumOdD, txtDatumOdD)
        DodPoleDesnoBezLbl(10, txtDatumDoD, lblDatumOdD, 25)
        NadoluTekMe(0.5!)
        DodButton("m-brisi-ev", 20, btnBrisi)
        NadoluTekMe(0.5!)
        ZavrsiGroup(450)

        DefContainer()

    End Sub


    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = txtOrgEd
        ' Both start dates default to PrvDatumMesec of today. DrugoLoad leaves the end dates
        ' unset.
        txtDatumOd.Value = PrvDatumMesec(Date.Now)
        txtDatumOdD.Value = PrvDatumMesec(Date.Now)

        ' The date parts come from today, with hours 8 and 16, so the defaults are today at 08:00
        ' and today at 16:00.
        txtSmenaPoc.Value = New Date(Date.Now.Year, Date.Now.Month, Date.Now.Day, 8, 0, 0)
        txtSmenaKraj.Value = New Date(Date.Now.Year, Date.Now.Month, Date.Now.Day, 16, 0, 0)
    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return 470
    End Function


    Protected Sub btnBrisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisi.Click
        ' Deletion runs only when Pras returns True for the "dali-brisi" prompt.
        If Pras("dali-brisi", DaNe.Da) Then
            BrisiEvidencija()
        End If
    End Sub

    Protected Sub BrisiEvidencija()
        Dim OrgEd As Integer, Rabotnik As String, Smena As Integer
        Dim DatumOd As Date, DatumDo As Date


        ' These values are trimmed before conversion. A result of 0 or an empty worker code is
        ' sent as NULL below.
        OrgEd = TxtVoInt(txtOrgEdD.Text.Trim)
        Smena = TxtVoInt(txtSmenaD.Text.Trim)
        Rabotnik = txtRabotnikD.Text.Trim
        DatumOd = ObjVoDate(txtDatumOdD.Text.Trim)
        ' One day is added to the end date, so an end date of the 31st at 00:00 is sent as the 1st
        ' of the next month at 00:00.
        DatumDo = ObjVoDate(txtDatumDoD.Text.Trim).AddDays(1)

        Dim kmPresechen As New SqlCommand
        With kmPresechen
            .Connection = cn
            .CommandType = CommandType.StoredProcedure
            .CommandText = "pl_BrisiPrisutnost"
            ' IIf returns Object, which lets DBNull.Value and an Integer share one expression. A
            ' value of 0 therefore can never reach the procedure as a real code.
            .Parameters.Add(New SqlParameter("@Sifra_Oe", IIf(OrgEd = 0, DBNull.Value, OrgEd)))
            .Parameters.Add(New SqlParameter("@Smena", IIf(Smena = 0, DBNull.Value, Smena)))
            .Parameters.Add(New SqlParameter("@Sifra_rab", IIf(Rabotnik = String.Empty, DBNull.Value, Rabotnik)))
            .Parameters.Add(New SqlParameter("@Datum_Od", DatumOd))
            .Parameters.Add(New SqlParameter("@Datum_Do", DatumDo))
        End With

        ' If the call fails, Por("neuspesno") is shown and the method returns before the status
        ' text is written. The exception itself is not displayed.
        Try
            kmPresechen.ExecuteNonQuery()
        Catch ex As Exception
            Por("neuspesno")
            Exit Sub
        End Try

        ' The message uses the controls' Value rather than the shifted DatumDo, so it shows the
        ' end date as the user entered it.
        TekstPoraki.Text = "Bri{eweto na evidencijata(" & txtDatumOdD.Value.ToShortDateString & "-" & txtDatumDoD.Value.ToShortDateString & ") e zavr{eno."

    End Sub


    ''' <summary>
    ''' Unlike BrisiEvidencija, DatumDo is sent as entered with no day added. The org unit and date
    ''' texts are also not trimmed before conversion.
    ''' </summary>
    Protected Overrides Sub IzvrsiObrabotka()
        Dim OrgEd As Integer, Rabotnik As String, Smena As Integer
        Dim DatumOd As Date, DatumDo As Date


        OrgEd = TxtVoInt(txtOrgEd.Text)
        Smena = TxtVoInt(txtSmena.Text.Trim)
        DatumOd = ObjVoDate(txtDatumOd.Text)
        DatumDo = ObjVoDate(txtDatumDo.Text)
        Rabotnik = txtRabotnik.Text.Trim

        Dim kmPresechen As New SqlCommand
        With kmPresechen
            .Connection = cn
            .CommandType = CommandType.StoredProcedure
            .CommandText = "pl_ZacuvajPrisutnost"
            ' The rule is the same as in deletion: zero shift or org unit and blank worker become
            ' NULL, so each filter can be left out on its own.
            .Parameters.Add(New SqlParameter("@Sifra_Oe", IIf(OrgEd = 0, DBNull.Value, OrgEd)))
            .Parameters.Add(New SqlParameter("@Smena", IIf(Smena = 0, DBNull.Value, Smena)))
            ' The worker parameter is named @Sifra_rab1 here and @Sifra_rab in deletion, and each
            ' name must match its own procedure's declaration.
            .Parameters.Add(New SqlParameter("@Sifra_rab1", IIf(Rabotnik = String.Empty, DBNull.Value, Rabotnik)))
            .Parameters.Add(New SqlParameter("@Datum_Od", DatumOd))
            .Parameters.Add(New SqlParameter("@Datum_Do", DatumDo))

            .Parameters.Add(New SqlParameter("@SmenaPoc", txtSmenaPoc.Value))
            .Parameters.Add(New SqlParameter("@SmenaKraj", txtSmenaKraj.Value))
        End With

        ' A failure shows Por("neuspesno") and returns, so the completion text is written only
        ' after the procedure succeeds.
        Try
            kmPresechen.ExecuteNonQuery()
        Catch ex As Exception
            Por("neuspesno")
            Exit Sub
        End Try
        TekstPoraki.Text = "Obrabotkata e zavr{ena."
    End Sub


End Class
