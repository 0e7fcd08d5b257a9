' Drives an attendance-entry form bound to a BazaEvPrisutnost object. Each field's Validated
' handler copies the edited value into that object, and the object's DodeliOdObj event pushes its
' stored values back into the controls. NacrtajEkran builds the layout, DrugoLoad sets the
' defaults, and OdPocetok resets the object and refreshes the fields. Once the end date is
' validated, a stored procedure checks whether the worker already has a record for the period and
' warns if so.
Option Strict Off
Option Explicit On 
Imports System.Data.SqlClient
Public Class MaskEvPrisutnost
    Inherits wPlata5.MaskOpst

    ''' <summary>
    ''' Declared WithEvents so that MoiEvPrisutnost_DodeliOdObj can handle its DodeliOdObj event. It
    ''' is the same object the base constructor receives.
    ''' </summary>
    Private WithEvents MojEvPrisut As BazaEvPrisutnost

    Private sPoraka As String = ""

    Public Sub New(ByVal LoEvPrisutnost As BazaEvPrisutnost, ByVal AktMoznost As String)
        MyBase.New(LoEvPrisutnost, AktMoznost)

        InitializeComponent()
        MojEvPrisut = LoEvPrisutnost
    End Sub

    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("meni-obj", 550, LorriBex.fontTekNum, 9)
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)

        NovGroup(grboxOsn)
        DodPoleOpis("m-sifrab", 6, lblSifra_Rab, txtSifra_Rab, lblImeRab, 30)
        DodPole("m-datumod", 14, lblDatum_Od, txtDatum_Od)
        ZavrsiGroup(600)
        NovGroup(grboxDrPod)
        DodPole("m-datumdo", 14, lblDatum_Do, txtDatum_Do)

        'dodadeno zatoa sto kodot e ponesto poinakov kaj kompanijata
        If (TekParam.ZemiStr("FirmaOzn").Trim = "CALNOREL") Then
            ' When the trimmed FirmaOzn parameter matches this one firm designation, only the
            ' description key changes; the field, width and controls stay the same.
            DodPole("m-kod", 2, lblKod, txtkod, lblOpisKod, "m-opiskodCALNOREL")
        Else
            DodPole("m-kod", 2, lblKod, txtkod, lblOpisKod, "m-opiskod")
        End If

        NadoluTekMe(1)
        DodPole("m-koef", 5, lblKoef, txtkoef)
        DodPole("m-komentar", 30, lblKomentar, txtKomentar)

        ZavrsiGroup(600)

        ' Only the worker code and the start date get DelOdKluc set.
        txtSifra_Rab.DelOdKluc = True
        txtDatum_Od.DelOdKluc = True

    End Sub
    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = txtSifra_Rab
        lblOpisKod.AutoSize = False
        ' AutoSize is turned off first, so the added 200 width and 30 height stick and give room
        ' for a longer code description.
        lblOpisKod.Width += 200
        lblOpisKod.Height += 30


        ' Date.Today carries a 00:00 time. Until the user enters an hour, code "O" is therefore
        ' refused in txtKod_Validated.
        txtDatum_Od.Value = Date.Today
        txtDatum_Do.Value = Date.Today

        txtSifra_Rab.VoForma = Me
    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return 400
    End Function

    Protected Overrides Sub OdPocetok()
        ' The object is reset before the refresh. The handler copies only Datum_Do, Kod, Koef and
        ' Komentar, so the worker code and start date stay as they are on screen.
        MojEvPrisut.Odnovo()
        MoiEvPrisutnost_DodeliOdObj()
        If txtSifra_Rab.Visible And txtSifra_Rab.Enabled Then Me.ActiveControl = txtSifra_Rab
    End Sub
    Private Sub MoiEvPrisutnost_DodeliOdObj() Handles MojEvPrisut.DodeliOdObj
        With MojEvPrisut
            txtDatum_Do.Value = .Datum_Do
            txtkod.Text = .Kod
            txtkoef.Text = Konv.ObjVoStr(.Koef)
            txtKomentar.Text = .Komentar
        End With
    End Sub
    Private Sub txtSifra_rab_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSifra_Rab.Validated
        MojEvPrisut.Sifra_rab = txtSifra_Rab.Text
    End Sub
    Private Sub txtKod_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtkod.Validated
        ' Code "O" needs real times. For example, a start at 08:00 with an end at 00:00 shows the
        ' VnCasOdDo message, and Kod is not stored, so the object keeps its previous code. Any
        ' time in the midnight hour, such as 00:30, is refused as well.
        If txtkod.Text = "O" Then
            If txtDatum_Od.Value.Hour = 0 Or txtDatum_Do.Value.Hour = 0 Then
                Msg.Por("VnCasOdDo")
            Else
                MojEvPrisut.Kod = txtkod.Text
            End If
        Else
            MojEvPrisut.Kod = txtkod.Text
        End If

    End Sub
    Private Sub txtKomentar_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKomentar.Validated
        MojEvPrisut.Komentar = txtKomentar.Text
    End Sub
    Private Sub txtKoef_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtkoef.Validated
        MojEvPrisut.Koef = Konv.ObjVoDec(txtkoef.Text)
    End Sub
    Private Sub txtDatum_Od_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDatum_Od.Validated
        MojEvPrisut.Datum_Od = txtDatum_Od.Value
    End Sub
    Private Sub txtDatum_Do_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDatum_Do.Validated
        MojEvPrisut.Datum_Do = txtDatum_Do.Value
        ' The duplicate check runs only after the end date is committed, so it sees both dates.
        ProveriPrethStatus()
    End Sub

    Protected Overrides Function DefMeniLevo() As String()
        Dim MeniPocetok() As String
        ' The array is never assigned, so Nothing is returned.
        Return MeniPocetok
    End Function


    ''' <summary>
    ''' Asks pl_ProveriPrethPrisutnovst whether the worker already has an entry for the period. An
    ''' output of "D" warns the user and sends focus back to the worker code. A blank worker code
    ''' skips the check. On an exception, the error is shown and the method returns without any
    ''' warning.
    ''' </summary>
    Private Sub ProveriPrethStatus()
        If txtSifra_Rab.Text.Trim <> "" Then
            Dim cmd As New SqlCommand
            Dim sGlIma As String
            Try
                With cmd
                    .Connection = cn
                    .CommandType = CommandType.StoredProcedure
                    .CommandText = "pl_ProveriPrethPrisutnovst"
                    .Parameters.Clear()
                    .Parameters.Add(New SqlParameter("@Sifra_Rab", Konv.ObjVoInt(txtSifra_Rab.Text)))
                    ' The dates are read from the controls' Text, not Value, and are converted
                    ' with Konv.ObjVoDate.
                    .Parameters.Add(New SqlParameter("@Datum_OD", Konv.ObjVoDate(txtDatum_Od.Text)))
                    .Parameters.Add(New SqlParameter("@Datum_Do", Konv.ObjVoDate(txtDatum_Do.Text)))
                    .Parameters.Add(New SqlParameter("@GoIma", SqlDbType.Char, 1))
                    .Parameters("@GoIma").Direction = ParameterDirection.Output
                    .Parameters("@GoIma").Value = ""

                    .ExecuteNonQuery()
                    sGlIma = Konv.ObjVoStr(.Parameters("@GoIma").Value)
                End With

            Catch ex As Exception

                MsgBox((ex.Message & ex.Source) + ex.GetBaseException().ToString())
                Exit Sub
            End Try

            If sGlIma = "D" Then
                MsgBox("Za rabotnikot veke ima vneseno zapis za toj period")
                ActiveControl = txtSifra_Rab
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds an end time by adding Cas hours, Minuti minutes and Sekundi seconds to the start
    ''' date's midnight. It passes the start and that end time as "yyyy-MM-dd HH:mm:ss" strings and
    ''' receives a SmallDateTime output.
    ''' </summary>
    Private Sub ProveriNadminatiRabotniCasovi(ByVal Cas As Integer, ByVal Minuti As Integer, ByVal Sekundi As Integer)
        If txtSifra_Rab.Text.Trim <> "" Then

            Dim cmd As New SqlCommand


            Dim saktDatPriOd As String = txtDatum_Od.Value.ToString("yyyy-MM-dd HH:mm:ss")

            ' .Date drops the time of day, so the offset counts from midnight. For example, Cas=8,
            ' Minuti=30, Sekundi=0 gives 08:30:00 on the start day, whatever start time was
            ' entered.
            Dim saktDatVeDo As String = Konv.ObjVoDateTime(DateAdd(DateInterval.Second, Sekundi, DateAdd(DateInterval.Minute, Minuti, DateAdd(DateInterval.Hour, Cas, Konv.ObjVoDate(txtDatum_Od.Text).Date)))).ToString("yyyy-MM-dd HH:mm:ss")

            Dim sNajnovdatum As String

            Try


                With cmd

                    .Connection = cn
                    .CommandType = CommandType.StoredProcedure
                    .CommandText = "pl_ProveriZaNadminatiCasovi"
                    .Parameters.Clear()
                    .Parameters.Add(New SqlParameter("@Sifra_Rab", Konv.ObjVoInt(txtSifra_Rab.Text)))
                    .Parameters.Add(New SqlParameter("@Datum_Od", saktDatPriOd))
                    .Parameters.Add(New SqlParameter("@VremeDo", saktDatVeDo))
                    .Parameters.Add(New SqlParameter("@Datum_Do", SqlDbType.SmallDateTime))
                    .Parameters("@Datum_Do").Direction = ParameterDirection.Output
                    .Parameters("@Datum_Do").Value = ""

                    .ExecuteNonQuery()

                    sNajnovdatum = Konv.ObjVoStr(.Parameters("@Datum_Do").Value)

                End With

            Catch ex As Exception

                MsgBox((ex.Message & ex.Source) + ex.GetBaseException().ToString())
                Exit Sub
            End Try

            ' A non-empty result means the procedure found a later end date.
            If sNajnovdatum <> "" Then

                'ima pronajden nov datum do za toj period na trebanje, so sto treba da go vnese korisnikot
                txtDatum_Do.Value = Konv.ObjVoDate(sNajnovdatum)
                ' The start then moves to the computed end time, so the next entry begins where
                ' the allowed hours ended.
                txtDatum_Od.Value = Konv.ObjVoDate(saktDatVeDo)
            End If
        End If

    End Sub
End Class
