' Extends the standard CheckBox with a flat look, digit keys that set its state, and Up/Down KeyUp
' events marked as handled. It also stores positional, tagging and enable-guard values for the
' code that places it. MojEnabled changes Enabled only while MozeEnabled is True.
Option Strict Off
Option Explicit On

Imports wPlata5.wPlata2

Public Class OpstCheckBox
    Inherits CheckBox
    Sub New()
        MyBase.New()
        Me.FlatStyle = Windows.Forms.FlatStyle.Flat
    End Sub
    Sub New(ByVal DaliThreeState As Boolean)
        MyBase.New()
        Me.FlatStyle = Windows.Forms.FlatStyle.Flat
        Me.ThreeState = DaliThreeState
    End Sub

    ''' <summary>
    ''' VoRed always returns True and VoFormat does nothing; subclasses override them to change
    ''' that.
    ''' </summary>
    Public Overridable Function VoRed() As Boolean
        Return True
    End Function
    Public Overridable Sub VoFormat()
    End Sub
    Private bDelOdKluc As Boolean = False
    Property DelOdKluc() As Boolean
        Get
            DelOdKluc = bDelOdKluc
        End Get
        Set(ByVal Value As Boolean)
            bDelOdKluc = Value
        End Set
    End Property

    ''' <summary>
    ''' In three-state mode "1" sets Checked, "0" or "2" sets Unchecked and "3" sets Indeterminate;
    ''' in two-state mode "3" does nothing. Handled is not set, so other keys keep the normal
    ''' behaviour.
    ''' </summary>
    Private Sub OpstCheckBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If Me.ThreeState Then
            If e.KeyChar = "1" Then
                Me.CheckState = CheckState.Checked
            ElseIf e.KeyChar = "0" OrElse e.KeyChar = "2" Then
                Me.CheckState = CheckState.Unchecked
            ElseIf e.KeyChar = "3" Then
                Me.CheckState = CheckState.Indeterminate
            End If
        Else
            If e.KeyChar = "1" Then
                Me.Checked = True
            ElseIf e.KeyChar = "0" OrElse e.KeyChar = "2" Then
                Me.Checked = False
            End If
        End If
    End Sub

    Private Sub OpstCheckBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        ' Only KeyUp is marked handled; KeyDown for the arrow keys is not touched.
        If e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then e.Handled = True
    End Sub

    ''' <summary>
    ''' XPole and YPole are plain stored numbers and are not tied to the control's Location.
    ''' </summary>
    Private bXPole As Integer = 0
    Property XPole() As Integer
        Get
            XPole = bXPole
        End Get
        Set(ByVal Value As Integer)
            bXPole = Value
        End Set
    End Property

    Private bYPole As Integer = 0
    Property YPole() As Integer
        Get
            YPole = bYPole
        End Get
        Set(ByVal Value As Integer)
            bYPole = Value
        End Set
    End Property


    ''' <summary>
    ''' When this is False, MojEnabled ignores calls, but setting Enabled directly still works.
    ''' </summary>
    Private bMozeEnabled As Boolean = True
    Property MozeEnabled() As Boolean
        Get
            MozeEnabled = bMozeEnabled
        End Get
        Set(ByVal Value As Boolean)
            bMozeEnabled = Value
        End Set
    End Property

    Private bSpecOzn As String = ""
    Property SpecOzn() As String
        Get
            SpecOzn = bSpecOzn
        End Get
        Set(ByVal Value As String)
            bSpecOzn = Value
        End Set
    End Property

    Sub MojEnabled(ByVal DaliEnabled As Boolean)
        If Not bMozeEnabled Then Exit Sub
        Me.Enabled = DaliEnabled
    End Sub

End Class
