' Pops up a search panel for employees (Rabotnik) over a host form and writes the chosen code and
' name back into two controls on that form. The constructor builds a group of criterion fields and
' three buttons; Aktiviraj shows the panel and clears the previous result. Searching runs the
' pl_NajdiRabotnik stored procedure through a frmMatic picker dialog and splits the picked line
' into code and name. NapustiSoRezultat hides the panel and copies that pair to txtRez and
' ctrlImeRez. It runs after a search and whenever the panel loses focus.
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Data.SqlClient
Imports System.Text

Public Class NasPanelPopUpRabotnik
    Inherits EkranOpst


    ''' <summary>
    ''' Shared with the OrgEd code box and the Mat_Br text box through their constructors, so both
    ''' report input errors through this one provider.
    ''' </summary>
    Private GreskaProv As New ErrorProvider

    ''' <summary>
    ''' Button layout in pixels: SledenButton puts button n at x = 16 + n * (80 + 15) and y = panel
    ''' height - 90.
    ''' </summary>
    Private KonfPrvCmdOdDolu As Integer = 90
    Private KonfPrvCmdOdLevo As Integer = 16
    Private KonfSledenCmdOdLevo As Integer = 15
    Private KonfCmdVisina As Integer = 40
    Private KonfCmdSirina As Integer = 80
    Private KonfCmdNavigSirina As Integer = 36

    Private bAktPanel As Boolean = False
    Private bVoForma As Form
    Private bBeseEscZatvForma As Boolean
    ''' <summary>
    ''' Target controls on the host form that receive the chosen code and name; either may be
    ''' Nothing, and each is then skipped.
    ''' </summary>
    Private txtRez As OpstTextBox
    Private ctrlImeRez As Control
    ''' <summary>
    ''' Code and name picked in the last search; they stay empty until the picker returns a
    ''' selection, and an empty code means nothing is written back.
    ''' </summary>
    Private bTekRezultat As String
    Private bTekRezultatIme As String

    Private grBox As New GroupBox
    Private WithEvents cmdBaraj As New Button
    Private WithEvents cmdKraj As New Button
    Private WithEvents cmdBrisi As New Button

    Private lblDelImeRabotnik As New Label
    Private WithEvents txtDelImeRabotnik As New OpstTextBox



    Private lblOe As New Label
    Private lblImeOe As New Label
    Private txtSifra_Oe As New BridanoSifra("OrgEd", lblImeOe, GreskaProv, True)

    Private lblRabMes As New Label
    Private lblImeRabMes As New Label
    Private WithEvents txtRabMes As New BridanoSifra("RabMesta", 3, lblImeRabMes, Nothing)

    Private lblMat_Br As New Label
    Private WithEvents txtMat_Br As New StrTextBox(13, "", True, GreskaProv)

    Private lblIdCard As New Label
    Private WithEvents txtIdCard As New StrTextBox(14, "", True, Nothing)


    Public Sub New(ByVal VoForma As Form, ByVal xKoor As Integer, ByVal yKoor As Integer, ByVal txtArt As OpstTextBox, ByVal CtrlImeArt As Control)
        MyBase.New("qwe")


        ' KeyPreview lets Preview_KeyUp see function keys before the focused field handles them.
        Font = New Font(LorriBex.fontTekNum, 9)
        KeyPreview = True
        txtRez = txtArt
        ctrlImeRez = CtrlImeArt
        bVoForma = VoForma

        ' The panel starts hidden; the host calls Aktiviraj to show it.
        Visible = False
        Location = New Point(xKoor, yKoor)
        ' The size must be set before SledenButton runs, because button placement reads Me.Height.
        ' With 340 the buttons sit at y = 250, and x is 16, 111 and 206.
        Size = New Size(500, 340)
        Text = resTek.GetString("p-baraj")

        NovGroup(grBox, Me, "prazen")

        DodPole("p-del-od-ime", 15, lblDelImeRabotnik, txtDelImeRabotnik)


        DodPole("m-idcard", 15, lblIdCard, txtIdCard)

        DodPole("m-matbr", 12, lblMat_Br, txtMat_Br)

        DodPoleOpis("m-sifoe", 6, lblOe, txtSifra_Oe, lblImeOe, 10)

        DodPoleOpis("m-rabmest", 6, lblRabMes, txtRabMes, lblImeRabMes, 10)

        ZavrsiGroup(450)

        Dim OdLevo As Integer = 0
        ' OdLevo stays 0, so no extra horizontal shift is applied to any button.
        SledenButton("cmd-baraj", cmdBaraj, 0, 101, OdLevo, PatekaExe + "4.ico")
        SledenButton("cmd-brisi", cmdBrisi, 1, 103, OdLevo, PatekaExe + "Rec1.ico")
        SledenButton("cmd-kraj", cmdKraj, 2, 108, OdLevo, PatekaExe + "2.ico")

        Controls.Add(cmdBaraj)
        Controls.Add(cmdBrisi)
        Controls.Add(cmdKraj)
    End Sub

    ''' <summary>
    ''' Places button number KojButton in the bottom row and anchors it bottom-left, so it stays at
    ''' the bottom edge when the panel resizes. It also loads its icon from disk; Image.FromFile
    ''' throws if the file is missing.
    ''' </summary>
    Private Sub SledenButton(ByVal Kod As String, ByVal cmd As Button, ByVal KojButton As Integer, _
    ByVal MojTabIndex As Integer, ByVal OffNavig As Integer, ByVal KojaSlika As String)

        cmd.Location = New Point(KonfPrvCmdOdLevo + KojButton * (KonfCmdSirina + KonfSledenCmdOdLevo) + OffNavig, Me.Height - KonfPrvCmdOdDolu)
        cmd.Size = New Size(KonfCmdSirina, KonfCmdVisina)
        cmd.Text = resTek.GetString(Kod)
        cmd.TabIndex = MojTabIndex
        cmd.BackColor = System.Drawing.Color.FromArgb(CType(189, Byte), CType(189, Byte), CType(214, Byte))
        cmd.FlatStyle = Windows.Forms.FlatStyle.Popup
        cmd.Image = System.Drawing.Image.FromFile(KojaSlika)
        cmd.ImageAlign = ContentAlignment.BottomRight
        cmd.TextAlign = ContentAlignment.BottomLeft
        cmd.Anchor = CType((AnchorStyles.Bottom Or AnchorStyles.Left), AnchorStyles)
    End Sub


    Public ReadOnly Property AktPanel() As Boolean
        Get
            AktPanel = bAktPanel
        End Get
    End Property

    ''' <summary>
    ''' The result fields are cleared so that a later Leave without a new search writes nothing back
    ''' to the host.
    ''' </summary>
    Public Sub Aktiviraj()
        Visible = True
        bAktPanel = True
        BringToFront()
        txtDelImeRabotnik.Focus()
        bTekRezultat = ""
        bTekRezultatIme = ""
    End Sub

    ''' <summary>
    ''' Returns focus to the host's code box, so typing continues where the panel was opened from.
    ''' </summary>
    Public Sub Deaktiviraj()
        Visible = False
        bAktPanel = False
        If txtRez Is Nothing = False Then
            bVoForma.ActiveControl = txtRez
        End If
    End Sub

    ''' <summary>
    ''' Leaving the panel by any route, such as a click elsewhere or a focus change, commits
    ''' whatever the last search picked.
    ''' </summary>
    Private Sub NasPanelPopUpRabotnik_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles MyBase.Leave
        NapustiSoRezultat()
    End Sub

    Private Sub NapustiSoRezultat()
        Deaktiviraj()
        If bTekRezultat <> "" Then
            If Not txtRez Is Nothing Then
                txtRez.Text = bTekRezultat
            End If
            If Not ctrlImeRez Is Nothing Then
                ctrlImeRez.Text = bTekRezultatIme
            End If
        End If
    End Sub

    Private Sub BrisiKriteriumi()
        txtDelImeRabotnik.Text = ""
        txtSifra_Oe.Text = ""
        txtRabMes.Text = ""
        txtIdCard.Text = ""
        txtMat_Br.Text = ""
    End Sub

    Private Sub cmdBrisi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBrisi.Click
        BrisiKriteriumi()
        txtDelImeRabotnik.Focus()
    End Sub

    Private Sub cmdKraj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdKraj.Click
        Deaktiviraj()
    End Sub

    Private Sub cmdBaraj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBaraj.Click
        CistoBaraj()
    End Sub

    ''' <summary>
    ''' Only criteria with non-blank trimmed text become parameters, so an empty form sends the
    ''' procedure no parameters at all.
    ''' </summary>
    Private Sub CistoBaraj()
        Dim cm As New SqlCommand

        Try

            With cm
                .Connection = cn
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_NajdiRabotnik"
                .Parameters.Clear()

                If txtDelImeRabotnik.Text.Trim <> "" Then
                    .Parameters.Add(New SqlParameter("@Ime", txtDelImeRabotnik.Text.Trim))
                End If

                If txtRabMes.Text.Trim <> "" Then
                    .Parameters.Add(New SqlParameter("@rabmes", txtRabMes.Text.Trim))
                End If

                If txtSifra_Oe.Text.Trim <> "" Then
                    .Parameters.Add(New SqlParameter("@OrgEd", txtSifra_Oe.Text.Trim))
                End If

                If txtIdCard.Text.Trim <> "" Then
                    .Parameters.Add(New SqlParameter("@IdCArd", txtIdCard.Text.Trim))
                End If

                If txtMat_Br.Text.Trim <> "" Then
                    .Parameters.Add(New SqlParameter("@Mat_Br", txtMat_Br.Text.Trim))
                End If
            End With

            ' The picker dialog is modal. Its Odbrano is a line such as "0123 Petar", which splits
            ' at the first space: i = 5, so the code is "0123 " trimmed to "0123" and the name is
            ' "Petar".
            Using fmMat As New frmMatic("Rabotnik", cm)
            fmMat.ShowDialog()

            Dim izbr As String = fmMat.Odbrano
            If izbr <> "" Then
                Dim i As Integer
                i = InStr(izbr, " ")
                ' With no space in the line, the split position comes from TekParam.ArtSir
                ' instead.
                If i < 1 Then
                    i = TekParam.ArtSir
                End If
                bTekRezultat = Mid(izbr, 1, i).TrimEnd
                bTekRezultatIme = Mid(izbr, i + 1).Trim
            End If
            ' A picker may name a follow-up control; it becomes the active control of oForm.
            If Not fmMat.NarednaForma Is Nothing Then
                oForm.ActiveControl = fmMat.NarednaForma
            End If
            fmMat.Close()
            End Using
            ' Runs even when nothing was picked; the panel then closes without touching the host
            ' fields.
            NapustiSoRezultat()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Preview_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles MyBase.KeyUp
        Dim presmetajPreview As Boolean = False

        Try

            ' Up/Down navigation applies only when the focused control's runtime type name is
            ' exactly one of these names. A subclass with any other name does not qualify.
            Dim sIme As String = Me.ActiveControl.GetType.Name
            Select Case sIme
                Case "TextBox", "NumTextBox", "BridanoSifra", "StrTextBox", "Kluc", "OpstTextBox", "DatumTextBox", "OpstCheckBox", "BarTextBox"
                    presmetajPreview = True
            End Select

            If e.KeyCode = Keys.F2 Then
                Deaktiviraj()
                e.Handled = True
            ElseIf e.KeyCode = Keys.Escape Then
                ' Escape closes the panel only when EscapeZatvoriForma allows it; otherwise the
                ' key passes through.
                If EscapeZatvoriForma = True Then
                    Deaktiviraj()
                    e.Handled = True
                End If
            ElseIf e.KeyCode = Keys.F8 OrElse e.KeyCode = Keys.F12 Then
                CistoBaraj()
                e.Handled = True
            ElseIf e.KeyCode = Keys.Up Then
                If MozePreviewNavig() = False Then
                    Exit Sub
                End If
                ' Arrow keys emulate Shift+Tab and Tab, moving focus to the previous or next
                ' field. The field must be an editor type with TabIndex above 0, and
                ' MozePreviewNavig must allow it.
                If ActiveControl.TabIndex > 0 And presmetajPreview = True Then
                    SendKeys.Send("+" & Chr(9))
                    e.Handled = True
                End If
            ElseIf e.KeyCode = Keys.Down Then
                If MozePreviewNavig() = False Then
                    Exit Sub
                End If
                If ActiveControl.TabIndex > 0 And presmetajPreview = True Then
                    SendKeys.Send(Chr(9))
                    e.Handled = True
                End If
            ElseIf e.KeyCode = Keys.B AndAlso e.Alt = True Then
                BrisiKriteriumi()
                e.Handled = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.GetBaseException.ToString & " " & ex.Message)
        End Try
    End Sub

End Class
