''' <summary>
''' Rounds to 0–4 decimals with Math.Round, which rounds Decimal midpoints to even, or with option 5
''' to the nearest half; other options return the amount unchanged.
''' </summary>
Public Class UnvZaokr

    Public Shared Function Zaokr(ByVal Iznos As Decimal, ByVal Opc123450 As Integer) As Decimal

        If Opc123450 = 5 Then Return Zaokr5(Iznos)
        If Opc123450 >= 0 AndAlso Opc123450 <= 4 Then
            Return System.Math.Round(Iznos, Opc123450)
        End If
        Return Iznos

    End Function

    Public Shared Function Zaokr5(ByVal wNum As Decimal) As Decimal

        Dim wInt As Decimal

        If wNum < 0 Then
            Return -1 * Zaokr5(-1 * wNum)
        End If

        wInt = Int(wNum)

        ' Fractions up to 0.255 go down, above 0.755 up, else to .5: 2.26 gives 2.5.
        If (wNum - wInt) <= 0.255 Then
            Return wInt
        End If
        If (wNum - wInt) > 0.755 Then
            Return wInt + 1
        End If
        Return wInt + 0.5

    End Function

End Class
