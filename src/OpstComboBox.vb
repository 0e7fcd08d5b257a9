''' <summary>
''' Provides a combo box base whose data loading is left to derived classes through the overridable
''' NapolniPodatoci, NapolnetVeke and PrefrliSeNaGrid. Entering, clicking, typing and the
''' context-menu refresh all route into NapolniPodatoci with different flags, and the list may drop
''' down after each of them. On entry NapraviPriVlez resets Vnesol and KogaVnesol for subclasses to
''' use. Enter is turned into a Tab so focus moves on, and Escape or leaving the control closes the
''' drop-down.
''' </summary>
Public Class OpstComboBox : Inherits ComboBox
  Private bDelOdKluc As Boolean = False
  Private bForsEnabled As Boolean = False
  Protected Vnesol As String = ""
  Protected KogaVnesol As Date = Now
  Private bPagackiPriVlez As Boolean

  ''' <summary>
  ''' The refresh item added to this menu forces a reload through OsveziOdTabela.
  ''' </summary>
  Private WithEvents MeniDesenKlik As New ContextMenu


  Public Sub New(ByVal KojKomboStil As ComboBoxStyle, ByVal DaliSortiran As Boolean)
    NewCombo(KojKomboStil, DaliSortiran, True)
  End Sub

  ''' <summary>
  ''' PagackiPriVlez decides whether the list drops down by itself on entry; the two-argument
  ''' constructor passes True.
  ''' </summary>
  Public Sub New(ByVal KojKomboStil As ComboBoxStyle, ByVal DaliSortiran As Boolean, ByVal PagackiPriVlez As Boolean)
    NewCombo(KojKomboStil, DaliSortiran, PagackiPriVlez)
  End Sub

  Private Sub NewCombo(ByVal KojKomboStil As ComboBoxStyle, ByVal DaliSortiran As Boolean, ByVal PagackiPriVlez As Boolean)
    With Me
      .DropDownStyle = KojKomboStil
      .Sorted = DaliSortiran
      bPagackiPriVlez = PagackiPriVlez
      SrediDesnoMeni()

    End With
  End Sub

  Private Sub SrediDesnoMeni()
    With MeniDesenKlik.MenuItems
      .Add(New MenuItem(resTek.GetStrRob("m-refresh"), New EventHandler(AddressOf Me.OsveziOdTabela)))

    End With
    Me.ContextMenu = MeniDesenKlik

  End Sub

  Sub OsveziOdTabela(ByVal sender As Object, ByVal e As System.EventArgs)
      ' The True flag asks the subclass to reload even when its data is already loaded.
      NapolniPodatoci(True, False)
  End Sub

  Private Function ComboBoxVoRed() As Boolean
    Return True
  End Function

  Private Sub OpstComboBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
    ' The base NapolnetVeke returns True, so by default the second argument of NapolniPodatoci is
    ' True on Enter.
    If NapolnetVeke() Then
      NapraviPriVlez(True, False)
    Else
      NapraviPriVlez(False, False)
    End If
  End Sub


  Protected Overrides Sub OnClick(ByVal e As System.EventArgs)
    NapraviPriVlez(False, True)
  End Sub

  Protected Sub NapraviPriVlez(ByVal UslovnoPolni As Boolean, ByVal BaramDropDown As Boolean)

    Vnesol = ""
    KogaVnesol = Now
    NapolniPodatoci(False, UslovnoPolni)
    ' A click always opens the list; entry opens it only when bPagackiPriVlez is set.
    If bPagackiPriVlez Or BaramDropDown Then Me.DroppedDown = True


  End Sub

  Protected Overridable Sub NapolniPodatoci(ByVal ForsPolnenje As Boolean, ByVal OdEnter As Boolean)
  End Sub

  Protected Overridable Function NapolnetVeke() As Boolean
    Return True
  End Function

  Protected Overridable Sub PrefrliSeNaGrid()
  End Sub

  Public Property DelOdKluc() As Boolean
    Get
      Return (bDelOdKluc)
    End Get
    Set(ByVal Value As Boolean)
      bDelOdKluc = Value

    End Set
  End Property

  Public Property ForsEnabled() As Boolean
    Get
      Return bForsEnabled
    End Get
    Set(ByVal Value As Boolean)
      bForsEnabled = Value
    End Set
  End Property

  Private Sub OpstComboBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    ' Any key other than Enter or Escape, pressed without Alt or Control, reaches the branches
    ' below.
    If Not (e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Escape Or e.Alt = True) _
      And (e.Control = False) Then
      ' F12 hands off to PrefrliSeNaGrid, F2 to F11 are ignored, and any other key, F1 included,
      ' reloads the data and opens the list.
      If e.KeyCode = Keys.F12 Then
        PrefrliSeNaGrid()
      ElseIf e.KeyCode = Keys.F2 Or e.KeyCode = Keys.F3 Or e.KeyCode = Keys.F4 _
      Or e.KeyCode = Keys.F5 Or e.KeyCode = Keys.F6 Or e.KeyCode = Keys.F7 _
      Or e.KeyCode = Keys.F8 Or e.KeyCode = Keys.F9 Or e.KeyCode = Keys.F10 _
      Or e.KeyCode = Keys.F11 Then


      Else

        NapolniPodatoci(False, False)

        Me.DroppedDown = True
      End If


    End If
  End Sub

  Private Sub OpstComboBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
    If e.KeyChar = ChrW(Keys.Enter) Then
      ' Turns Enter into a Tab so focus moves to the next control, and setting Handled stops
      ' further handling of the Enter key.
      SendKeys.Send(vbTab)

      e.Handled = True
    ElseIf e.KeyChar = ChrW(Keys.Escape) Then
      If Me.DroppedDown Then
        Me.DroppedDown = False
      End If
      e.Handled = True
    End If
  End Sub

  Private Sub OpstComboBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
    DroppedDown = False
  End Sub


End Class
