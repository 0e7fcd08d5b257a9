''' <summary>
''' Orders DataGridMojColumnStyle objects by their Podredlivo string using ordinal comparison, which
''' is case-sensitive and ignores culture.
''' </summary>
Public Class PodrediCol
    Implements IComparer

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim sred1 As DataGridMojColumnStyle = x
        Dim sred2 As DataGridMojColumnStyle = y
        Dim s1 As String = sred1.Podredlivo
        Dim s2 As String = sred2.Podredlivo

        Return String.CompareOrdinal(s1, s2)
    End Function
End Class
