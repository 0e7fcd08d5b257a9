''' <summary>
''' Date column added by DataGridViewMoj.DodajDatumKolona1: the same date cell as
''' DataGridViewDatumColumnMoj, with the two-digit-year display dd.MM.yy of the narrower columns.
''' </summary>
Public Class DataGridViewDatumColumnMoj1
    Inherits DataGridViewDatumColumnMoj

    Public Sub New()
        MyBase.New()
        DefaultCellStyle.Format = "dd.MM.yy"
    End Sub
End Class
