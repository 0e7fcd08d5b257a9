''' <summary>
''' Date column of the program's DataGridViews. The cell holds a Date, shows it as dd.MM.yyyy and
''' takes typed dates as d.M.yyyy, d.M.yy, ddMMyyyy or ddMMyy (an empty cell is no date).
''' </summary>
Public Class DataGridViewDatumColumnMoj
    Inherits DataGridViewColumn

    Public Sub New()
        MyBase.New(New DatumKelija)
        DefaultCellStyle.Format = "dd.MM.yyyy"
    End Sub

    Public Class DatumKelija
        Inherits DataGridViewTextBoxCell

        Private Shared ReadOnly Formati() As String = {"d.M.yyyy", "d.M.yy", "ddMMyyyy", "ddMMyy", "d/M/yyyy", "d/M/yy"}

        Public Overrides ReadOnly Property ValueType() As Type
            Get
                Return GetType(Date)
            End Get
        End Property

        Public Overrides Function ParseFormattedValue(ByVal formattedValue As Object, ByVal cellStyle As DataGridViewCellStyle, _
                ByVal formattedValueTypeConverter As System.ComponentModel.TypeConverter, ByVal valueTypeConverter As System.ComponentModel.TypeConverter) As Object
            Dim Tekst As String = Konv.ObjVoStr(formattedValue).Trim
            Dim Datum As Date
            If Tekst = "" Then Return DBNull.Value
            If Date.TryParseExact(Tekst, Formati, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, Datum) Then Return Datum
            Return MyBase.ParseFormattedValue(formattedValue, cellStyle, formattedValueTypeConverter, valueTypeConverter)
        End Function
    End Class
End Class
