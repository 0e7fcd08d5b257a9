''' <summary>
''' Collects one year-month's payroll parameters (monthly hours, average monthly wage, a PIO base
''' and contribution percentages) and saves them with the stored procedure pl_ZacuvajPodMesSITE
''' inside a transaction on the shared connection cn. The percentage boxes are filled from
''' LorriBex.Procenti at load and again each time the year-month field is validated. Leaving the
''' average wage writes half of it into the PIO base, and entering the hours field derives hours
''' from the working days of the typed month. After each save attempt, every field except year-month
''' is emptied and focus returns there, ready for the next month.
''' </summary>
Public Class ObrPodMes
    ''' <summary>
    ''' Shared by the year-month box, which gets it in its constructor, and attached to this form in
    ''' NacrtajEkran before any field is laid out.
    ''' </summary>
    Private GreskaProv As New ErrorProvider

#Region " Vo dizajn "
    Private lblGodMes, lblSati_Mes, lblMin_Plata, lblMin_Plata_PIO, lblMesProsPlata As New Label
    Private WithEvents txtGodMes As New txtGodinaMesec(GreskaProv)
    Private WithEvents txtSati_Mes As New NumTextBox
    Private WithEvents txtMin_Plata As New NumTextBox
    Private WithEvents txtMesProsPlata As New NumTextBox
    Private WithEvents txtMin_Plata_PIO As New NumTextBox
    Private lblProc_PD1, lblProc_PD2, lblProc_PD3, lblProc_PIO, lblProc_ZDR, lblProc_Vrab, lblProc_Vodost As New Label
    Private lblProc_DopolZdr, lblProc_StopKom As New Label
    Private WithEvents txtProc_PD1, txtProc_PD2, txtProc_PD3, txtProc_PIO, txtProc_ZDR, txtProc_Vrab, txtProc_Vodost As New NumTextBox
    Private WithEvents txtProc_DopolZdr, txtProc_StopKom As New NumTextBox


#End Region

    Dim sPoraka As String = ""

    Public Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)
        InitializeComponent()
    End Sub

#Region " Naslediti od obr_opsti "
    Protected Overrides Function ImeObrabotka() As String
        ImeObrabotka = ""
    End Function

    Protected Overrides Function ImaDodOpc() As Boolean
        ImaDodOpc = True
    End Function

    ''' <summary>
    ''' Fields are placed in the order of the DodPoleMe calls, between NovBezGroup and
    ''' ZavrsiNovBezGroup. The PD2 and PD3 boxes are never placed, so their text comes only from
    ''' ZemiProcentiOdKonfig.
    ''' </summary>
    Protected Overrides Sub NacrtajEkran()

        'Set Parent Form for the ErrorProvider
        GreskaProv.ContainerControl = Me

        'Osnovni ovde imaat se mislat vo fajlot ObrOsn.vb
        OpstiPodatociForma("", 380, LorriBex.fontTekNum, 9, 880)
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)

        NovBezGroup()

        NadoluTekMe(0.2)

        DodPoleMe("m-godmes", 7, lblGodMes, txtGodMes)
        DodPoleMe("m-satimes", 5, lblSati_Mes, txtSati_Mes)
        DodPoleMe("m-mesprospl", 5, lblMesProsPlata, txtMesProsPlata)
        ' For "KS" only year-month, hours and average wage are placed. IzvrsiObrabotka still reads
        ' every other box's text.
        If TekParam.Drzava <> "KS" Then
            DodPoleMe("m-minpl_pio", 5, lblMin_Plata_PIO, txtMin_Plata_PIO)

            DodPoleMe("proc-pd1", 5, lblProc_PD1, txtProc_PD1)
            DodPoleMe("proc-pio", 5, lblProc_PIO, txtProc_PIO)
            DodPoleMe("proc-zdr", 5, lblProc_ZDR, txtProc_ZDR)
            DodPoleMe("proc-vrab", 5, lblProc_Vrab, txtProc_Vrab)
            DodPoleMe("proc-vodost", 5, lblProc_Vodost, txtProc_Vodost)
            DodPoleMe("proc-profzab", 5, lblProc_DopolZdr, txtProc_DopolZdr)
            DodPoleMe("proc-stopkom", 5, lblProc_StopKom, txtProc_StopKom)
        End If

        ZavrsiNovBezGroup()

    End Sub

    Protected Overrides Sub DrugoLoad()
        txtGodMes.Font = New System.Drawing.Font(LorriBex.fontTekNum, LorriBex.fontGol)

        TekstPoraki.Height = 50

        ' Without this call the percentage boxes would open empty, and Konv.ObjVoDec would convert
        ' that empty text for the save.
        ZemiProcentiOdKonfig()

    End Sub

    ''' <summary>
    ''' Overwrites all nine percentage boxes with the configured values, discarding anything typed
    ''' into them. OdNovo is not read.
    ''' </summary>
    Private Sub ZemiProcentiOdKonfig(Optional ByVal OdNovo As Boolean = False)
        txtProc_PD1.Text = LorriBex.Procenti.Proc_PD1.ToString
        txtProc_PD2.Text = LorriBex.Procenti.Proc_PD2.ToString
        txtProc_PD3.Text = LorriBex.Procenti.Proc_PD3.ToString
        txtProc_PIO.Text = LorriBex.Procenti.Proc_PIO.ToString
        txtProc_ZDR.Text = LorriBex.Procenti.Proc_ZDR.ToString
        txtProc_Vrab.Text = LorriBex.Procenti.Proc_VRAB.ToString
        txtProc_Vodost.Text = LorriBex.Procenti.Proc_Vodost.ToString
        txtProc_DopolZdr.Text = LorriBex.Procenti.Proc_DopolZdr.ToString
        txtProc_StopKom.Text = LorriBex.Procenti.Proc_StopKom.ToString
    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        TocnaVisina = 500
    End Function

    ''' <summary>
    ''' Runs only when Proveri passes. The clearing at the end runs after both success and failure,
    ''' so a failed month must be retyped.
    ''' </summary>
    Protected Overrides Sub IzvrsiObrabotka()
        Dim cmAzur As New SqlClient.SqlCommand
        Dim tranPodMes As SqlClient.SqlTransaction

        TekstPoraki.Text = ""

        'Добро но прво ќе ги ставам овие проверки 
        If Proveri() = False Then
            MsgBox("Nedefiniran")
            Exit Sub
        End If

        Try
            ' Commit runs only after ExecuteNonQuery returns without an exception. Any exception
            ' skips to the Catch, so "Gotovo " appears only on a committed save.
            tranPodMes = cn.BeginTransaction()
            With cmAzur
                .Connection = cn
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_ZacuvajPodMesSITE"
                .Transaction = tranPodMes
                .Parameters.Clear()
                ' The first four values are passed as raw text, while the percentages are
                ' converted to decimals before binding.
                .Parameters.Add(New SqlClient.SqlParameter("@GodMes", txtGodMes.Text))
                .Parameters.Add(New SqlClient.SqlParameter("@Sati_Mes", txtSati_Mes.Text))
                .Parameters.Add(New SqlClient.SqlParameter("@MesProsPlata", txtMesProsPlata.Text))
                .Parameters.Add(New SqlClient.SqlParameter("@Min_Plata_PIO", txtMin_Plata_PIO.Text))
                .Parameters.Add(New SqlClient.SqlParameter("@Proc_PD1", Konv.ObjVoDec(txtProc_PD1.Text)))
                .Parameters.Add(New SqlClient.SqlParameter("@Proc_PD2", Konv.ObjVoDec(txtProc_PD2.Text)))
                .Parameters.Add(New SqlClient.SqlParameter("@Proc_PD3", Konv.ObjVoDec(txtProc_PD3.Text)))
                .Parameters.Add(New SqlClient.SqlParameter("@Proc_PIO", Konv.ObjVoDec(txtProc_PIO.Text)))
                .Parameters.Add(New SqlClient.SqlParameter("@Proc_ZDR", Konv.ObjVoDec(txtProc_ZDR.Text)))
                .Parameters.Add(New SqlClient.SqlParameter("@Proc_Vrab", Konv.ObjVoDec(txtProc_Vrab.Text)))
                .Parameters.Add(New SqlClient.SqlParameter("@Proc_Vodostop", Konv.ObjVoDec(txtProc_Vodost.Text)))
                .Parameters.Add(New SqlClient.SqlParameter("@Proc_DopolZdr", Konv.ObjVoDec(txtProc_DopolZdr.Text)))
                .Parameters.Add(New SqlClient.SqlParameter("@Proc_Komora_RM", Konv.ObjVoDec(txtProc_StopKom.Text)))
                .ExecuteNonQuery()
                tranPodMes.Commit()
                TekstPoraki.Text &= "Gotovo "
            End With
        Catch exc As Exception
            ' The Connection check skips Rollback when the transaction is already finished, since
            ' a committed or rolled-back SqlTransaction reports a null Connection. The message
            ' area turns red and shows the exception text.
            If tranPodMes IsNot Nothing AndAlso tranPodMes.Connection IsNot Nothing Then tranPodMes.Rollback()
            TekstPoraki.Text = "Neuspesno"
            TekstPoraki.BackColor = Drawing.Color.Red
            TekstPoraki.ForeColor = Drawing.Color.Black
            MessageBox.Show(exc.Message)
        End Try

        ' Year-month is kept and refocused. Once it is validated again, the percentages are
        ' reloaded from configuration, while hours and wage must be re-entered.
        Me.txtSati_Mes.Text = ""
        Me.txtMesProsPlata.Text = ""
        Me.txtMin_Plata_PIO.Text = ""

        Me.txtProc_PD1.Text = ""
        Me.txtProc_PD2.Text = ""
        Me.txtProc_PD3.Text = ""
        txtProc_PIO.Text = ""
        txtProc_ZDR.Text = ""
        txtProc_Vrab.Text = ""
        txtProc_Vodost.Text = ""
        txtProc_DopolZdr.Text = ""
        txtProc_StopKom.Text = ""


        Me.ActiveControl = txtGodMes
    End Sub

#End Region
    ''' <summary>
    ''' Returns False when any of year-month, hours, average wage or PIO base is empty text. A space
    ''' passes, and content is not checked.
    ''' </summary>
    Private Function Proveri() As Boolean
        If txtGodMes.Text = "" OrElse _
           txtSati_Mes.Text = "" OrElse _
           txtMesProsPlata.Text = "" OrElse _
           txtMin_Plata_PIO.Text = "" Then Return False

        Return True

    End Function

    Protected Overrides Sub NaknPoPotv()
        Me.ActiveControl = txtGodMes
    End Sub

    ''' <summary>
    ''' Entering the hours field always replaces its text with working days times 8. For example, 22
    ''' working days give 176. An empty or unparseable year-month leaves the field as it is.
    ''' </summary>
    Private Sub txtSati_Mes_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSati_Mes.Enter
        Dim GodMes As DateTime
        If Not DateTime.TryParse(txtGodMes.Text, GodMes) Then Return
        Dim iBrdenovi As Integer = RabotniDenovi(GodMes)
        Dim iSati As Integer = iBrdenovi * 8
        txtSati_Mes.Text = Konv.ObjVoStr(iSati)

    End Sub

    ''' <summary>
    ''' Every time year-month is validated, the percentage boxes are reset to configuration values,
    ''' so edits must be made after the year-month is set.
    ''' </summary>
    Private Sub txtgodmes_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGodMes.Validated
        Dim Izlez As String = txtGodMes.Text.Trim

        ZemiProcentiOdKonfig()


    End Sub

    Private Sub txtSati_Mes_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSati_Mes.Validated

        Dim Izlaz As Integer = Konv.ObjVoInt(txtSati_Mes.Text)


    End Sub

    Private Sub txtMesProsPlata_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMesProsPlata.Validated
        ' Sets the PIO base to half the average wage, rounded to a whole number with Math.Round's
        ' default to-even rule. For example, 45000 gives 22500 and 12345 gives 6172 (6172.5 rounds
        ' to the even neighbour). Any value typed into the PIO base earlier is replaced.
        txtMin_Plata_PIO.Text = Konv.ObjVoStr(Math.Round(CDbl(Konv.ObjVoDec(txtMesProsPlata.Text)) * 0.5))

        Dim izlez As Decimal = Konv.ObjVoDec(txtMesProsPlata.Text)

    End Sub

    Private Sub txtMin_Plata_PIO_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMin_Plata_PIO.Validated
        Dim izlez As Decimal = Konv.ObjVoDec(txtMin_Plata_PIO.Text)
    End Sub

    Private Sub txtProc_PD1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProc_PD1.Validated
        Dim izlaz As Decimal = Konv.ObjVoDec(txtProc_PD1.Text)
    End Sub

    Private Sub txtProc_PD2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProc_PD2.Validated
        Dim izlaz As Decimal = Konv.ObjVoDec(txtProc_PD2.Text)

    End Sub

    Private Sub txtProc_PD3_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProc_PD3.Validated
        Dim izlaz As Decimal = Konv.ObjVoDec(txtProc_PD3.Text)
    End Sub

    Private Sub txtProc_PIO_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProc_PIO.Validated
        Dim izlaz As Decimal = Konv.ObjVoDec(txtProc_PIO.Text)
    End Sub

    Private Sub txtProc_ZDR_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProc_ZDR.Validated
        Dim izlaz As Decimal = Konv.ObjVoDec(txtProc_ZDR.Text)
    End Sub

    Private Sub txtProc_Vrab_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProc_Vrab.Validated
        Dim izlaz As Decimal = Konv.ObjVoDec(txtProc_Vrab.Text)
    End Sub

    Private Sub txtProc_Vodost_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProc_Vodost.Validated
        Dim izlaz As Decimal = Konv.ObjVoDec(txtProc_Vodost.Text)
    End Sub

    Private Sub txtProc_DopolZdr_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProc_DopolZdr.Validated
        Dim izlaz As Decimal = Konv.ObjVoDec(txtProc_DopolZdr.Text)

    End Sub

    Private Sub txtProc_StopKom_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProc_StopKom.Validated
        Dim izlaz As Decimal = Konv.ObjVoDec(txtProc_StopKom.Text)

    End Sub

    Protected Overrides Function DefMeniLevo() As String()
        Return Nothing
    End Function
End Class
