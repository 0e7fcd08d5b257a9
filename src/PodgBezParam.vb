Imports System.ComponentModel

Public Class PodgBezParam

    Public Sub New(ByVal KodTabela As String, ByVal AktMoznost As String)
        MyBase.New(KodTabela, AktMoznost)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Fixed height of 300, since this screen has no parameter fields.
    ''' </summary>
    Protected Overrides Function TocnaVisina() As Integer

        Return 300

    End Function

    ''' <summary>
    ''' No additional options are offered.
    ''' </summary>
    Protected Overrides Function ImaDodOpc() As Boolean

        Return False

    End Function

End Class
