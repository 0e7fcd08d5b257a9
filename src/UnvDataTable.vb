''' <summary>
''' Copies and totals tables held by name in the DataSet passed in. KopirajRedovi copies one table's
''' schema and rows under a new name. It then appends every row of a second table through
''' KopirajRed, which copies values by column name over the source table's columns, so each of those
''' columns must also exist in the copy. VratiSuma walks one table and returns the totals of two
''' columns as a two-element array.
''' </summary>
Public Class UnvDataTable

	Public Shared Sub KopirajTabela(ByVal PostIme As String, ByVal NovoIme As String, ByRef dsGl As DataSet)
		Dim NovTabela As New DataTable(NovoIme)
		NovTabela = dsGl.Tables(PostIme).Copy
		NovTabela.TableName = NovoIme
		' Tables.Add throws if the set already holds a table named NovoIme.
		dsGl.Tables.Add(NovTabela)
	End Sub

	Public Shared Function KopirajRedovi(ByVal PostIme1 As String, ByVal PostIme2 As String, ByVal NovoIme As String, ByRef dsGl As DataSet) As DataTable
		Dim NovTabela, OldTabela As DataTable
		Dim VoRed, OdRed As DataRow
		NovTabela = dsGl.Tables(PostIme1).Copy
		NovTabela.TableName = NovoIme
		OldTabela = dsGl.Tables(PostIme2).Copy
		For Each OdRed In OldTabela.Rows
			VoRed = NovTabela.NewRow
			KopirajRed(OdRed, VoRed, OldTabela)
			NovTabela.Rows.Add(VoRed)
		Next
		dsGl.Tables.Add(NovTabela)
		Return NovTabela
	End Function

	Public Shared Function KopirajRed(ByVal OdRed As DataRow, ByVal VoRed As DataRow, ByVal OdTabela As DataTable) As DataRow
		Dim DolzinaKol As DataColumn
		For Each DolzinaKol In OdTabela.Columns
			VoRed.Item(DolzinaKol.ColumnName) = OdRed.Item(DolzinaKol.ColumnName)
		Next
		Return VoRed
	End Function

	Public Shared Function VratiSuma(ByVal ImeTabela As String, ByVal ImePole As String, ByVal ImePole2 As String, ByRef dsGl As DataSet) As Decimal()
		Dim Row As DataRow
		Dim MyTable As DataTable
		Dim sumaBudz As Decimal = 0
		Dim iznosSum(1) As Decimal
		Dim iznosSum2 As Decimal = 0
		MyTable = dsGl.Tables(ImeTabela)
		For Each Row In MyTable.Rows
			sumaBudz = sumaBudz + Konv.ObjVoDec(Row.Item(ImePole))
			iznosSum2 = iznosSum2 + Konv.ObjVoDec(Row.Item(ImePole2))
		Next
		iznosSum(0) = sumaBudz
		iznosSum(1) = iznosSum2

		Return iznosSum

	End Function

End Class
