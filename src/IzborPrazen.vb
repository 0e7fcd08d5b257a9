' Builds a small message form at run time that tells the user why an entered code was rejected,
' shows that code, and closes on Escape. The constructor calls NacrtajEkran, which picks one
' message from the three Boolean flags and stacks three labels down the form.
Option Explicit On 
Option Strict On

Public Class IzborPrazen

    Public Sub New(ByVal wNeuspesenKod As String, ByVal wZaradiCena As Boolean, ByVal wZaradiVreme As Boolean, ByVal wZaradiKrit As Boolean)
        MyBase.New()


        InitializeComponent()
        ' KeyPreview lets the form's KeyPress handler see keystrokes before any child control
        ' does, which is how Escape reaches IzborPrazen_KeyPress.
        Me.KeyPreview = True

        NacrtajEkran(wNeuspesenKod, wZaradiCena, wZaradiVreme, wZaradiKrit)

    End Sub

    Private Sub NacrtajEkran(ByVal wNeuspesenKod As String, ByVal wZaradiCena As Boolean, ByVal wZaradiVreme As Boolean, ByVal wZaradiKrit As Boolean)

        ' Manual start position is needed for the Location below to take effect; the form always
        ' opens at screen point 150,150.
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Location = New Point(150, 150)

        Dim FormHeight As Integer = 38

        Dim LabPoslLeft As Integer = 5
        Dim LabPoslTop As Integer = 5


        Dim DifPoz As Integer = 50
        Dim PocYPoz As Integer = 10

        Dim wFontTekst As New Font(LorriBex.fontTek, 14, FontStyle.Regular)
        Dim wFontSysInitInfTrd As New Font(LorriBex.fontTek, 10, FontStyle.Regular)

        Dim wBackColor As System.Drawing.Color = Me.BackColor

        Dim YPoz As Integer = PocYPoz
        lblWarn = New Label
        With lblWarn
            .Location = New Point(LabPoslLeft, YPoz)
            .AutoSize = True
            ' The flags are checked in order (price, then time, then criterion), so if several are
            ' True only the first one's message is shown. When all are False the "nema-kod" text
            ' is used.
            If wZaradiCena Then
                .Text = modPrv.resTek.GetStrRob("nema-prod-cena")
            ElseIf wZaradiVreme Then
                .Text = modPrv.resTek.GetStrRob("nedozv-vreme-prod-1")
            ElseIf wZaradiKrit Then
                .Text = modPrv.resTek.GetStrRob("nedoz-vred")
            Else
                .Text = modPrv.resTek.GetStrRob("nema-kod")
            End If
            .Font = wFontTekst
            .BackColor = wBackColor
            Me.Controls.Add(lblWarn)
        End With

        ' With PocYPoz 10 and DifPoz 50, the labels land at Y 10 and 60.
        YPoz = YPoz + DifPoz

        lblKod = New Label
        With lblKod
            .Location = New Point(LabPoslLeft, YPoz)
            .AutoSize = True
            .Text = wNeuspesenKod

            .Font = wFontTekst
            .BackColor = wBackColor
            Me.Controls.Add(lblKod)
        End With

        ' Two steps are added here, so the help label sits at Y 160 and a blank row separates it
        ' from the code.
        YPoz = YPoz + DifPoz
        YPoz = YPoz + DifPoz

        lblHelp = New Label
        With lblHelp
            .Location = New Point(LabPoslLeft, YPoz)
            .AutoSize = True
            .Text = modPrv.resTek.GetStrRob("esc-za-izlez")
            .Font = wFontSysInitInfTrd
            .BackColor = wBackColor
            Me.Controls.Add(lblHelp)
        End With


        YPoz = YPoz + DifPoz

    End Sub

    Private Sub IzborPrazen_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' AscW gives the character code, which is compared to Keys.Escape (27). Any other key
        ' beeps and leaves the form open.
        If AscW(e.KeyChar) = Keys.Escape Then
            Me.Close()
        Else
            Beep()
        End If
    End Sub
End Class
