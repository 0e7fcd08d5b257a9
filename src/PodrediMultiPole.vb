''' <summary>
''' Compares two Object arrays laid out as pairs of a type code followed by a value. A code of "N"
''' compares the following values as decimals, "D" compares them as dates, and any other code
''' compares them as strings. Pairs are checked in order, and the first non-zero result is returned.
''' For example, {"N",5,"S","b"} against {"N",5,"S","a"} ties on 5 and then returns a positive
''' result from "b" versus "a". If every pair ties, the result is 0. The codes and the loop length
''' come only from the first array.
''' </summary>
Public Class PodrediMultiPole
    Implements IComparer
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim s1 As Object() = CType(x, Object())
        Dim s2 As Object() = CType(y, Object())
        Dim ind As Integer

        Dim kol As Integer = s1.Length
        Dim rez As Integer = 0


        For ind = 0 To kol - 1 Step 2
            Dim offs As Integer = ind
            Dim tip As String = Konv.ObjVoStr(s1(offs))
            If tip = "N" Then
                Dim Dec1 As Decimal = Konv.ObjVoDec(s1(offs + 1))
                Dim Dec2 As Decimal = Konv.ObjVoDec(s2(offs + 1))
                rez = Dec1.CompareTo(Dec2)
                If rez <> 0 Then Return rez
            ElseIf tip = "D" Then
                Dim Dat1 As Date = Konv.ObjVoDate(s1(offs + 1))
                Dim Dat2 As Date = Konv.ObjVoDate(s2(offs + 1))
                rez = Dat1.CompareTo(Dat2)
                If rez <> 0 Then Return rez
            Else
                Dim st1 As String = Konv.ObjVoStr(s1(offs + 1))
                Dim st2 As String = Konv.ObjVoStr(s2(offs + 1))
                rez = st1.CompareTo(st2)
                If rez <> 0 Then Return rez
            End If
        Next
        Return rez
    End Function
End Class
