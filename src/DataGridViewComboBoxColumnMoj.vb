''' <summary>
''' Code-list column of the program's DataGridViews: a combo box over DataSource that keeps the
''' code (ValueMember) in the cell and shows the name (DisplayMember). Outside editing the cell
''' looks like a text cell, and typing picks the matching name.
''' </summary>
Public Class DataGridViewComboBoxColumnMoj
    Inherits DataGridViewComboBoxColumn

    Public Sub New()
        MyBase.New()
        DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing
        DisplayStyleForCurrentCellOnly = True
        AutoComplete = True
    End Sub
End Class
