' Finds the decimal separator by formatting 1.23 under the current culture and checking for a
' comma. The result is cached in shared fields after the first call.
Imports System.Windows.Forms

Public Class RegSet
    Public Shared DecTocka As Char = "."
    Private Shared bNajdeEdnas As Boolean = False

    Public Shared Function NajdiSetirajDecTocka() As Char
        Dim ds As Decimal
        If bNajdeEdnas Then Return DecTocka
        ds = 1.23
        If ds.ToString.IndexOf(",") >= 0 Then
            DecTocka = ","
        Else
            DecTocka = "."
        End If
        bNajdeEdnas = True
        Return DecTocka
    End Function
End Class
