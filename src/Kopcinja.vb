''' <summary>
''' Each shared method creates a fresh NumLockControl, calls one method on it, and silently swallows
''' any exception, so callers never see a failure.
''' </summary>
Public Class Kopcinja
    Public Shared Sub VkluciNum()
        Try
            Dim oNLC As New NumLockControl
            oNLC.UkluciNumLock()
        Catch ex As Exception

        End Try

    End Sub

    Public Shared Sub IskluciNum()
        Try
            Dim oNLC As New NumLockControl
            oNLC.IskluciNumLock()
        Catch ex As Exception

        End Try

    End Sub
End Class
