' Date helpers: first and last day of a month, first day of a year, a date and time from text.
Public Module DatVre

    Public Function PrvDatumMesec(ByVal Datum As Date) As Date
        Return New Date(Datum.Year, Datum.Month, 1)
    End Function

    Public Function PrvDatumGod(ByVal Datum As Date) As Date
        Return New Date(Datum.Year, 1, 1)
    End Function

    ' GodMes is the year and month as text: "YYYY/MM", "YYYY.MM" or "YYYYMM".
    Public Function PosledenDatVoMesec(ByVal GodMes As String) As Date
        Dim God As Integer = CInt(GodMes.Trim.Substring(0, 4))
        Dim Mes As Integer = CInt(Right(GodMes.Trim, 2))
        Return New Date(God, Mes, Date.DaysInMonth(God, Mes))
    End Function

    ' DatumTekst is "yyyy-MM-dd" and VremeTekst "HH:mm:ss". Text that is not a date throws.
    Public Function NapraviDatumVreme(ByVal DatumTekst As String, ByVal VremeTekst As String) As Date
        Return Date.ParseExact(DatumTekst & " " & VremeTekst, "yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
    End Function

End Module
