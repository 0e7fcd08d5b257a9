' An about box that shows the program name, version, build number and date. The labels and OK
' button are created as fields, added to the form in the Load handler, then positioned and styled
' by NacrtajEkran. Their texts combine strings from the resource manager returned by
' ResNasi.ResAboutDaj with the constants below. The form closes through the OK button or the
' Escape key, and its Disposed handler frees the button image.
Imports System.Windows.Forms
Imports System.Resources
Imports Microsoft.VisualBasic

Public Class frmAbout

    ''' <summary>
    ''' Supplies the localized strings read under the keys ime, verzija, build and datum.
    ''' </summary>
    Private resAbout As ResourceManager = ResNasi.ResAboutDaj()

    ''' <summary>
    ''' These values are appended after the localized captions, so changing them changes what the
    ''' box shows.
    ''' </summary>
    Private Const SEGA_VER As String = "2.0"
    Private Const SEGA_BUILD As String = "9721"

    Private Const SEGA_DATUM As String = "06.05.2014"

    Private WithEvents Ok As New System.Windows.Forms.Button
    Private lblIme As New System.Windows.Forms.Label
    Private lblVerzija As New System.Windows.Forms.Label
    Private lblBuild As New System.Windows.Forms.Label
    Private lblDatum As New System.Windows.Forms.Label

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub


    ''' <summary>
    ''' The window title and lblIme use the same ime resource string.
    ''' </summary>
    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Controls.Add(Ok)
        Me.Controls.Add(iLogo)
        Me.Controls.Add(lblIme)
        Me.Controls.Add(lblVerzija)
        Me.Controls.Add(lblBuild)
        Me.Controls.Add(lblDatum)

        Me.Text = resAbout.GetString("ime")

        Me.BackColor = System.Drawing.Color.White

        '------------------------------------
        NacrtajEkran()

    End Sub

    Private Sub NacrtajEkran()

        Me.Location = New System.Drawing.Point(350, 200)
        ' KeyPreview lets frmAbout_KeyDown receive keys even while the OK button has focus, and
        ' the Escape shortcut relies on this.
        Me.KeyPreview = True

        Ok.Location = New System.Drawing.Point(205, 270)
        Ok.Size = New System.Drawing.Size(80, 50)
        Ok.Text = "OK"
        Ok.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Ok.BackColor = System.Drawing.Color.White
        Ok.FlatStyle = FlatStyle.Popup
        ' Image.FromFile keeps the image file open until the image is disposed, which is why
        ' frmAbout_Disposed disposes it. The file is looked for under PatekaExe.
        Ok.Image = Image.FromFile(PatekaExe & "globe8.gif")
        Ok.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Ok.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right

        lblIme.Location = New System.Drawing.Point(30, 100)
        lblIme.AutoSize = True
        lblIme.Text = resAbout.GetString("ime")
        ' All four labels use the LorriBex.fontTekNum family at 12 point bold and are stacked 40
        ' pixels apart starting at y = 100.
        lblIme.Font = New Font(LorriBex.fontTekNum, 12, FontStyle.Bold)
        lblIme.BackColor = System.Drawing.Color.White
        lblIme.FlatStyle = FlatStyle.Popup
        lblIme.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        lblIme.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left

        lblVerzija.Location = New System.Drawing.Point(30, 140)
        lblVerzija.AutoSize = True
        lblVerzija.Text = resAbout.GetString("verzija") & "   " & SEGA_VER

        lblVerzija.Font = New Font(LorriBex.fontTekNum, 12, FontStyle.Bold)
        lblVerzija.BackColor = System.Drawing.Color.White
        lblVerzija.FlatStyle = FlatStyle.Popup
        lblVerzija.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        lblVerzija.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left

        lblBuild.Location = New System.Drawing.Point(30, 180)
        lblBuild.AutoSize = True
        lblBuild.Text = resAbout.GetString("build") & "   " & SEGA_BUILD
        lblBuild.Font = New Font(LorriBex.fontTekNum, 12, FontStyle.Bold)
        lblBuild.BackColor = System.Drawing.Color.White
        lblBuild.FlatStyle = FlatStyle.Popup
        lblBuild.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        lblBuild.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left

        lblDatum.Location = New System.Drawing.Point(30, 220)
        lblDatum.AutoSize = True
        lblDatum.Text = resAbout.GetString("datum") & "   " & SEGA_DATUM
        lblDatum.Font = New Font(LorriBex.fontTekNum, 12, FontStyle.Bold)
        lblDatum.BackColor = System.Drawing.Color.White
        lblDatum.FlatStyle = FlatStyle.Popup
        lblDatum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        lblDatum.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left

    End Sub

    Private Sub Zavrsi()

        Me.Close()


    End Sub


    Private Sub frmAbout_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Checked for Nothing because the image is assigned only during Load.
        If Ok.Image IsNot Nothing Then Ok.Image.Dispose()
    End Sub

    Private Sub Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ok.Click

        Zavrsi()

    End Sub

    ''' <summary>
    ''' Escape closes the form and S does nothing. T starts a batch file through Shell without
    ''' waiting for it, and only a missing-file error is swallowed.
    ''' </summary>
    Private Sub frmAbout_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        Dim lpszCmd As String

        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            Zavrsi()
        ElseIf e.KeyCode = System.Windows.Forms.Keys.S Then

        ElseIf e.KeyCode = System.Windows.Forms.Keys.T Then

            lpszCmd = "g:\scanpal2\moj\primi2.bat"
            Try
                Shell(lpszCmd, AppWinStyle.MaximizedFocus, False)
            Catch ex As System.IO.FileNotFoundException
            End Try


        End If


    End Sub
End Class
