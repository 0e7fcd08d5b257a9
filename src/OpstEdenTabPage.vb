''' <summary>
''' Tab page that sets its own background color when built; the two-argument form does so only when
''' the screen type is TipoviEkrani.Podg, also adding a single-line border, and otherwise keeps the
''' base page's look.
''' </summary>
Public Class OpstEdenTabPage
    Inherits OpstTabPage

    Public Sub New(ByVal PodTip As String)
        MyBase.New(PodTip)
        Me.BackColor = Color.FromArgb(214, 214, 231)
    End Sub

    Public Sub New(ByVal PodTip As String, ByVal KojEkran As TipoviEkrani)
        MyBase.New(PodTip)
        If KojEkran = TipoviEkrani.Podg Then
            Me.BackColor = Color.FromArgb(204, 232, 214)
            Me.BorderStyle = BorderStyle.FixedSingle
        End If
    End Sub

    Private Sub OpstEdenTabPage_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
    End Sub
End Class
