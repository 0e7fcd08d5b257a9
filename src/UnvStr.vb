''' <summary>
''' Removes every occurrence of a character, pads or cuts a string to an exact width, and writes a
''' date as day/month/year through LorriBex.SrediSifra.
''' </summary>
Public Class UnvStr

	Public Shared Function IscistiOdChar(ByVal wPole As String, ByVal wOdChar As String) As String
		Dim Vt As String = ""
		If Not wPole Is Nothing Then
			Dim wSt As Integer = wPole.Length
			Dim I As Integer
			Dim wP As String
			For I = 0 To wSt - 1
				wP = wPole.Substring(I, 1)
				' wOdChar is compared with single characters, so a longer wOdChar removes nothing;
				' Nothing input gives an empty string.
				If wP <> wOdChar Then
					Vt = Vt & wP
				End If
			Next

		End If
		Return Vt
	End Function

	Public Shared Function LevoPopolni(ByVal OrigPole As String, ByVal PotrebnaDolz As Integer, ByVal PopolniSo As Char) As String

		Dim OvaDolz As Integer = OrigPole.Length
		If OvaDolz = PotrebnaDolz Then
			Return OrigPole
		ElseIf OvaDolz > PotrebnaDolz Then
			' Both padding functions cut overlong input from the right, keeping its start:
			' LevoPopolni("12345", 3, "0"c) gives "123", LevoPopolni("7", 3, "0"c) gives "007".
			Return OrigPole.Substring(0, PotrebnaDolz)
		End If

		Return OrigPole.PadLeft(PotrebnaDolz, PopolniSo)

	End Function

	Public Shared Function DesnoPopolni(ByVal OrigPole As String, ByVal PotrebnaDolz As Integer, ByVal PopolniSo As Char) As String

		Dim OvaDolz As Integer = OrigPole.Length
		If OvaDolz = PotrebnaDolz Then
			Return OrigPole
		ElseIf OvaDolz > PotrebnaDolz Then
			Return OrigPole.Substring(0, PotrebnaDolz)
		End If

		Return OrigPole.PadRight(PotrebnaDolz, PopolniSo)

	End Function

	Public Shared Function DatumVoStrDMY(ByVal Datum As Date) As String
		Dim ovaStr As String
		ovaStr = LorriBex.SrediSifra(Datum.Day.ToString, 2) & "/" & _
		 LorriBex.SrediSifra(Datum.Month.ToString, 2) & "/" & _
		 LorriBex.SrediSifra(Datum.Year.ToString, 4)
		Return ovaStr
	End Function

End Class
