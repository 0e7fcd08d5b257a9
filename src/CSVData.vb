' The data of a CSV export: the rows to write and the field separator.
Public Class CSVData

    Public CSVDataSet As DataSet
    Public Separator As Char

End Class
