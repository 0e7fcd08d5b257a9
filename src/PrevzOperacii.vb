''' <summary>
''' Form that copies every menu option returned by MeniDef.DajSiteMoznosti through
''' TekKorisnik.ZacuvajOperacija, saving each with the permission MeniDef.PoDefaultDozvolenaOpcija
''' gives for it. NacrtajEkran builds the controls in code after InitializeComponent. The start
''' button then runs DajOperacii, which drives the per-record progress bar and labels, and passes
''' its UvozRezult to DodajVoStatus, which adds one row to the status list. Both buttons are
''' disabled while a run is in progress. Afterwards exit is re-enabled, and start is re-enabled only
''' if the run did not succeed; the outcome is kept in UspesnoZavrseno.
''' </summary>
Public Class PrevzOperacii

    ''' <summary>
    ''' Holds the summary of one transfer run, filled by DajOperacii and shown as one status row.
    ''' Vreme is the time elapsed from the start of DajOperacii to its end.
    ''' </summary>
    Private Structure UvozRezult
        Friend IzvTabela As String
        Friend KrTabela As String
        Friend Uspeh As Boolean
        Friend VkZapisi As Integer
        Friend PrevZapisi As Integer
        Friend Vreme As TimeSpan
    End Structure

    ''' <summary>
    ''' Counts processed tables for the overall progress bar and is reset to 0 on each start click.
    ''' </summary>
    Private KolkuTabeli As Integer
    Private UspesnoZavrseno As Boolean = False

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        NacrtajEkran()
    End Sub

#Region " Windows Form Designer supported methods "

    Private Sub NacrtajEkran()
        Me.lblPrevzemam = New System.Windows.Forms.Label
        Me.stsTabeli = New System.Windows.Forms.ProgressBar
        Me.stsTekTabela = New System.Windows.Forms.ProgressBar
        Me.cmdPocni = New System.Windows.Forms.Button
        Me.lvwStatus = New System.Windows.Forms.ListView
        Me.lblRecNo = New System.Windows.Forms.Label
        Me.cmdIzlez = New System.Windows.Forms.Button
        Me.DataView1 = New System.Data.DataView
        CType(Me.DataView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblPrevzemam
        '
        Me.lblPrevzemam.Location = New System.Drawing.Point(17, 93)
        Me.lblPrevzemam.Name = "lblPrevzemam"
        Me.lblPrevzemam.Size = New System.Drawing.Size(391, 16)
        Me.lblPrevzemam.TabIndex = 0
        '
        'stsTabeli
        '
        Me.stsTabeli.Cursor = System.Windows.Forms.Cursors.Default
        Me.stsTabeli.Location = New System.Drawing.Point(17, 155)
        Me.stsTabeli.Name = "stsTabeli"
        Me.stsTabeli.Size = New System.Drawing.Size(520, 16)
        Me.stsTabeli.Step = 1
        Me.stsTabeli.TabIndex = 1
        '
        'stsTekTabela
        '
        Me.stsTekTabela.Location = New System.Drawing.Point(17, 127)
        Me.stsTekTabela.Name = "stsTekTabela"
        Me.stsTekTabela.Size = New System.Drawing.Size(520, 16)
        Me.stsTekTabela.Step = 1
        Me.stsTekTabela.TabIndex = 2
        '
        'cmdPocni
        '
        Me.cmdPocni.Location = New System.Drawing.Point(17, 56)
        Me.cmdPocni.Name = "cmdPocni"
        Me.cmdPocni.Size = New System.Drawing.Size(104, 36)
        Me.cmdPocni.TabIndex = 3
        Me.cmdPocni.Text = "Prenesi"
        '
        'lvwStatus
        '
        Me.lvwStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        ' The column order must match the order in which DodajVoStatus adds items. The first
        ' column holds the item text and each later column holds the next sub-item.
        Me.lvwStatus.Columns.Add("R.br", 50, System.Windows.Forms.HorizontalAlignment.Right)
        Me.lvwStatus.Columns.Add("Tabela", 100, System.Windows.Forms.HorizontalAlignment.Left)
        Me.lvwStatus.Columns.Add("Status", 60, System.Windows.Forms.HorizontalAlignment.Left)
        Me.lvwStatus.Columns.Add("Vk.Zapisi", 100, System.Windows.Forms.HorizontalAlignment.Right)
        Me.lvwStatus.Columns.Add("Pren.Zapisi", 100, System.Windows.Forms.HorizontalAlignment.Right)
        Me.lvwStatus.Columns.Add("Traenje", 110, System.Windows.Forms.HorizontalAlignment.Left)
        Me.lvwStatus.FullRowSelect = True
        Me.lvwStatus.GridLines = True
        Me.lvwStatus.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwStatus.Location = New System.Drawing.Point(17, 194)
        Me.lvwStatus.MultiSelect = False
        Me.lvwStatus.Name = "lvwStatus"
        Me.lvwStatus.Size = New System.Drawing.Size(520, 200)
        Me.lvwStatus.TabIndex = 5
        Me.lvwStatus.View = System.Windows.Forms.View.Details
        Me.lvwStatus.Font = New System.Drawing.Font(LorriBex.fontTekNum, 12)
        '
        'lblRecNo
        '
        Me.lblRecNo.Location = New System.Drawing.Point(416, 93)
        Me.lblRecNo.Name = "lblRecNo"
        Me.lblRecNo.Size = New System.Drawing.Size(120, 16)
        Me.lblRecNo.TabIndex = 9
        '
        'cmdIzlez
        '
        Me.cmdIzlez.Location = New System.Drawing.Point(432, 64)
        Me.cmdIzlez.Name = "cmdIzlez"
        Me.cmdIzlez.Size = New System.Drawing.Size(104, 20)
        Me.cmdIzlez.TabIndex = 10
        Me.cmdIzlez.Text = "Izlez"
        '
        'PrevzOperacii
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(600, 407)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdIzlez, Me.lblRecNo, Me.lvwStatus, Me.cmdPocni, Me.stsTekTabela, Me.stsTabeli, Me.lblPrevzemam})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Prenesi gi kon centralnata baza NOVITE OPERACII"
        CType(Me.DataView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

    Private Sub cmdPocni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPocni.Click

        cmdPocni.Enabled = False
        cmdIzlez.Enabled = False
        ' The overall bar's maximum is 2. Its Value goes to 1 before DajOperacii and to 2 after
        ' it, so the bar is half full during the run and full at the end.
        stsTabeli.Maximum = 2

        KolkuTabeli = 0
        ' This stays False if anything throws, including a failure in DajOperacii before its own
        ' Try, so the start button is enabled again for a retry.
        Dim Zavrseno As Boolean

        Try
            Dim VremeVapoc As Date = Now()

            KolkuTabeli += 1
            stsTabeli.Value = KolkuTabeli
            Dim Rez As UvozRezult = DajOperacii()
            DodajVoStatus(Rez)
            stsTabeli.Value = KolkuTabeli + 1
            Zavrseno = Rez.Uspeh


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        ' After a successful run the start button stays disabled, which prevents a second copy of
        ' the same options from this form.
        If Not Zavrseno Then cmdPocni.Enabled = True
        cmdIzlez.Enabled = True
        cmdIzlez.Focus()
        UspesnoZavrseno = Zavrseno

    End Sub

    Private Function DajOperacii() As UvozRezult
        Dim VremeVapoc As Date = Now()

        Dim rez As UvozRezult
        Dim n As Integer

        Dim TabSoOperacii() As String
        Dim PomStr As String
        ' This call and the UBound below sit outside the Try, so an exception here propagates to
        ' the handler in cmdPocni_Click instead of being recorded in the result.
        TabSoOperacii = MeniDef.DajSiteMoznosti()

        rez.IzvTabela = "Operacii"
        rez.Uspeh = True
        ' UBound gives the last index, so an array of 5 options yields 5 records. An empty array
        ' gives -1 + 1 = 0, and the loop below does not run.
        rez.VkZapisi = UBound(TabSoOperacii) + 1
        rez.PrevZapisi = 0

        With stsTekTabela
            .Maximum = rez.VkZapisi
            .Value = 0
        End With

        Try
            If rez.Uspeh Then
                lblPrevzemam.Text = "Prenesuvam Tabela " + rez.IzvTabela + " so " + rez.VkZapisi.ToString + " zapisi."
                For n = 0 To rez.VkZapisi - 1
                    stsTekTabela.Value = n + 1
                    lblRecNo.Text = Str(n + 1)

                    PomStr = TabSoOperacii(n)
                    ' PrevZapisi counts only saves that return True. A False result is not treated
                    ' as an error, so Uspeh can stay True with fewer records transferred than the
                    ' total.
                    If TekKorisnik.ZacuvajOperacija(PomStr, "", MeniDef.PoDefaultDozvolenaOpcija(PomStr)) Then
                        rez.PrevZapisi += 1
                    End If
                    ' This processes pending window messages so the progress bar and labels
                    ' repaint during the loop.
                    Application.DoEvents()
                Next
            Else
                lblPrevzemam.Text = "Ne uspeav da ja otvoram tabelata " + rez.IzvTabela
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            rez.Uspeh = False
        End Try

        rez.Vreme = Now.Subtract(VremeVapoc)
        Return rez
    End Function

    Private Sub cmdIzlez_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIzlez.Click
        Me.Close()
    End Sub

    Private Sub DodajVoStatus(ByVal Rez As UvozRezult)
        ' Static keeps the row counter for the life of this form instance, so successive rows are
        ' numbered 1, 2, 3 and so on.
        Static rbrOper As Integer
        rbrOper += 1
        Dim ovaa As New ListViewItem(rbrOper.ToString)
        lvwStatus.Items.Add(ovaa)
        With ovaa
            .SubItems.Add(Rez.IzvTabela)
            .SubItems.Add(Convert.ToString(IIf(Rez.Uspeh, "Uspeh", "Neuspeh")))
            .SubItems.Add(Rez.VkZapisi.ToString)
            .SubItems.Add(Rez.PrevZapisi.ToString)
            ' TimeSpan.ToString gives hh:mm:ss, followed by fractional seconds when present, so
            ' the first 8 characters keep hours, minutes and seconds; for example,
            ' 00:00:03.1234567 becomes 00:00:03. A run of a day or more gains a day prefix and
            ' would be cut short.
            .SubItems.Add(Rez.Vreme.ToString.Substring(0, 8))

            ' Failed runs get a red background so they stand out from successful rows.
            If Rez.Uspeh Then
                .BackColor = Color.AntiqueWhite
            Else
                .BackColor = Color.Red
            End If
        End With
        Application.DoEvents()
    End Sub

End Class
