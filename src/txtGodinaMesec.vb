''' <summary>
''' Text box for a year/month in the seven-character form yyyy/MM, starting at the current month.
''' Keystrokes overwrite digits in place and skip the separator at index 4. Validation trims the
''' text, forces the separator, turns spaces into zeros and checks year and month, reporting through
''' the ErrorProvider given to the constructor. Godina and Mesec read fixed slices, so they assume
''' that layout.
''' </summary>
Public Class txtGodinaMesec
	Inherits OpstTextBox
	Private tekGreska As ErrorProvider
	Private iDolz As Integer = 7

	Public Sub New(ByVal errProv As ErrorProvider)
		tekGreska = errProv
		MaxLength = iDolz
		Text = DateTime.Today.Year.ToString & "/" & LorriBex.SrediSifra(DateTime.Today.Month.ToString, 2)
		SelectionLength = 1
		Font = New Font(LorriBex.fontTekNum, LorriBex.fontGol)
	End Sub

	Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
		' The check runs, and may rewrite Text, even when the box is disabled or read-only, but
		' only an enabled, editable box keeps focus on error.
		Dim imaGreska As Boolean = Not (JasSumVoRed)
		If Enabled = True AndAlso Me.ReadOnly = False Then
			If imaGreska Then e.Cancel = True
		End If
		MyBase.OnValidating(e)
	End Sub

	Public Overrides Function VoRed() As Boolean
		Return JasSumVoRed()
	End Function

	Private Function JasSumVoRed() As Boolean
		Me.Text = Me.Text.Trim
		If Me.Text.Length < 7 Then Return False
		If tekGreska IsNot Nothing Then tekGreska.SetError(Me, "")

		' Any separator other than "/" is replaced with "/".
		If Me.Text.Substring(4, 1) <> "/" Then
			Text = Text.Substring(0, 4) & "/" & Text.Substring(5, 2)
		End If

		'ova e neoptimalna izvedba, no nekako ja napravi toa
		If Text.Substring(4, 1) <> "/" Then Return False

		' E.g. "2024/ 3" becomes "2024/03"; the year is checked before the month.
		Text = Text.Replace(" ", "0")
		Dim iGodina As Integer = Konv.TxtVoInt(Text.Substring(0, 4))
		Dim iMesec As Integer = Konv.TxtVoInt(Text.Substring(5, 2))
		If iGodina < 1990 OrElse iGodina > 2050 Then
			Greska = "Vnesi godina vo interval od 1990 do 2050"
			Return False
		ElseIf iMesec < 1 OrElse iMesec > 12 Then
			If tekGreska IsNot Nothing Then Greska = "Vnesi tochen mesec"
			Return False
		End If

		Return True
	End Function

	Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
		If Not Char.IsDigit(e.KeyChar) AndAlso e.KeyChar <> "." AndAlso e.KeyChar <> "/" AndAlso e.KeyChar <> ChrW(Keys.Back) Then
			e.Handled = True
		Else
			Dim iPoz As Integer
			Dim tek, tekNovo As String
			iPoz = SelectionStart
			' A blank box (a new record) is typed over as seven spaces; leaving it turns the gap into "/".
			tek = Me.Text.PadRight(iDolz)
			If iPoz = 4 AndAlso Char.IsDigit(e.KeyChar) Then iPoz = 5

			If Char.IsDigit(e.KeyChar) Then
				e.Handled = True
				' The digit replaces the character at iPoz: with "2024/05" and the caret at 6,
				' typing 7 gives "2024/07" and moves the caret to 7.
				tekNovo = tek.Substring(0, iPoz) & e.KeyChar
				If iPoz < 6 Then
					tekNovo += tek.Substring(iPoz + 1, iDolz - iPoz - 1)
				End If
				Me.Text = tekNovo
				If iPoz = 3 Then iPoz = iPoz + 1
				iPoz = iPoz + 1
				SelectionStart = iPoz
			Else
				' An accepted ".", "/" or backspace changes nothing but moves the caret to the
				' first month digit.
				SelectionStart = 5
				e.Handled = True
			End If
		End If
		If Me.Text.Length > iDolz Then Text = Me.Text.Substring(0, iDolz)
	End Sub

	Protected Overrides Sub OnEnter(ByVal e As System.EventArgs)
		Me.SelectionStart = 0
	End Sub

	Public ReadOnly Property Godina() As String
		Get
			Return Text.Substring(0, 4)
		End Get
	End Property

	Public ReadOnly Property Mesec() As String
		Get
			Return Text.Substring(5, 2)
		End Get
	End Property

	Public WriteOnly Property Greska() As String
		Set(ByVal Value As String)
			If Not tekGreska Is Nothing AndAlso Value <> "" Then
				tekGreska.SetError(Me, Value)
			End If
		End Set
	End Property

	''' <summary>
	''' With backspace also swallowed in OnKeyPress, edits can only overwrite digits, keeping the
	''' fixed layout.
	''' </summary>
	Private Sub txtGodinaMesec_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		If e.KeyCode = Keys.Delete Then e.Handled = True
	End Sub
End Class
