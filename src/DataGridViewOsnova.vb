''' <summary>
''' Base of the program's grids (DataGridViewMoj, DataGridViewBridanoSifra): what Mono's DataGridView
''' does otherwise than .NET's. Mono never raises RowValidating, RowValidated and DefaultValuesNeeded, nor
''' RowsAdded for the row the user adds; they are raised here when the user leaves a row (keyboard or
''' mouse) or the grid, and when the user enters the new row.
''' </summary>
Public Class DataGridViewOsnova
    Inherits DataGridView

    Private bProverenaKelija, bKrajNaNovRed As DataGridViewCellEventArgs

    Protected Overrides Function SetCurrentCellAddressCore(ByVal columnIndex As Integer, ByVal rowIndex As Integer, _
    ByVal setAnchorCellAddress As Boolean, ByVal validateCurrentCell As Boolean, ByVal throughMouseClick As Boolean) As Boolean
        ' The rows cleared (F2, the reset after a save) with a cell of the new row in edit: Mono would make that row
        ' one of the rows in the middle of the clearing; .NET drops it with the others, so its edit is dropped.
        If rowIndex < 0 AndAlso IsCurrentCellInEditMode AndAlso CurrentCell.RowIndex = NewRowIndex Then CancelEdit()
        If bKrajNaNovRed IsNot Nothing Then
            Dim e As DataGridViewCellEventArgs = bKrajNaNovRed
            bKrajNaNovRed = Nothing
            If e.RowIndex < NewRowIndex Then
                ZavrsiEdit(e)
                OnRowsAdded(New DataGridViewRowsAddedEventArgs(NewRowIndex, 1))
                Return False
            End If
        End If
        Dim Red As DataGridViewRow = CurrentRow
        SetCurrentCellAddressCore = MyBase.SetCurrentCellAddressCore(columnIndex, rowIndex, setAnchorCellAddress, validateCurrentCell, throughMouseClick)
        If Red IsNot Nothing AndAlso Red IsNot CurrentRow Then ValidirajRed(Red)
    End Function

    ''' <summary>
    ''' Mono raises CellValidated before it puts the edited value into the cell (.NET after), and ends the
    ''' edit of a cell of the new row before it makes that row one of the rows (until then its cells read
    ''' empty), then moves the current cell to the next new row. CellValidated and CellEndEdit are raised
    ''' once the value is in: with CellEndEdit, and for the new row instead of that move (with RowsAdded for
    ''' the next new row); the current cell stays in the row, as with .NET.
    ''' </summary>
    Protected Overrides Sub OnCellValidated(ByVal e As DataGridViewCellEventArgs)
        bProverenaKelija = e
    End Sub

    Protected Overrides Sub OnCellEndEdit(ByVal e As DataGridViewCellEventArgs)
        If e.RowIndex = NewRowIndex Then bKrajNaNovRed = e Else ZavrsiEdit(e)
    End Sub

    Private Sub ZavrsiEdit(ByVal e As DataGridViewCellEventArgs)
        Dim Proverena As DataGridViewCellEventArgs = bProverenaKelija
        bProverenaKelija = Nothing
        If Proverena IsNot Nothing Then MyBase.OnCellValidated(Proverena)
        MyBase.OnCellEndEdit(e)
    End Sub

    ''' <summary>
    ''' Mono removes the cell editor while it still is the form's active control; the form then gives the focus to
    ''' its first field, and leaving that field can reload the grid. The grid takes the focus first, as .NET's does.
    ''' </summary>
    Protected Overrides Sub OnControlRemoved(ByVal e As ControlEventArgs)
        If TypeOf e.Control Is IDataGridViewEditingControl AndAlso GetContainerControl() IsNot Nothing _
        AndAlso GetContainerControl().ActiveControl Is e.Control Then Focus()
        MyBase.OnControlRemoved(e)
    End Sub

    ''' <summary>
    ''' Mono's grid entered with no current cell keeps none; .NET's makes the first cell of its first row current.
    ''' </summary>
    Protected Overrides Sub OnEnter(ByVal e As EventArgs)
        MyBase.OnEnter(e)
        If CurrentCell Is Nothing AndAlso Rows.Count > 0 Then CurrentCell = Rows(0).Cells.Cast(Of DataGridViewCell)().FirstOrDefault(Function(k) k.Visible)
    End Sub

    Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
        MyBase.OnValidating(e)
        If CurrentRow IsNot Nothing AndAlso Not ValidirajRed(CurrentRow) Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' Mono raises UserAddedRow when the current cell enters the new row, where .NET raises DefaultValuesNeeded.
    ''' </summary>
    Protected Overrides Sub OnUserAddedRow(ByVal e As DataGridViewRowEventArgs)
        OnDefaultValuesNeeded(e)
        MyBase.OnUserAddedRow(e)
        OnRowsAdded(New DataGridViewRowsAddedEventArgs(e.Row.Index, 1))
    End Sub

    ''' <summary>
    ''' A row still in the grid and not the empty new row is validated; False when a handler cancels.
    ''' </summary>
    Private Function ValidirajRed(ByVal Red As DataGridViewRow) As Boolean
        If Red.Index < 0 OrElse Red.IsNewRow Then Return True
        Dim e As New DataGridViewCellCancelEventArgs(-1, Red.Index)
        OnRowValidating(e)
        If Not e.Cancel Then OnRowValidated(New DataGridViewCellEventArgs(-1, Red.Index))
        Return Not e.Cancel
    End Function
End Class
