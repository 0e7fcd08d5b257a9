' Fills a code combo box with a customer's bank entries. KomObjZemi clears the box, and only when
' BazaKomint.Podigni returns True for the customer code does CistoObjZemi run SP_PregledKBanki on
' modPrv.cn. It adds one item per row, keyed by RbrBan, with ZiroSka, ImeBanka and ImeKor joined
' by spaces as text. A non-zero procedure return value empties the list again; an exception shows
' a message box and closes an open reader.
Imports System.Data.SqlClient
Public Class UnvKomBanki

    Public Shared Sub KomObjZemi(ByVal SifKup As String, ByVal lstObj As OpstSifComboBox)
        Dim bzKomBanki As New BazaKomint
        lstObj.BrisiCelaLista()
        Dim Greska As Greski
        If bzKomBanki.Podigni(SifKup, PodigniOpcii.Postoecki, Greska) Then
            CistoObjZemi(SifKup, lstObj)
        End If
    End Sub

	Private Shared Sub CistoObjZemi(ByVal SifKup As String, ByVal lstObj As OpstSifComboBox)
		'zima podatoci za objekti za dadeniot klient (tekovniot)
		Dim strImeBanka As String = ""
		Dim cmdBanki As SqlCommand
		Dim strImeKor As String = ""
		Dim strShifra As String
		Dim strTmp As String
		Dim rdrBanki As SqlDataReader
		Dim strProc As String
		Dim fOK As Boolean

		Dim iCount As Integer = 0
		cmdBanki = New SqlCommand
		strProc = "SP_PregledKBanki"
		Try
			With cmdBanki
				.CommandType = CommandType.StoredProcedure
				.CommandText = strProc
				.Connection = modPrv.cn
				.Parameters.Clear()
				.Parameters.Add(New SqlParameter("@Sifra_Kup", SifKup))
				.Parameters.Add(New SqlParameter("@Greska", SqlDbType.Int))
				.Parameters("@Greska").Direction = ParameterDirection.ReturnValue
				rdrBanki = .ExecuteReader(CommandBehavior.Default)
					Do While rdrBanki.Read
						strShifra = rdrBanki("RbrBan").ToString
						strImeBanka = rdrBanki("ImeBanka").ToString
						strImeKor = rdrBanki("ImeKor").ToString
						strTmp = rdrBanki("ZiroSka").ToString & " " & strImeBanka & " " & strImeKor
						lstObj.Dodaj(strShifra, strTmp)
						If strShifra <> "0" Then
							iCount = iCount + 1
						End If
					Loop
					rdrBanki.Close()
				' The return value is read only after the reader is closed, because SqlClient
				' fills return and output parameters once the results have been consumed.
				If Convert.ToInt32(.Parameters("@Greska").Value) = 0 Then
					fOK = True
				Else : fOK = False
				End If
				If Not fOK Then
					lstObj.BrisiCelaLista()
				End If
			End With
		Catch ex As Exception
			fOK = False
			MessageBox.Show(ex.GetBaseException.ToString & " " & ex.Message)
			If Not rdrBanki Is Nothing Then
				If Not rdrBanki.IsClosed Then
					rdrBanki.Close()
				End If
			End If
		End Try
	End Sub

End Class
