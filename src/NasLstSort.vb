''' <summary>
''' Holds two pieces of a list-editing UI. NasLstSort nests three IComparer classes that order
''' ListViewItem rows by the subitem at a fixed column index, comparing it as text, as a decimal or
''' as a date. NasPanelPopUpKomint is a hidden popup form with two modes, chosen once in its
''' constructor: a single code field, or four search fields. In search mode a stored-procedure
''' command goes to a frmMatic picker dialog, and the picked row is split into a code and a name.
''' Aktiviraj clears the previous result and shows the panel; NapustiSoRezultat hides it and copies
''' any result into the caller's text box and name control.
''' </summary>
Public Class NasLstSort

#Region " Sortiranje "
    ''' <summary>
    ''' Both items must be ListViewItem with a subitem at bKojIndeks, or the cast or the subitem
    ''' lookup throws. When the order is Rastecki, x is compared with y; any other value swaps the
    ''' arguments, which reverses the order.
    ''' </summary>
    Public Class SortPoTekst
        Implements IComparer
        Private bKojIndeks As Integer
        Private bTekPodred As NasLstEd.LstTekPodred
        Public Sub New(ByVal Indeksot As Integer, ByVal TekPodred As NasLstEd.LstTekPodred)
            bKojIndeks = Indeksot
            bTekPodred = TekPodred
        End Sub
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim U As ListViewItem, V As ListViewItem
            U = x
            V = y
            If bTekPodred = NasLstEd.LstTekPodred.Rastecki Then
                Return String.Compare(U.SubItems.Item(bKojIndeks).Text, V.SubItems.Item(bKojIndeks).Text)
            Else
                Return String.Compare(V.SubItems.Item(bKojIndeks).Text, U.SubItems.Item(bKojIndeks).Text)
            End If
        End Function
    End Class

    ''' <summary>
    ''' Subitem text goes through Konv.TxtVoDec before comparing, so values order numerically: "9"
    ''' sorts before "10", whereas the text comparer puts "10" before "9".
    ''' </summary>
    Public Class SortPoBroj
        Implements IComparer
        Private bKojIndeks As Integer
        Private bTekPodred As NasLstEd.LstTekPodred
        Public Sub New(ByVal Indeksot As Integer, ByVal TekPodred As NasLstEd.LstTekPodred)
            bKojIndeks = Indeksot
            bTekPodred = TekPodred
        End Sub
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim U As ListViewItem, V As ListViewItem
            U = x
            V = y
            If bTekPodred = NasLstEd.LstTekPodred.Rastecki Then
                Return Decimal.Compare(Konv.TxtVoDec(U.SubItems.Item(bKojIndeks).Text), _
                        Konv.TxtVoDec(V.SubItems.Item(bKojIndeks).Text))
            Else
                Return Decimal.Compare(Konv.TxtVoDec(V.SubItems.Item(bKojIndeks).Text), _
                        Konv.TxtVoDec(U.SubItems.Item(bKojIndeks).Text))
            End If
        End Function
    End Class

    ''' <summary>
    ''' Date.Parse reads the text with the current culture. A cell that cannot be parsed throws
    ''' FormatException out of Compare, and so out of the sort that called it.
    ''' </summary>
    Public Class SortPoDatum
        Implements IComparer
        Private bKojIndeks As Integer
        Private bTekPodred As NasLstEd.LstTekPodred
        Public Sub New(ByVal Indeksot As Integer, ByVal TekPodred As NasLstEd.LstTekPodred)
            bKojIndeks = Indeksot
            bTekPodred = TekPodred
        End Sub
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim U As ListViewItem, V As ListViewItem
            U = x
            V = y
            If bTekPodred = NasLstEd.LstTekPodred.Rastecki Then
                Return Date.Compare(Date.Parse(U.SubItems.Item(bKojIndeks).Text), Date.Parse(V.SubItems.Item(bKojIndeks).Text))
            Else
                Return Date.Compare(Date.Parse(V.SubItems.Item(bKojIndeks).Text), Date.Parse(U.SubItems.Item(bKojIndeks).Text))
            End If
        End Function
    End Class
#End Region
End Class


Public Class NasPanelPopUpKomint
    Inherits EkranOpst

    ''' <summary>
    ''' Layout constants in pixels for the bottom button row, used by SledenButton.
    ''' </summary>
    Private KonfPrvCmdOdDolu As Integer = 90
    Private KonfPrvCmdOdLevo As Integer = 16
    Private KonfSledenCmdOdLevo As Integer = 15
    Private KonfCmdVisina As Integer = 40
    Private KonfCmdSirina As Integer = 80
    Private KonfCmdNavigSirina As Integer = 36

    ''' <summary>
    ''' Fixed in the constructor. True builds only the code field; False builds the four search
    ''' fields and enables the stored-procedure search.
    ''' </summary>
    Private bPrasajSifra As Boolean
    Private bAktPanel As Boolean = False
    Private bVoForma As System.Windows.Forms.Form
    Private bBeseEscZatvForma As Boolean

    Private txtRez As OpstTextBox
    Private ctrlImeRez As System.Windows.Forms.Control

    ''' <summary>
    ''' Code and name of the last pick. Aktiviraj empties both, and NapustiSoRezultat writes them
    ''' out only when the code is non-empty.
    ''' </summary>
    Private bTekRezultat As String
    Private bTekRezultatIme As String

    Private grBox As New GroupBox
    Private WithEvents cmdBaraj As New System.Windows.Forms.Button
    Private WithEvents cmdKraj As New System.Windows.Forms.Button
    Private WithEvents cmdBrisi As New System.Windows.Forms.Button

    Private lblSifraKup As New Label
    Private lblImeKup As New Label
    Private WithEvents txtSifraKup As New BridanoSifra("Komint", 6, lblImeKup, Nothing)

    Private lblSmetka As New Label
    Private txtSmetka As New OpstTextBox
    Private lblDanocen As New Label
    Private txtDanocen As New OpstTextBox
    Private lblMatBr As New Label
    Private txtMatBr As New OpstTextBox
    Private lblAdresa As New Label
    Private txtAdresa As New OpstTextBox


    Public Sub New(ByVal VoForma As System.Windows.Forms.Form, ByVal xKoor As Integer, ByVal yKoor As Integer, _
        ByVal txtArt As OpstTextBox, ByVal CtrlImeArt As System.Windows.Forms.Control, ByVal PrasajSifra As Boolean)

        MyBase.New("qwe")

        Me.Font = New Font(LorriBex.fontTekNum, 9.0F)
        Me.KeyPreview = True
        bPrasajSifra = PrasajSifra

        txtRez = txtArt
        ctrlImeRez = CtrlImeArt

        bVoForma = VoForma

        ' The panel stays hidden at the given location until Aktiviraj is called.
        Me.Visible = False
        Me.Location = New Point(xKoor, yKoor)
        Me.Size = New System.Drawing.Size(500, 340)
        Me.Text = resTek.GetString("p-baraj")

        NovGroup(grBox, Me, "prazen")

        If PrasajSifra Then
            DodPoleOpis("komint", 6, lblSifraKup, txtSifraKup, lblImeKup, 20)
        Else
            DodPole("smetka-del", 16, lblSmetka, txtSmetka)
            DodPole("m-ddvbroj", 13, lblDanocen, txtDanocen)
            DodPole("m-matic", 8, lblMatBr, txtMatBr)
            DodPole("adresa-del", 16, lblAdresa, txtAdresa)
        End If

        ZavrsiGroup(450)

        ' Passed as the OffNavig offset, so every button is shifted by zero.
        Dim KojButton As Integer = 0
        SledenButton("cmd-baraj", cmdBaraj, 0, 101, KojButton, PatekaExe & "4.ico")
        SledenButton("cmd-brisi", cmdBrisi, 1, 103, KojButton, PatekaExe & "Rec1.ico")
        SledenButton("cmd-kraj", cmdKraj, 2, 108, KojButton, PatekaExe & "2.ico")

        Me.Controls.Add(cmdBaraj)
        Me.Controls.Add(cmdBrisi)
        Me.Controls.Add(cmdKraj)

    End Sub

    Private Sub SledenButton(ByVal Kod As String, ByVal cmd As Button, ByVal KojButton As Integer, _
        ByVal MojTabIndex As Integer, ByVal OffNavig As Integer, ByVal KojaSlika As String)

        ' Example: for button index 2, x = 16 + 2*(80+15) + 0 = 206. y is 90 above the bottom
        ' edge, so 250 for the 340 height set in the constructor.
        Dim narXKoor As Integer = KonfPrvCmdOdLevo + KojButton * (KonfCmdSirina + KonfSledenCmdOdLevo) + OffNavig
        Dim narYKoor As Integer = Me.Height - KonfPrvCmdOdDolu

        cmd.Location = New Point(narXKoor, narYKoor)
        cmd.Size = New System.Drawing.Size(KonfCmdSirina, KonfCmdVisina)
        cmd.Text = resTek.GetString(Kod)
        cmd.TabIndex = MojTabIndex
        cmd.BackColor = Color.FromArgb(189, 189, 214)
        cmd.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        ' Image.FromFile throws FileNotFoundException if the icon file is absent next to the
        ' executable, which aborts construction.
        cmd.Image = Image.FromFile(KojaSlika)
        cmd.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        cmd.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        ' The bottom-left anchor keeps the buttons at the same distance from the bottom edge when
        ' the panel is resized.
        cmd.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left

    End Sub

    Public ReadOnly Property AktPanel() As Boolean
        Get
            AktPanel = bAktPanel
        End Get
    End Property

    ''' <summary>
    ''' Clearing the result here means a later NapustiSoRezultat writes only what this activation
    ''' found.
    ''' </summary>
    Public Sub Aktiviraj()
        Me.Visible = True
        bAktPanel = True
        Me.BringToFront()
        txtSifraKup.Focus()
        bTekRezultat = ""
        bTekRezultatIme = ""
    End Sub
    ''' <summary>
    ''' Focus goes back to the host form's target text box when one was given, so the user continues
    ''' where the panel was opened.
    ''' </summary>
    Public Sub Deaktiviraj()
        Me.Visible = False
        bAktPanel = False
        If Not txtRez Is Nothing Then
            bVoForma.ActiveControl = txtRez
        End If
    End Sub

    ''' <summary>
    ''' Only in code mode does losing focus close the panel through NapustiSoRezultat; in search
    ''' mode the panel stays open.
    ''' </summary>
    Private Sub NasPanelPopUpKomint_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave
        If bPrasajSifra Then
            NapustiSoRezultat()
        End If
    End Sub

    ''' <summary>
    ''' Hides the panel first, then copies the code and name. An empty code leaves both targets
    ''' untouched, and either target may be Nothing.
    ''' </summary>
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
        txtSifraKup.Text = ""
        lblImeKup.Text = ""
    End Sub

    Private Sub cmdBrisi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBrisi.Click
        BrisiKriteriumi()
        txtSifraKup.Focus()
    End Sub

    Private Sub cmdKraj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdKraj.Click
        Deaktiviraj()
    End Sub

    Private Sub cmdBaraj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBaraj.Click
        CistoBaraj()
    End Sub

    ''' <summary>
    ''' In code mode the search button only returns focus to the code field; the database search
    ''' runs only in search mode.
    ''' </summary>
    Private Sub CistoBaraj()
        If bPrasajSifra Then
            txtSifraKup.Focus()
        Else
            CistoBarajKomint()
        End If
    End Sub

    Private Sub CistoBarajKomint()
        Dim oCmd As New SqlClient.SqlCommand
        Dim OstanatoBare As Boolean = False

        Try
            With oCmd
                .Connection = modPrv.cn
                .CommandType = CommandType.StoredProcedure
                .CommandText = "sp_NajdiKomint"

                .Parameters.Clear()
                If txtSmetka.Text.Trim <> "" Then
                    .Parameters.Add(New SqlClient.SqlParameter("@smetka", txtSmetka.Text.Trim))
                    OstanatoBare = True
                End If
                If txtDanocen.Text.Trim <> "" Then
                    .Parameters.Add(New SqlClient.SqlParameter("@danocen", txtDanocen.Text.Trim))
                    OstanatoBare = True
                End If
                If txtMatBr.Text.Trim <> "" Then
                    .Parameters.Add(New SqlClient.SqlParameter("@matbr", txtMatBr.Text.Trim))
                    OstanatoBare = True
                End If
                If txtAdresa.Text.Trim <> "" Then
                    .Parameters.Add(New SqlClient.SqlParameter("@adresa", txtAdresa.Text.Trim))
                    OstanatoBare = True
                End If

            End With

            ' With every field blank, no dialog opens and the panel closes with no result.
            If OstanatoBare Then
                Using xPregledMatic As New frmMatic("KOMINT", oCmd)
                xPregledMatic.ShowDialog()
                Dim tSelektiran As String
                tSelektiran = xPregledMatic.Odbrano
                If tSelektiran <> "" Then
                    Dim KK As Integer
                    ' Example: "000123 Name Ltd" gives KK = 7, so the code is "000123" and the
                    ' name is "Name Ltd". Without a space, KK falls back to TekParam.ArtSir, and
                    ' the text is cut at that width.
                    KK = InStr(tSelektiran, " ")
                    If KK < 1 Then
                        KK = TekParam.ArtSir
                    End If
                    bTekRezultat = Mid(tSelektiran, 1, KK).TrimEnd()
                    bTekRezultatIme = Mid(tSelektiran, KK + 1).Trim()
                End If
                If Not xPregledMatic.NarednaForma Is Nothing Then
                    ' Hands focus on oForm to the control the dialog reports as the next one.
                    oForm.ActiveControl = xPregledMatic.NarednaForma
                End If
                xPregledMatic.Close()
                End Using
            End If

            ' Runs after every search, whether or not something was picked, so the panel always
            ' closes here.
            NapustiSoRezultat()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' KeyPreview set in the constructor routes keys from child controls here as well.
    ''' </summary>
    Private Sub Preview_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim jeTekst As Boolean = False
        Try
            ' Only these control type names count as input fields for Up/Down navigation. A null
            ' ActiveControl throws here and ends in the message box below.
            Dim tTip As String = Me.ActiveControl.GetType.Name
            Select Case tTip
                Case "TextBox", "NumTextBox", "BridanoSifra", "StrTextBox", "Kluc", "OpstTextBox", "DatumTextBox", "OpstCheckBox", "BarTextBox"
                    jeTekst = True
            End Select

            If e.KeyCode = Keys.F2 Then
                Deaktiviraj()
                e.Handled = True
                Exit Sub
            ElseIf e.KeyCode = Keys.Escape Then
                ' Escape closes the panel only when EscapeZatvoriForma is true; otherwise the key
                ' falls through unhandled.
                If EscapeZatvoriForma Then
                    Deaktiviraj()
                    e.Handled = True
                    Exit Sub
                End If
            ElseIf e.KeyCode = Keys.F8 Or e.KeyCode = Keys.F12 Then
                CistoBaraj()
                e.Handled = True
                Exit Sub
            ElseIf e.KeyCode = Keys.Up Then
                If Not MozePreviewNavig() Then Exit Sub
                ' Up sends Shift+Tab to move focus backward, and Down sends Tab to move forward.
                ' Both need MozePreviewNavig to allow it, an input-type control and a TabIndex
                ' above zero.
                If Me.ActiveControl.TabIndex > 0 And jeTekst = True Then
                    SendKeys.Send("+" & vbTab)
                    e.Handled = True
                    Exit Sub
                End If
            ElseIf e.KeyCode = Keys.Down Then
                If Not MozePreviewNavig() Then Exit Sub
                If Me.ActiveControl.TabIndex > 0 And jeTekst = True Then
                    SendKeys.Send(vbTab)
                    e.Handled = True
                    Exit Sub
                End If
            ElseIf e.KeyCode = Keys.B And e.Alt Then
                BrisiKriteriumi()
                e.Handled = True
            Else
                ' Every other key is left unmarked for normal processing.
                Exit Sub
            End If

        Catch ex As System.Exception
            System.Windows.Forms.MessageBox.Show(ex.GetBaseException.ToString & " " & ex.Message)
        End Try

    End Sub


End Class
