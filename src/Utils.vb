''' <summary>
''' Formats a TimeSpan as hours, minutes and seconds. For example, 1 h 0 min 5 s gives "1 hr, 5
''' sec", and 90 minutes gives "1 hr, 30 min".
''' </summary>
Public NotInheritable Class Utils

    Private Sub New()
    End Sub

    Public Shared Function TimespanToString(ByVal ts As TimeSpan) As String
        Dim s As String = ""
        If ts.TotalHours >= 1 Then
            s = s & Math.Floor(ts.TotalHours) & " hr, "
        End If
        If ts.Minutes >= 1 Then
            s = s & ts.Minutes & " min, "
        End If
        If ts.TotalSeconds < 60 OrElse ts.Seconds <> 0 Then
            s = s & ts.Seconds & " sec"
        End If
        s = s.Trim(" "c, ","c)
        Return s
    End Function

End Class
