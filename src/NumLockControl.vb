' Declares user32 keyboard entry points and constants for the Num Lock, Scroll Lock and Caps Lock
' virtual keys.
Option Strict On
Option Explicit On 

Public Class NumLockControl
    Private Declare Sub keybd_event Lib "user32" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Long, ByVal dwExtraInfo As Long)

    Private Declare Function GetKeyboardState Lib "user32" (ByVal pbKeyState As Byte) As Long
    Private Declare Function SetKeyboardState Lib "user32" (ByVal lppbKeyState As Byte) As Long

    Private Const VK_NUMLOCK As Integer = &H90
    Private Const VK_SCROLL As Integer = &H91
    Private Const VK_CAPITAL As Integer = &H14
    ''' <summary>
    ''' These flags combine in keybd_event's dwFlags; a key tap is one call without KEYEVENTF_KEYUP
    ''' followed by one with it.
    ''' </summary>
    Private Const KEYEVENTF_EXTENDEDKEY As Integer = &H1
    Private Const KEYEVENTF_KEYUP As Integer = &H2
    Private Const VER_PLATFORM_WIN32_NT As Integer = 2
    Private Const VER_PLATFORM_WIN32_WINDOWS As Integer = 1

    Public Sub New()
    End Sub
    Public Sub UkluciNumLock()
    End Sub
    Public Sub IskluciNumLock()
    End Sub
End Class
