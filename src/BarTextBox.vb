' Turns the text box into bar-code input. Ctrl+B, or "#" typed into an empty box, starts a capture
' in which letters and digits go into pAkumBar instead of the box, and Enter ends it by writing
' the collected code into Text. Leaving the control cancels any pending capture.
Option Strict On
Option Explicit On 
Imports System.ComponentModel

Public Class BarTextBox
    Inherits OpstTextBox

    Private bPocnaBarKod As Boolean         ' Дали од овој настан ја читаме вредноста
    Private pAkumBar As String              ' Акумулира бар вредност

    Public Sub New()
        ' Зачитувај отпочеток
        bPocnaBarKod = False
    End Sub
    Public ReadOnly Property PocnaBarKod() As Boolean
        Get
            Return bPocnaBarKod
        End Get
    End Property

    ' Тука почнуваат нови настани
    Private Sub BarTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Restarts any capture already in progress and discards the characters collected so far.
        If e.KeyCode = Keys.B AndAlso e.Control = True Then
            pAkumBar = ""
            bPocnaBarKod = True
            e.Handled = True
        End If
    End Sub
    Private Sub BarTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Локална променлива  
        Dim c As Char

        ' Зачувај го карактерот
        c = e.KeyChar

        ' Обиди се да препознаеш # на бирачка табла
        If c = "#"c Then
            Dim s As String = Me.Text.Trim
            ' After trimming, the box must be blank or hold just "#". With "12" already typed, "#"
            ' passes on as ordinary input.
            If s = "" OrElse s = "#" Then
                pAkumBar = ""
                bPocnaBarKod = True
                e.Handled = True
                Exit Sub
            End If
        End If

        ' Промена?
        If Char.IsLetterOrDigit(c) Then ImaPromena = True

        ' Започни со читање код
        If Not bPocnaBarKod Then Exit Sub
        If Char.IsLetterOrDigit(c) Then
            pAkumBar &= c
            e.Handled = True
        ElseIf c = ChrW(13) Then ' Enter
            bPocnaBarKod = False
            e.Handled = True
            Me.Text = pAkumBar
            ImaPromena = True
            ' Because bPocnaBarKod is now False, the re-sent Enter is not swallowed here and
            ' reaches the form as a normal Enter. An empty scan sends nothing.
            If Me.Text <> "" Then SendKeys.Send(vbCr)
        End If

    End Sub
    Private Sub BarTextBox_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Validating
        bPocnaBarKod = False
    End Sub


End Class
