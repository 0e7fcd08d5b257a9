' List box that expands when entered or clicked and collapses to a single row on validation, Enter
' or double-click.
Imports System.ComponentModel
Imports System.Windows.Forms

Public Class OpstListBox
    Inherits ListBox
    Private bDelOdKluc As Boolean = False

    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Enter reuses the double-click path, so both confirm the choice the same way.
        If e.KeyChar = ChrW(Keys.Enter) Then
            Me.OnDoubleClick(e)
        End If
    End Sub

    Private Function ListBoxVoRed() As Boolean
        Return True
    End Function


    Private Sub OpstListBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        ' Height grows by 15 per item up to 10 items, so 4 items give 60; longer lists cap at 150
        ' and use the always-visible scroll bar.
        If Me.Items.Count <= 10 Then
            Me.Height = Me.Items.Count * 15
        Else
            Me.Height = 150
        End If
        Me.ScrollAlwaysVisible = True
    End Sub

    Protected Overrides Sub OnClick(ByVal e As System.EventArgs)
        ' A click replays the Enter handling, expanding a list again after it was collapsed.
        Me.OnEnter(e)
    End Sub

    ''' <summary>
    ''' Enter and double click end here. The list shrinks to one row,
    ''' shows the selection and moves focus on by sending Tab.
    ''' </summary>
    Protected Overrides Sub OnDoubleClick(ByVal e As System.EventArgs)
        Me.Height = 20
        Me.TopIndex = Me.SelectedIndex
        SendKeys.Send(ChrW(Keys.Tab))
    End Sub

    Protected Overrides Sub OnValidating(ByVal e As CancelEventArgs)
        ' Collapses like a double-click but sends no Tab; setting TopIndex keeps the selected row
        ' in view at the single-row height.
        Me.Height = 20
        Me.TopIndex = Me.SelectedIndex
    End Sub

    Public Sub New()
        Me.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Public Property DelOdKluc() As Boolean
        Get
            DelOdKluc = bDelOdKluc
        End Get
        Set(ByVal Value As Boolean)
            bDelOdKluc = Value
        End Set
    End Property
End Class
