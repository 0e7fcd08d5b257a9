''' <summary>
''' Supplies timeout values scaled from TekParam.DefTimeOutIzv: the standard one is the base value,
''' and the larger tiers multiply it by 5, 15 and 30.
''' </summary>
Public Class TekOpc
    Public Shared Function TimeOutStd() As Integer
        Return TekParam.DefTimeOutIzv
    End Function
    Public Shared Function TimeOutGolem() As Integer
        Return TekParam.DefTimeOutIzv * 5
    End Function
    Public Shared Function TimeOutOgromen() As Integer
        Return TekParam.DefTimeOutIzv * 30
    End Function

    Public Shared Function TimeOutPogolem() As Integer
        Return TekParam.DefTimeOutIzv * 15
    End Function

    Public Sub New()

    End Sub

End Class
