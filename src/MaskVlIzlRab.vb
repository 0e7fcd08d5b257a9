' Records a time entry for the code typed into txtSifra_Rab. It reads the newest VlezIzlezRab row
' for that code, compares it with the server clock and picks the next Kod letter, then fills
' MojVlIzlRab with the code, the letter and bSoUred. Leaving the code field calls PotvrdiBezClick
' from the base form while the object is still DefiniranNov. OdPocetok then reports the outcome
' through SostObj and resets the object for the next entry.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Threading
Imports System.Timers

Public Class MaskVlIzlRab
    Inherits MaskOpst
    ''' <summary>
    ''' Same object handed to the base constructor, held here with its own type so its fields and
    ''' DodeliOdObj event can be reached.
    ''' </summary>
    Private WithEvents MojVlIzlRab As BazaVlezIzlezRab
    ''' <summary>
    ''' Interval is 10000 ms; DrugoProveriAkc switches it off while the repeat-entry message is
    ''' shown and back on afterwards.
    ''' </summary>
    Private WithEvents bTimer As System.Timers.Timer = New System.Timers.Timer(10000)
    ''' <summary>
    ''' Timestamp written to Datum: system time on load, then the server's GetDate() whenever a
    ''' previous row is found.
    ''' </summary>
    Private bSega As Date
    ''' <summary>
    ''' Вo овој променлива чуваме дали веќе е ублажен проблемот со подлабоките вметнувања
    ''' </summary>
    Private bPocniRasireno As Boolean = False, bUblProblSP As Boolean = False
    ''' <summary>
    ''' "N" after each OdPocetok and "D" after Ctrl+B, so the flag lasts for one entry; copied into
    ''' So_Ured.
    ''' </summary>
    Private bSoUred As String

    Public Sub New(ByVal LokObj As BazaVlezIzlezRab, ByVal AktMoznost As String)
        MyBase.New(LokObj, AktMoznost)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        MojVlIzlRab = LokObj
    End Sub

    ''' <summary>
    ''' Both pictures sit at fixed pixel points side by side, 50 by 50, outside the group.
    ''' </summary>
    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("meni-obj", 550, LorriBex.fontTekNum, 9)
        SetirajParamForma(LorriBex.TipoviMaski.Sredna)

        NadoluTekMe(1)
        NovGroup(grboxOsn)
        DodPoleOpis("m-sifrab", 6, lblSifra_Rab, txtSifra_Rab, lblImeRab, 30)
        NadoluTekMe(1)
        DodLabela("prazen", lblDat)
        DodPole("m-datvre", 16, lblDatum, txtDatum)
        NadoluTekMe(1)
        ZavrsiGroup(620)
        NadoluTekMe(1)

        DodLabelaMe("prazen", lblPoraka)
        picOK.Location = New System.Drawing.Point(50, 250)
        picOK.Size = New System.Drawing.Size(50, 50)
        picOK.BackColor = Color.WhiteSmoke
        Controls.Add(picOK)
        picNOK.Location = New System.Drawing.Point(150, 250)
        picNOK.Size = New System.Drawing.Size(50, 50)
        Controls.Add(picNOK)
        txtSifra_Rab.DelOdKluc = True
        txtDatum.DelOdKluc = True

    End Sub

    Protected Overrides Sub DrugoLoad()
        lblImeRab.Font = New Font(LorriBex.fontTekLat, 12)
        txtDatum.Font = New Font(LorriBex.fontTekLat, 12)

        ' If DajSistemskoVreme returns False, the local clock is used instead.
        If Not UnvFunkcii.DajSistemskoVreme(bSega) Then bSega = Date.Now
        txtDatum.Value = bSega
        lblPoraka.Font = New Font(LorriBex.fontTekLat, 14)
        lblPoraka.ForeColor = Color.DarkBlue
        lblPoraka.Width += 300
        lblPoraka.Left += 10
        lblPoraka.TextAlign = ContentAlignment.TopCenter
        picOK.Visible = False : picNOK.Visible = False

        bTimer.Enabled = True
        ActiveControl = txtSifra_Rab
        txtSifra_Rab.VoForma = Me
        lblDat.Text = Konv.ObjVoStr(Date.Today.ToShortDateString)
        lblDat.Font = New Font(LorriBex.fontTekLat, 14)
        lblDat.ForeColor = Color.DarkBlue
        lblDat.Width += 300
        lblDat.Left += 10
        lblPoraka.TextAlign = ContentAlignment.TopCenter
        ' The code field is typed into only when DaliRabPL is "P"; otherwise it stays read-only
        ' until Ctrl+B unlocks it.
        If Zemi.DaliRabPL = "P" Then
            txtSifra_Rab.ReadOnly = False
        Else
            txtSifra_Rab.ReadOnly = True
        End If
        Me.WindowState = FormWindowState.Maximized
    End Sub
    ''' <summary>
    ''' Ја враќа точната висина на формата
    ''' </summary>
    Protected Overrides Function TocnaVisina() As Integer
        Return 400
    End Function

    ''' <summary>
    ''' SostObj must be read before Odnovo resets the object. DefiniranOdBaza shows "vneseno" with
    ''' picOK, DefiniranNov shows "nevneseno" with picNOK, and any other state leaves the previous
    ''' message.
    ''' </summary>
    Protected Overrides Sub OdPocetok()
        If MojVlIzlRab.SostObj = SostDataObj.DefiniranOdBaza Then
            lblPoraka.Text = resTek.GetString("vneseno")
            picOK.Visible = True : picNOK.Visible = False
        ElseIf MojVlIzlRab.SostObj = SostDataObj.DefiniranNov Then
            lblPoraka.Text = resTek.GetString("nevneseno")
            picOK.Visible = False : picNOK.Visible = True
        End If
        MojVlIzlRab.Odnovo()
        txtSifra_Rab.Text = ""
        bSoUred = "N"
        MojVlIzlRab_DodeliOdObj()
        If txtSifra_Rab.Visible And txtSifra_Rab.Enabled Then
            ActiveControl = txtSifra_Rab
        End If

        If Zemi.DaliRabPL = "P" Then
            txtSifra_Rab.ReadOnly = False
        Else
            txtSifra_Rab.ReadOnly = True
        End If

    End Sub

    Private Sub MojVlIzlRab_DodeliOdObj() Handles MojVlIzlRab.DodeliOdObj

    End Sub

    ''' <summary>
    ''' Returns True once MojVlIzlRab is filled. Returns False for an entry within two minutes of
    ''' the last one, or on any exception, whose text is shown in a message box.
    ''' </summary>
    Protected Overrides Function DrugoProveriAkc() As Boolean
        Dim gDatum As Date, gKod As String
        Dim sSoOdg As String = ""
        Dim bImaZap As Boolean = False
        Dim cmd As New SqlCommand
        Dim vReader As SqlDataReader
        Try
            With cmd
                .Connection = cn
                ' Only rows dated before the server time count, and the same query returns
                ' GetDate() so every difference is measured on the server clock.
                .CommandText = "SELECT TOP 1 Datum, Kod, GetDate() as Sega FROM VlezIzlezRab WHERE Sifra_Rab=@Sifra_Rab AND Datum < GetDate() ORDER BY Datum DESC"
                .Parameters.AddWithValue("@Sifra_Rab", txtSifra_Rab.Text)
                vReader = .ExecuteReader
            End With
            With vReader
                If .Read Then
                    bImaZap = True
                    gDatum = Convert.ToDateTime(.Item("Datum"))
                    gKod = Konv.ObjVoStr(.Item("Kod")).ToUpper
                    ' bSega takes the server time when a row is read; for a worker with no record it
                    ' is read again after the reader is closed.
                    bSega = Konv.ObjVoDate(.Item("Sega"))
                End If
                .Close()
            End With
            If Not bImaZap Then
                If Not UnvFunkcii.DajSistemskoVreme(bSega) Then bSega = Date.Now
            End If
            ' Keeps the first ten characters of the date text, which assumes the short date comes
            ' first.
            lblDat.Text = Konv.ObjVoStr(bSega).Substring(0, 10)
            MojVlIzlRab.Datum = bSega
            If bImaZap Then
                Dim DeltaVkMin As Long = 0
                DeltaVkMin = DateDiff(DateInterval.Minute, gDatum, bSega)
                ' Example: last row 08:00, server time 08:01, difference 1 minute, so the entry is
                ' refused and the field cleared.
                If Math.Abs(DeltaVkMin) <= 2 Then
                    bTimer.Enabled = False
                    Msg.Por("RabPrijaven")
                    ActiveControl = txtSifra_Rab
                    txtSifra_Rab.Text = ""
                    lblPoraka.Text = resTek.GetString("nevneseno")
                    picOK.Visible = False : picNOK.Visible = True
                    bTimer.Enabled = True
                    Return False

                ElseIf gKod = "I" OrElse gKod = "S" OrElse gKod = "P" Then
                    If DeltaVkMin > 10 * 60 Then
                        sSoOdg = "D"
                    Else
                        sSoOdg = "V"
                    End If
                Else
                    If gKod = "Z" Then
                        sSoOdg = "D"
                    ElseIf gKod = "D" Then
                        ' After "D": strictly between 300 and 600 minutes gives "Z", above 600
                        ' gives "D", and anything else, including exactly 600, gives "I" and shows
                        ' the extra code fields.
                        If DeltaVkMin > 5 * 60 AndAlso DeltaVkMin < 10 * 60 Then
                            sSoOdg = "Z"
                        Else
                            If DeltaVkMin > 10 * 60 Then
                                sSoOdg = "D"
                            Else
                                sSoOdg = "I"
                                lblKod1.Visible = True : txtkod1.Visible = True : lblOpisKod.Visible = True
                                txtkod1.TabStop = True
                            End If
                        End If
                    ElseIf gKod = "V" Then
                        ' After "V" the window is measured from the newest "D" row instead. If
                        ' there is none, ExecuteScalar returns Nothing, Convert.ToDateTime gives
                        ' DateTime.MinValue, and the window test fails.
                        Dim ComPom As New SqlCommand("SELECT TOP 1 Datum FROM VlezIzlezRab WHERE Sifra_Rab=@Sifra_Rab AND Kod='D' AND Datum < GetDate() ORDER BY Datum DESC", cn)
                        ComPom.Parameters.AddWithValue("@Sifra_Rab", txtSifra_Rab.Text)
                        Dim gDatumPom As Date = Convert.ToDateTime(ComPom.ExecuteScalar)
                        Dim DeltaVkMinPom As Long = 0
                        DeltaVkMinPom = DateDiff(DateInterval.Minute, gDatumPom, bSega)
                        If DeltaVkMinPom > 5 * 60 AndAlso DeltaVkMinPom < 10 * 60 Then
                            sSoOdg = "Z"
                        Else
                            ' Outside that window the difference from the "V" row decides: above
                            ' 840 minutes gives "D", otherwise "I".
                            If DeltaVkMin > 14 * 60 Then
                                sSoOdg = "D"
                            Else
                                sSoOdg = "I"

                            End If
                        End If
                    Else
                        ' Any other earlier letter: more than 300 minutes gives "D", otherwise
                        ' "Z".
                        If DeltaVkMin > 5 * 60 Then
                            sSoOdg = "D"
                        Else
                            sSoOdg = "Z"
                        End If
                    End If
                End If
            Else
                ' A code with no earlier row always starts with "D".
                sSoOdg = "D"
            End If
            ' Only an "I" result is refined when DaliSaem is "D". Latin or Cyrillic S or P typed
            ' in the dialog turns it into "S" or "P"; any other input keeps "I".
            If TekParam.ZemiStr("DaliSaem") = "D" And sSoOdg = "I" Then
                Dim frmLok As New PrasZostoIzlez("a-qwe")
                frmLok.ShowDialog()
                If frmLok.txtkod.Text = "S" Or frmLok.txtkod.Text = "С" Then
                    sSoOdg = "S"
                ElseIf frmLok.txtkod.Text = "P" Or frmLok.txtkod.Text = "П" Then
                    sSoOdg = "P"
                End If
                frmLok.Dispose()
            End If
            MojVlIzlRab.Odnovo()
            With MojVlIzlRab
                .Sifra_Rab = txtSifra_Rab.Text
                .Kod = sSoOdg
                .So_Ured = bSoUred
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return False
        End Try
        Return True
    End Function

    Private Sub txtKod_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKod.Validated
        ' Copies whatever was typed, without checking it against the letters chosen above.
        MojVlIzlRab.Kod = txtKod.Text
    End Sub

    Private Sub txtSifra_Rab_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSifra_Rab.Validated
        ' Leaving the field while the object is still new confirms it at once, so no button press
        ' is needed.
        MojVlIzlRab.Datum = bSega
        MojVlIzlRab.Sifra_Rab = txtSifra_Rab.Text
        If MojVlIzlRab.SostObj = SostDataObj.DefiniranNov Then
            PotvrdiBezClick()
        End If

    End Sub

    Private Sub MaskVlIzlRab_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Ctrl+B clears and unlocks the field, restarts the timer and marks the next entry with
        ' "D" in bSoUred; Enter locks it again.
        If e.KeyCode = Keys.B AndAlso e.Control Then
            txtSifra_Rab.ReadOnly = False : txtSifra_Rab.Text = ""
            bTimer.Enabled = True
            txtSifra_Rab.Focus()
            bSoUred = "D"
            e.Handled = True
        ElseIf e.KeyCode = Keys.Enter Then
            txtSifra_Rab.ReadOnly = True
        End If
    End Sub
    Private Sub bTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles bTimer.Elapsed
    End Sub


End Class
