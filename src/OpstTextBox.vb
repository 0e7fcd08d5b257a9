' Serves as the base text box for the others. It switches read-only together with its colour only
' when MozeReadOnly allows it. Validating keeps focus while ImaMultiChars finds the text
' unacceptable, and subclasses can change that check. On Enter it applies the box's keyboard
' layout through FlexKeyb, and MakKeyb runs after validation.
Option Strict On

Public Class OpstTextBox
    Inherits TextBox

    Dim bDelOdKluc As Boolean = False
    Dim bMozeReadOnly As Boolean = True
    Dim bImaPromena As Boolean = False
    ''' <summary>
    ''' This is passed to FlexKeyb on Enter. The parameterless constructor leaves it at the enum's
    ''' default value.
    ''' </summary>
    Dim bDefKeyb As Tastaturi

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal DefKeyb As Tastaturi)
        MyBase.New()
        bDefKeyb = DefKeyb
    End Sub

    ''' <summary>
    ''' Both hooks are overridable: VoRed returns True here and VoFormat does nothing.
    ''' </summary>
    Overridable Function VoRed() As Boolean
        Return True
    End Function

    Overridable Sub VoFormat()
    End Sub

    ''' <summary>
    ''' This is only stored here and nothing in this class reads it.
    ''' </summary>
    Property DelOdKluc() As Boolean
        Get
            Return bDelOdKluc
        End Get
        Set(ByVal Value As Boolean)
            bDelOdKluc = Value
        End Set
    End Property

    Property MozeReadOnly() As Boolean
        Get
            Return bMozeReadOnly
        End Get
        Set(ByVal Value As Boolean)
            bMozeReadOnly = Value
        End Set
    End Property

    Property ImaPromena() As Boolean
        Get
            Return bImaPromena
        End Get
        Set(ByVal Value As Boolean)
            bImaPromena = Value
        End Set
    End Property

    ''' <summary>
    ''' Does nothing when MozeReadOnly is False. A read-only box gets the system Control colour and
    ''' an editable one gets WhiteSmoke.
    ''' </summary>
    Public Sub MojReadOnly(ByVal DaliReadOnly As Boolean)
        If Not bMozeReadOnly Then Exit Sub

        [ReadOnly] = DaliReadOnly
        If [ReadOnly] Then
            BackColor = SystemColors.Control
        Else
            BackColor = Color.WhiteSmoke
        End If
    End Sub

    Private Sub OpstTextBox_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Validating
        If Not Proveri_Char_Sanity() Then
            ' Cancelling keeps focus in the box until the text passes the check.
            e.Cancel = True
        End If

    End Sub

    Protected Overridable Function Proveri_Char_Sanity() As Boolean
        If ImaMultiChars(Text) Then
            ' The message is shown through Por with this key before validation fails.
            Por("ima-multi-chars")
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' A click right on the end of the text leaves Mono's caret one past the text, where BackSpace or a typed
    ''' key ends the program; selecting the same again puts it back at the end.
    ''' </summary>
    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        ' The base handler runs first, so the caret check sees the selection after the click.
        MyBase.OnMouseUp(e)
        If SelectionStart + SelectionLength > TextLength Then Me.Select(SelectionStart, SelectionLength)
    End Sub

    Private Sub OpstTextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter
        FlexKeyb(bDefKeyb)
    End Sub

    Private Sub OpstTextBoxMulti_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Validated
        ' Despite its name this handler belongs to OpstTextBox and runs after every successful
        ' validation.
        MakKeyb()
    End Sub

End Class
