' Main MDI window of the application. The constructor builds the UI in a fixed order: left and
' bottom panels, the printer list, the main menu with the menu child form, the toolbar and the
' status bar. It then reports the first regional setting that differs from the expected formats
' and starts a 15-second timer. On each tick the timer checks the server connection and swaps the
' status bar icon only when the state changes. When LogOutMinuti is positive, an activity monitor
' asks the user to log in again after that many idle minutes. The main form closes if the user
' declines.
Option Strict Off
Option Explicit On 
Public Class mdiPrv
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Raised when the menu form asks to change the user; this form only forwards the request.
    ''' </summary>
    Public Event BaraPromenaUser()

    Public pnlLevoPrv As New System.Windows.Forms.Panel
	Public pnlDoluPrv As New System.Windows.Forms.Panel
	Public pnlLogo As New System.Windows.Forms.Panel
    Public staPrv As New System.Windows.Forms.StatusBar
    Public sbpPrv As New System.Windows.Forms.StatusBarPanel
    Public sbpIns As New System.Windows.Forms.StatusBarPanel
    Public sbpIkona As New System.Windows.Forms.StatusBarPanel
    Public sbpServer As New System.Windows.Forms.StatusBarPanel

    ''' <summary>
    ''' Holds a blank entry at index 0 followed by the installed printer names, so printer i sits at
    ''' index i+1.
    ''' </summary>
    Public lstPrinteri As New System.Windows.Forms.ListBox
    Public txtNaslovIzv As New OpstTextBox

    Private WithEvents TRG_Meni As MeniKvadr

    Private mnuGlavnoMeni As New System.Windows.Forms.MainMenu
    Private WithEvents tlbPrv As New System.Windows.Forms.ToolBar

    ''' <summary>
    ''' Read once when the form is constructed; zero or less leaves _am as Nothing, so idle logout
    ''' and its events are off.
    ''' </summary>
    Public LogOutMinuti As Integer = Konv.ObjVoInt(TekParam.ZemiStr("LogOutMinuti"))

    Private WithEvents _am As wPlata5.ActivityMonitor

    ''' <summary>
    ''' Both icons are loaded from files in the PatekaExe folder while the form is being
    ''' constructed.
    ''' </summary>
    Private IkonaPovrzano As New Drawing.Icon(PatekaExe & "Network Drive Connected.ico")
    Private IkonaDiskonektirano As New Drawing.Icon(PatekaExe & "Network Drive Offline.ico")
    Private Enum PovrzanoIkona
        Niedna
        Povrzano
        Diskonektirano
    End Enum
    ''' <summary>
    ''' Remembers the last state shown, so Konekcija touches the panel only on a change; starting at
    ''' Niedna makes the first check always set an icon.
    ''' </summary>
    Private PrethIkona As PovrzanoIkona = PovrzanoIkona.Niedna
    Private WithEvents Trig As System.Windows.Forms.Timer = New System.Windows.Forms.Timer()

    Private Sub Trig_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Trig.Tick
        Konekcija(ImaKon(False))
    End Sub

    Private Sub InitializeTimer()
        ' 15000 ms is 15 seconds; the first check runs only after one full interval, so until then
        ' the server panel shows no icon.
        Trig.Interval = 15000
        Trig.Enabled = True
    End Sub

    ''' <summary>
    ''' Example: calls with True, True, False set the connected icon with empty text, then do
    ''' nothing, then set the offline icon with the problem text.
    ''' </summary>
    Private Sub Konekcija(ByVal Aktivna As Boolean)
        If Aktivna Then
            If PrethIkona <> PovrzanoIkona.Povrzano Then
                sbpServer.Icon = IkonaPovrzano
                sbpServer.Text = ""
                PrethIkona = PovrzanoIkona.Povrzano
            End If

        Else
            If PrethIkona <> PovrzanoIkona.Diskonektirano Then
                sbpServer.Icon = IkonaDiskonektirano
                sbpServer.Text = "Problem so Konekcijata"
                PrethIkona = PovrzanoIkona.Diskonektirano
            End If
        End If

    End Sub

	Public Sub New()
		MyBase.New()

        ' Layout is suspended while the docked controls are added, so the form lays them out once
        ' on ResumeLayout.
        Me.SuspendLayout()

		'This call is required by the Windows Form Designer.
        InitializeComponent()

		'Add any initialization after the InitializeComponent() call
        NacrtajEkran()

        Me.ResumeLayout()

        ' The timer starts last, after the status bar that holds sbpServer has been added to the
        ' form.
        InitializeTimer()

	End Sub

    Private Sub NacrtajEkran()

        ' Example: LogOutMinuti = 10 gives idle after 10 minutes, with a warning at 9.
        If LogOutMinuti > 0 Then
            _am = New ActivityMonitor
            _am.MaxMinutesIdle = LogOutMinuti
            _am.WarningMinutes = LogOutMinuti - 1
        End If

        ' Must exist before NacrtajMeni, which shows it as an MDI child; WithEvents lets Kraj and
        ' PromeniUser reach the handlers below.
        TRG_Meni = New MeniKvadr(TipoviMaski.Gusta)
        If SpecTitle = "" Then
            Me.Text = modPrv.resTek.GetStrRob("mdi-naslov")
        Else
            Me.Text = modPrv.SpecTitle
        End If

        ' The order of Controls.Add calls sets how the docked panels, toolbar and status bar stack
        ' against the edges, so reordering these calls can move them.
        NacrtajPaneli()


        DodajPrinteri()
        NacrtajMeni()
        NacrtajToolBar()
        NacrtajStatusBar()

        ' Runs after NacrtajStatusBar because it writes its message into sbpPrv.
        ProveriRegSettings()

    End Sub

    ''' <summary>
    ''' Appends " - " and the company name only when no special title is set; each call appends it
    ''' again.
    ''' </summary>
    Public Sub SrediNaslov()
        If SpecTitle = "" Then
            If TekParam.ImePret.Trim <> "" Then
                Text = Text & " - " & TekParam.ImePret.Trim
            End If
        End If
    End Sub


    Private Sub DodajPrinteri()

        Try
            pnlDoluPrv.Controls.Add(lstPrinteri)
            pnlDoluPrv.Controls.Add(txtNaslovIzv)
            lstPrinteri.Width = 300
            lstPrinteri.Height = 25
            lstPrinteri.Font = New System.Drawing.Font(LorriBex.fontTekNum, 11)
            txtNaslovIzv.Width = 300
            txtNaslovIzv.Height = 25
            txtNaslovIzv.Font = New System.Drawing.Font(LorriBex.fontTekNum, 11)
            ' Places the title box 10 pixels to the right of the printer list in the same bottom
            ' strip.
            txtNaslovIzv.Left = lstPrinteri.Left + lstPrinteri.Width + 10

            Dim PPrinter As New System.Drawing.Printing.PrintDocument
            Dim i As Integer = 0
            Dim sime As String = ""
            ' The blank first item lets the user pick no printer.
            lstPrinteri.Items.Add(sime)
            For i = 0 To System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1
                sime = System.Drawing.Printing.PrinterSettings.InstalledPrinters.Item(i)
                lstPrinteri.Items.Add(sime)
            Next
            PPrinter = Nothing

        Catch expr As Exception
            ' On failure the message is shown, and controls added before the error stay in the
            ' panel.
            MsgBox(expr.Message)
        End Try

    End Sub

	Private Sub NacrtajPaneli()
        ' Left quick menu (MeniLevo) and the bottom strip with the printer list and report title.
        pnlLevoPrv.Dock = DockStyle.Left
        pnlDoluPrv.Dock = DockStyle.Bottom
        pnlDoluPrv.Height = 30
        ' The left panel starts collapsed; callers widen it later through LevPanelGolemina(True).
        LevPanelGolemina(False)
        Me.Controls.AddRange(New Control() {pnlLevoPrv, pnlDoluPrv})
    End Sub
    ''' <summary>
    ''' Zero width when the left menu is inactive or a narrow panel is asked for; a wide panel is
    ''' 110 px at 800x600 and 150 px otherwise. With Dock Left the height has no effect.
    ''' </summary>
    Public Sub LevPanelGolemina(ByVal DaliSiroka As Boolean)
        If Not MeniLevo.LevoAktivno Then
            pnlLevoPrv.Size = New System.Drawing.Size(0, 5)
        Else
            If DaliSiroka Then
                If EkranParam.TekRezolucija = EkranParam.Rezolucija.r_800_600 Then
                    pnlLevoPrv.Size = New System.Drawing.Size(110, 100)
                Else
                    pnlLevoPrv.Size = New System.Drawing.Size(150, 100)
                End If
            Else
                pnlLevoPrv.Size = New System.Drawing.Size(0, 5)
            End If
        End If

    End Sub

    Private Sub NacrtajMeni()
        Me.Menu = mnuGlavnoMeni
        Call MeniNacrtaj(Me)
        With TRG_Meni
            .MdiParent = Me
            .Show()
        End With
    End Sub


    Private Sub NacrtajToolBar()
        Call MeniToolBar.NacrtajToolBar(tlbPrv)
        ' When MeniProdDali is "D", the toolbar is filled but never added to the form.
        If Zemi.MeniProdDali = "D" Then
        Else
            Me.Controls.Add(tlbPrv)
        End If

    End Sub

    Private Sub NacrtajStatusBar()

        sbpPrv.BorderStyle = StatusBarPanelBorderStyle.Sunken
        sbpPrv.Width = 500
        sbpIns.BorderStyle = StatusBarPanelBorderStyle.None
        sbpIns.Width = 200
        sbpServer.BorderStyle = StatusBarPanelBorderStyle.Sunken
        sbpServer.Width = 150

        ' Panels appear left to right in Add order: message (500), blank (200), server status
        ' (150).
        staPrv.Panels.Add(sbpPrv)
        staPrv.Panels.Add(sbpIns)
        staPrv.Panels.Add(sbpServer)
        staPrv.ShowPanels = True
        Me.Controls.Add(staPrv)

    End Sub

    Private Sub mdiPrv_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim NumFormat As New System.Globalization.NumberFormatInfo
        Try
            ' A freshly constructed NumberFormatInfo is culture-invariant, so sDecCh gets the
            ' invariant separator, not the user's regional one.
            sDecCh = NumFormat.CurrencyDecimalSeparator
        Catch expr As Exception
            MsgBox(expr.Source & "###" & expr.Message, MsgBoxStyle.Critical, "mdiprv_load")
        End Try

    End Sub


    Private Sub TRG_Meni_Kraj() Handles TRG_Meni.Kraj
        Me.Close()
    End Sub

    Private Sub TRG_PromeniUser() Handles TRG_Meni.PromeniUser
        RaiseEvent BaraPromenaUser()
    End Sub

    Private Sub mdiPrv_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim frm As Form
        For Each frm In Me.MdiChildren
        Next

    End Sub

    Private Sub ProveriRegSettings()
        ' Clones of the current culture's formats, read only for comparison.
        Dim NumFormat As System.Globalization.NumberFormatInfo = System.Globalization.NumberFormatInfo.CurrentInfo.Clone
        Dim DateTimeFormat As System.Globalization.DateTimeFormatInfo = System.Globalization.DateTimeFormatInfo.CurrentInfo.Clone

        Dim NumDecSep As String = NumFormat.NumberDecimalSeparator
        Dim NumGrSep As String = NumFormat.NumberGroupSeparator
        Dim NumNegSym As String = NumFormat.NegativeSign

        Dim CurDecSep As String = NumFormat.CurrencyDecimalSeparator
        Dim CurGrSep As String = NumFormat.CurrencyGroupSeparator

        Dim DateSep As String = DateTimeFormat.DateSeparator
        Dim TimeSep As String = DateTimeFormat.TimeSeparator
        Dim DateStyle As String = DateTimeFormat.ShortDatePattern
        Dim TimeStyle As String = DateTimeFormat.LongTimePattern


        ' Only the first mismatch in this order is shown; for example, a "," decimal separator
        ' shows "Proveri NumDecSep= ," and nothing after it is checked.
        If NumDecSep <> "." Then
            sbpPrv.Text = "Proveri NumDecSep= " & NumDecSep
        ElseIf NumGrSep <> "," Then
            sbpPrv.Text = "Proveri NumGrSep= " & NumGrSep
        ElseIf CurDecSep <> "." Then
            sbpPrv.Text = "Proveri CurDecSep= " & CurDecSep
        ElseIf CurGrSep <> "," Then
            sbpPrv.Text = "Proveri CurGrSep= " & CurGrSep
        ElseIf NumNegSym <> "-" Then
            sbpPrv.Text = "Proveri NumNegSym= " & NumNegSym
        ElseIf DateSep <> "." And DateSep <> "/" Then
            sbpPrv.Text = "Proveri DateSep= " & DateSep
        ElseIf TimeSep <> ":" Then
            sbpPrv.Text = "Proveri TimeSep= " & TimeSep
        ElseIf TimeStyle <> "HH:mm:ss" Then
            sbpPrv.Text = "Proveri TimeStyle= " & TimeStyle
        ElseIf DateStyle <> "dd.MM.yy" And DateStyle <> "dd.MM.yyyy" And _
            DateStyle <> "dd/MM/yy" And DateStyle <> "dd/MM/yyyy" Then
            sbpPrv.Text = "Proveri DateStyle= " & DateStyle
        End If

    End Sub

    ''' <summary>
    ''' Fills the background with WhiteSmoke over the size of modPrv.oForm, not of this form.
    ''' </summary>
    Private Sub mdiPrv_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim g As Graphics = e.Graphics
        Dim br As New SolidBrush(Color.WhiteSmoke)
        g.FillRectangle(br, _
            0, 0, modPrv.oForm.Width, modPrv.oForm.Height)
        br.Dispose()
    End Sub

    Private Sub _am_Idle(ByVal sender As Object, ByVal e As System.EventArgs) Handles _am.Idle
        ' Modal login prompt; bKliknatNe is read before Dispose, and only a "no" answer closes the
        ' main form.
        Dim k As New KorNajavi(True)
        k.ShowDialog()
        Dim bNe As Boolean = k.bKliknatNe
        k.Dispose()
        If bNe Then Me.Close()
    End Sub

    ''' <summary>
    ''' Setting MaxMinutesIdle to zero after the form closes keeps the monitor from raising Idle
    ''' again.
    ''' </summary>
    Private Sub mdiPrv_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' The monitor outlives its window (message filter): it must not lock the next session.
        If _am IsNot Nothing Then _am.MaxMinutesIdle = 0
    End Sub

    Private Sub _am_Warning(ByVal sender As Object, ByVal e As System.EventArgs) Handles _am.Warning
    End Sub

End Class
