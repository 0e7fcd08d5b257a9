''' <summary>
''' A multiline text box with both scroll bars and its own keyboard default, English unless given.
''' It applies that default on Enter and English after Validated, alongside the base class handlers,
''' and it skips the base character check.
''' </summary>
Public Class OpstTextBoxMulti
    Inherits OpstTextBox

    Dim bDefKeyb As Tastaturi = Tastaturi.English

    Public Sub New()
        MyBase.New()
        ScrollBars = Windows.Forms.ScrollBars.Both
        Multiline = True
    End Sub

    Public Sub New(ByVal DefKeyb As Tastaturi)
        MyBase.New()
        ScrollBars = Windows.Forms.ScrollBars.Both
        Multiline = True
        bDefKeyb = DefKeyb
    End Sub

    Private Sub OpstTextBoxMulti_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter
        FlexKeyb(bDefKeyb)
    End Sub

    Private Sub OpstTextBoxMulti_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Validated
        EnglishKeyb()
    End Sub

    Protected Overrides Function Proveri_Char_Sanity() As Boolean
        Return True
    End Function
End Class
