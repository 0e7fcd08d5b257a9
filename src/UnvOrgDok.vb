''' <summary>
''' Allows document type Sifra_dok by whole-word match in space-separated lists: a non-blank allow
''' list must contain it, else a non-blank deny list must not. A blank Sifra_oe or Sifra_dok allows
''' it; allow list "FA KA" rejects "F".
''' </summary>
Public Class UnvOrgDok
	Public Shared Function MozeOrgDok(ByVal Sifra_oe As String, ByVal Sifra_dok As String, _
 	   ByVal DozvTipdok As String, ByVal ZabrTipdok As String) As Boolean
		Dim DozvP As String
		Dim ZabrP As String

		Dim SifDok As String = " " & Sifra_dok & " "
		DozvP = " " & DozvTipdok.Trim & " "
		ZabrP = " " & ZabrTipdok.Trim & " "

		If Sifra_oe.Trim = "" OrElse Sifra_dok.Trim = "" Then
			Return True
		Else
			If DozvP.Trim <> "" Then
				If DozvP.IndexOf(SifDok) < 0 Then Return False
			ElseIf ZabrP.Trim <> "" Then
				If ZabrP.IndexOf(SifDok) >= 0 Then Return False
			End If
		End If

		Return True

	End Function

End Class
