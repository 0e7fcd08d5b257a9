''' <summary>
''' Two combo boxes built on OpstComboBoxSoSifra locate items as keys are typed. They search by code
''' through OdberiZapis when the input starts with a digit, and by name through OdberiZapisPoIme
''' otherwise. OpstSifComboBox is editable: each key rebuilds the text up to the caret, runs the
''' search, and then shows the matched code or name with the untyped part selected. It takes a
''' separate path when FWork is "1.0". OpstSifListBox is a drop-down list that collects keys into
''' Vnesol and starts over after a pause longer than SekundiPredReset seconds.
''' </summary>
Public Class OpstSifComboBox
  Inherits OpstComboBoxSoSifra

  Public Sub New(ByVal DaliSortiran As Boolean, ByVal NasTip As OpstSifrovnik.KakovSifrovnikString)

    ' This short constructor passes True and a code length of 8 to the base.
    MyBase.New(ComboBoxStyle.DropDown, DaliSortiran, NasTip, True, 8)

  End Sub

  Public Sub New(ByVal DaliSortiran As Boolean, ByVal NasTip As OpstSifrovnik.KakovSifrovnikString, _
                                                 ByVal wPagackiPriVlez As Boolean, ByVal wDolzSifra As Integer)

    MyBase.New(ComboBoxStyle.DropDown, DaliSortiran, NasTip, wPagackiPriVlez, wDolzSifra)

  End Sub

#Region "1. Search kako Naviga"

  Protected Overrides Function ProcessKeyEventArgs(ByRef WMsg As System.Windows.Forms.Message) As Boolean
    If DropDownStyle = ComboBoxStyle.DropDown Then
      ' In DropDown style, key messages go through ProcessKeyPreview first, and the base handling
      ' is skipped when it reports the key as handled.
      If ProcessKeyPreview(WMsg) Then Return True
    End If
    Return MyBase.ProcessKeyEventArgs(WMsg)
  End Function

  Private Sub OpstSifComboBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
  Handles Me.KeyPress

    Dim KojUKLucB As Char

    KojUKLucB = e.KeyChar

    ' Letters, digits and separators search with offset 0 and are consumed. Backspace searches
    ' with offset −1 and a period with offset 0; outside FWork "1.0", SegaNajdi consumes those
    ' too. Other keys keep their default editing.
    Select Case True
      Case Char.IsLetter(KojUKLucB), Char.IsDigit(KojUKLucB), Char.IsSeparator(KojUKLucB)
        If FWork = "1.0" Then SelectedText = KojUKLucB
        SegaNajdi(0, KojUKLucB, e)
        e.Handled = True
      Case KojUKLucB = ChrW(Keys.Back)
        SegaNajdi(-1, KojUKLucB, e)
      Case e.KeyChar = "."c
        SegaNajdi(0, KojUKLucB, e)
    End Select

  End Sub
#End Region

#Region "2. Namirenje vo Sifrite"

  Private Sub SegaNajdi(ByVal wOff As Integer, ByVal StegnalChar As Char, ByVal e As System.Windows.Forms.KeyPressEventArgs)

    ' The "1.0" path works on text the box already holds. The other path builds the text itself
    ' from the caret and the key, so it marks the key handled to keep it from being inserted
    ' again.
    If FWork = "1.0" Then
      SegaNajdi_PrvobitenFW(wOff)
    Else
      SegaNajdi_NovFW(StegnalChar)
      e.Handled = True

    End If

  End Sub

  Private Sub SegaNajdi_PrvobitenFW(ByVal wOff As Integer)

    Dim DaliNajden As Boolean
    Dim DaliPoSifra As Boolean
    Dim ExactTextLenght As Integer
    Dim DaliPagackiSifra As Boolean
    Dim PrvobiternText As String

    ExactTextLenght = Text.Length

    ' A code match puts the typed text back. Only when DaliPagackiSifra comes back True is the
    ' text replaced by the item's Sifra, with everything after the typed length selected.
    If Text.Length > 0 AndAlso Char.IsDigit(Text.Chars(0)) Then
      PrvobiternText = Text
      DaliNajden = OdberiZapis(Text, DaliPagackiSifra)
      If DaliNajden Then Text = PrvobiternText
      DaliPoSifra = True
    Else
      DaliNajden = OdberiZapisPoIme(Text)
      DaliPoSifra = False
    End If

    If DaliNajden Then
      If DaliPoSifra Then
        If DaliPagackiSifra Then
          Text = (CType(Me.SelectedItem, OpstSifrovnik)).Sifra
          Me.SelectionStart = AdjSel(ExactTextLenght, wOff)
          Me.SelectionLength = Me.Text.Length
        Else
          Me.SelectionStart = AdjSel(Text.Length, wOff)
        End If
      Else
        ' A name match shows the trimmed name and starts the selection after the typed part. For
        ' example, typing "Ab" for an item "Abacus" puts the selection start at 2.
        Text = CType(SelectedItem, OpstSifrovnik).Ime.Trim
        Me.SelectionStart = AdjSel(ExactTextLenght, wOff)
        Me.SelectionLength = Me.Text.Length
      End If
    Else
      Me.SelectionStart = Text.Length
    End If

  End Sub

  Private Sub SegaNajdi_NovFW(ByVal StegnalChar As Char)

    Dim DaliNajden As Boolean
    Dim DaliPoSifra As Boolean
    Dim ExactDolzina As Integer
    Dim DaliPagackiSifra As Boolean
    Dim PrvobiternText As String

    ' Backspace and period cut the text one character before the caret, so "123" with the caret at
    ' 3 becomes "12". Other keys cut at the caret and append the key, so "129" with the caret at 2
    ' plus "5" gives "125".
    If StegnalChar = ChrW(Keys.Back) OrElse StegnalChar = "."c Then
      Dim mClickSelStart As Integer = SelectionStart
      If mClickSelStart > 0 Then Text = Text.Substring(0, mClickSelStart - 1)
    Else
      Dim Pozicija As Integer = SelectionStart
      If Pozicija >= 0 Then Text = Text.Substring(0, Pozicija)
      Text = Text & StegnalChar
    End If

    ExactDolzina = Text.Length

    If Text.Length > 0 AndAlso Char.IsDigit(Text.Chars(0)) Then
      PrvobiternText = Text
      DaliNajden = OdberiZapis(Text, DaliPagackiSifra)
      If DaliNajden Then Text = PrvobiternText
      DaliPoSifra = True
    Else
      DaliNajden = OdberiZapisPoIme(Text)
      DaliPoSifra = False
    End If

    If DaliNajden Then
      If DaliPoSifra Then
        If DaliPagackiSifra Then
          Text = CType(Me.SelectedItem, OpstSifrovnik).Sifra
          Me.SelectionStart = AdjSel(ExactDolzina, 0)
          Me.SelectionLength = Me.Text.Length
        Else
          Me.SelectionStart = AdjSel(Text.Length, 0)
        End If
      Else
        Text = CType(SelectedItem, OpstSifrovnik).Ime
        Me.SelectionStart = AdjSel(ExactDolzina, 0)
        Me.SelectionLength = Me.Text.Length
      End If
    Else
      ' With no match the selection is cleared and the typed text is kept.
      PrvobiternText = Text
      Me.SelectedIndex = -1
      Text = PrvobiternText
      Me.SelectionStart = Text.Length

    End If

  End Sub

  ''' <summary>
  ''' Clamps the caret position at 0: (3, −1) gives 2, and (0, −1) gives 0.
  ''' </summary>
  Private Function AdjSel(ByVal wBeseDolg As Integer, ByVal wOff As Integer) As Integer

    If wBeseDolg + wOff >= 0 Then
      Return wBeseDolg + wOff
    Else
      Return 0
    End If

  End Function
#End Region

End Class


Public Class OpstSifListBox
  Inherits OpstComboBoxSoSifra

  ''' <summary>
  ''' Idle time, in seconds, after which the next key starts a new search string.
  ''' </summary>
  Dim SekundiPredReset As Double = 1

  Public Sub New(ByVal DaliSortiran As Boolean, ByVal NasTip As OpstSifrovnik.KakovSifrovnikString)

    MyBase.New(ComboBoxStyle.DropDownList, DaliSortiran, NasTip, True, 8)

  End Sub

  Public Sub New(ByVal DaliSortiran As Boolean, ByVal NasTip As OpstSifrovnik.KakovSifrovnikString, _
                                                ByVal wPagackiPriVlez As Boolean, ByVal wDolzSifra As Integer)

    MyBase.New(ComboBoxStyle.DropDownList, DaliSortiran, NasTip, wPagackiPriVlez, wDolzSifra)

  End Sub

#Region "1. Search kako Naviga"

  Private Sub OpstSifComboBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
Handles Me.KeyPress

    Dim PrevZnak As Char
    Dim WhAsap, NajdiSamo As Boolean

    NajdiSamo = False

    If (Now.Subtract(KogaVnesol)).TotalSeconds > SekundiPredReset Then Vnesol = ""

    ' Escape leaves the buffer alone, and period or plus clears it. A buffer starting with a digit
    ' takes more digits for a code search but restarts on a letter for a name search. A buffer
    ' starting with a letter appends any key and searches by name. Other keys stay unhandled.
    ' Example: 1 then 2 within a second searches code "12", and a following "a" searches name "a".
    Select Case e.KeyChar
      Case ChrW(Keys.Escape)

      Case ".", "+"
        Vnesol = ""
      Case Else
        If Vnesol.Trim <> "" Then
          PrevZnak = Vnesol.Chars(0)

          If Char.IsDigit(PrevZnak) Then
            If Char.IsLetter(e.KeyChar) Then
              Vnesol = e.KeyChar
              NajdiSamo = OdberiZapisPoIme(Vnesol)
              e.Handled = True
            ElseIf Char.IsDigit(e.KeyChar) Then
              Vnesol = Vnesol & e.KeyChar
              NajdiSamo = OdberiZapis(Vnesol, WhAsap)
              e.Handled = True
            End If
          ElseIf Char.IsLetter(PrevZnak) Then
            Vnesol = Vnesol & e.KeyChar
            NajdiSamo = OdberiZapisPoIme(Vnesol)
            e.Handled = True
          End If
        Else
          If Char.IsDigit(e.KeyChar) Then
            Vnesol = Vnesol & e.KeyChar
            NajdiSamo = OdberiZapis(Vnesol, WhAsap)
            e.Handled = True
          ElseIf Char.IsLetter(e.KeyChar) Then
            Vnesol = Vnesol & e.KeyChar
            NajdiSamo = OdberiZapisPoIme(Vnesol)
            e.Handled = True
          End If

        End If
    End Select
    ' The timestamp is renewed on every key, Escape included, so the idle window counts from the
    ' last key.
    KogaVnesol = Now

  End Sub
#End Region

End Class
