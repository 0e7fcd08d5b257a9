''' <summary>
''' Narrow marker column of DataGridViewBridanoSifra (heading "i"): a plain text cell holding the
''' row's mark; the caller sets its style (wrapped text, left aligned).
''' </summary>
Public Class DataGridViewFlagColumn
    Inherits DataGridViewTextBoxColumn
End Class
