' Null/DBNull-safe conversions between database values, text and numbers.
Public Module Konv

    ' The "no date" value: a missing date is read as it, and it is sent in place of a date that
    ' is not to be used. Callers compare dates with 1900-01-01 to find it.
    Public Const DefDatum As Date = #1/1/1900#

    ' NULL becomes "". Values VB can convert go through CStr (a date at midnight without the
    ' time), others (e.g. TimeSpan, "hh:mm:ss") through ToString.
    Public Function ObjVoStr(ByVal Obj As Object) As String
        If Obj Is Nothing OrElse IsDBNull(Obj) Then Return ""
        If TypeOf Obj Is IConvertible Then Return CStr(Obj)
        Return Obj.ToString
    End Function

    Public Function ObjVoInt(ByVal Obj As Object) As Integer
        Return CInt(ObjVoDec(Obj))
    End Function

    ' NULL and text that is not a number give 0. A column's trailing zeros are dropped (DECIMAL(9,4) 80.0000 is 80), so
    ' the masks' narrow number boxes show a value as it was typed.
    Public Function ObjVoDec(ByVal Obj As Object) As Decimal
        If Obj Is Nothing OrElse IsDBNull(Obj) Then Return 0
        If TypeOf Obj Is String Then Return TxtVoDec(CStr(Obj))
        Return Convert.ToDecimal(Obj) / 1.0000000000000000000000000000D ' True is 1: the grids' check boxes are compared with 1
    End Function

    Public Function ObjVoSingle(ByVal Obj As Object) As Single
        Return CSng(ObjVoDec(Obj))
    End Function

    ' NULL and text that is not a date give DefDatum.
    Public Function ObjVoDate(ByVal Obj As Object) As Date
        If Obj Is Nothing OrElse IsDBNull(Obj) Then Return DefDatum
        If Not IsDate(Obj) Then Return DefDatum
        Return CDate(Obj)
    End Function

    Public Function ObjVoDateTime(ByVal Obj As Object) As Date
        Return ObjVoDate(Obj)
    End Function

    ' Numbers in text follow the regional settings, as NumTextBox writes and reads them.
    Public Function TxtVoDec(ByVal Tekst As String) As Decimal
        Dim Rez As Decimal
        ' Rez stays 0 when the text is not a number.
        Decimal.TryParse(Tekst, Globalization.NumberStyles.Any, Globalization.CultureInfo.CurrentCulture, Rez)
        Return Rez
    End Function

    Public Function TxtVoInt(ByVal Tekst As String) As Integer
        Return CInt(TxtVoDec(Tekst))
    End Function

    Public Function TxtVoInt16(ByVal Tekst As String) As Short
        Return CShort(TxtVoDec(Tekst))
    End Function

    Public Function TxtVoSingle(ByVal Tekst As String) As Single
        Return CSng(TxtVoDec(Tekst))
    End Function

    Public Function IntVoStr(ByVal Broj As Integer) As String
        Return Broj.ToString
    End Function

    ' A date as text for SQL statements, in the form every server reads the same way: yyyyMMdd.
    Public Function VoSqlDat(ByVal Datum As Date) As String
        Return Datum.ToString("yyyyMMdd")
    End Function

End Module
