' Builds at run time either a yes/no question form (Warning) or a larger reward message form
' (Nagrada). The constructor stores the message kind first because NacrtajEkran uses it to choose
' fonts, the middle control and the help text. After the form closes, the caller reads Odluka: D/d
' sets it True, N/n closes with it still False, and in Warning mode Escape also closes without
' changing it.
Option Explicit On 
Option Strict On

Public Class IzborSoPor

    Public Enum KakvaPoraka
        Warning = 0
        Nagrada
    End Enum

    Private bKakvaPoraka As KakvaPoraka
    ''' <summary>
    ''' Stays False unless D or d is pressed, so closing by N, Escape or any other means reads as
    ''' no.
    ''' </summary>
    Private bOdluka As Boolean = False

    Public Sub New(ByVal wKodPor As String, ByVal wKodIliPor2 As String, ByVal wKakvaPoraka As KakvaPoraka)
        MyBase.New()

        ' Must be assigned before NacrtajEkran runs, because drawing depends on it.
        bKakvaPoraka = wKakvaPoraka
        InitializeComponent()
        Me.KeyPreview = True

        NacrtajEkran(wKodPor, wKodIliPor2)

    End Sub

    Private Sub NacrtajEkran(ByVal wKodPor As String, ByVal wKodIliPor2 As String)

        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Location = New Point(150, 150)

        Dim FormHeight As Integer = 38

        Dim LabPoslLeft As Integer = 5
        Dim LabPoslTop As Integer = 5


        Dim DifPoz As Integer = 70
        Dim PocYPoz As Integer = 10

        Dim wFontSize As Integer = 14
        Dim wFontSysKod As String = LorriBex.fontTekNum
        ' Nagrada uses the fontTek face at size 30; Warning keeps fontTekNum at size 14.
        If bKakvaPoraka = KakvaPoraka.Nagrada Then
            wFontSize = 30
            wFontSysKod = LorriBex.fontTek
        End If

        Dim wFontSysKnEkranNum As New Font(wFontSysKod, wFontSize, FontStyle.Regular)
        Dim wFontSysInitInfTrd As New Font(LorriBex.fontTekNum, 12, FontStyle.Regular)

        Dim wBackColor As System.Drawing.Color = Me.BackColor

        Dim YPoz As Integer = PocYPoz
        lblWarn = New Label
        With lblWarn
            .Location = New Point(LabPoslLeft, YPoz)
            ' AutoSize is off, so the text wraps inside a box 20 px narrower than the form and
            ' DifPoz (70) px tall.
            .Size = New Size(Me.Width - 20, DifPoz)
            .Text = modPrv.resTek.GetStrRob(wKodPor)
            .Font = wFontSysKnEkranNum
            .BackColor = wBackColor
            Me.Controls.Add(lblWarn)
        End With

        YPoz = YPoz + DifPoz

        If bKakvaPoraka = KakvaPoraka.Nagrada Then
            ' In Nagrada mode the second argument is shown as literal text in a read-only,
            ' multiline, 300 px tall box rather than looked up as a resource key.
            txtPoraka = New TextBox
            With txtPoraka
                .ReadOnly = True
                .Location = New Point(LabPoslLeft, YPoz)
                .Size = New Size(Me.Width - 10, 300)
                .BorderStyle = BorderStyle.FixedSingle
                .Text = wKodIliPor2 & vbCrLf

                .Font = wFontSysKnEkranNum
                .Multiline = True
                .BackColor = wBackColor
                ' Places the caret at the end of the text, after the appended line break.
                .SelectionStart = .Text.Length
                Me.Controls.Add(txtPoraka)
            End With
            YPoz = YPoz + txtPoraka.Height
        Else
            lblKod = New Label
            With lblKod
                .Location = New Point(LabPoslLeft, YPoz)
                .Size = New Size(Me.Width - 10, DifPoz)
                ' A "nekod-" prefix marks literal text. For example, "  nekod-Hi" is TrimStart-ed
                ' and the first 6 characters are dropped, giving "Hi". A blank value leaves the
                ' label empty. Any other value is treated as a resource key.
                If wKodIliPor2.Trim.StartsWith("nekod-") Then
                    .Text = wKodIliPor2.TrimStart.Substring(6)
                ElseIf wKodIliPor2.Trim <> "" Then
                    .Text = modPrv.resTek.GetStrRob(wKodIliPor2)
                End If
                .Font = wFontSysKnEkranNum
                .BackColor = wBackColor
                Me.Controls.Add(lblKod)
            End With
            YPoz = YPoz + lblKod.Height
        End If

        ' Leaves a 40 px gap. In Warning mode the label starts at 80 and is 70 tall, so the help
        ' label goes at 190.
        YPoz = YPoz + 40

        lblHelp = New Label
        With lblHelp
            .Location = New Point(LabPoslLeft, YPoz)
            .AutoSize = True
            If bKakvaPoraka = KakvaPoraka.Nagrada Then
                .Text = modPrv.resTek.GetStrRob("p-za-izlez")
            Else
                .Text = modPrv.resTek.GetStrRob("da-ne-esc-za-izlez")
            End If
            .Font = wFontSysInitInfTrd
            .BackColor = wBackColor
            Me.Controls.Add(lblHelp)
        End With


        YPoz = YPoz + DifPoz

    End Sub

    Private Sub IzborSoPor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' D/N work in both modes. Setting Handled stops the character from reaching other
        ' controls. Any other character only beeps.
        If e.KeyChar = "D" OrElse e.KeyChar = "d" Then
            e.Handled = True
            bOdluka = True
            Me.Close()
        ElseIf e.KeyChar = "N" OrElse e.KeyChar = "n" Then
            e.Handled = True
            Me.Close()
        Else
            Beep()
        End If
    End Sub

    Private Sub IzborSoPor_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' In Nagrada mode Escape is ignored, so only D or N can close the form.
        If bKakvaPoraka = KakvaPoraka.Nagrada Then Return
        If e.KeyCode = Keys.Escape Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Meaningful only after the form has closed; it is True only if D or d was pressed.
    ''' </summary>
    Public ReadOnly Property Odluka() As Boolean
        Get
            Return bOdluka
        End Get
    End Property
End Class
