''' <summary>
''' Array helpers: ShiftNadolu moves elements ZaKolku places toward the end from index KadeVmetni
''' on, dropping the last ZaKolku. Each DodajElementBaza overload grows the ByRef array by one and
''' stores the new element last.
''' </summary>
Public Class UnvPole

	Public Shared Sub ShiftNadolu(ByVal acPole() As String, ByVal KadeVmetni As Integer, ByVal ZaKolku As Integer)
		Dim iMax As Integer = UBound(acPole)
		Dim i As Integer
		' E.g. {a,b,c,d,e} with KadeVmetni 1 and ZaKolku 2 becomes {a,b,c,b,c}; slots 1 and 2 keep
		' old values for the caller to overwrite.
		For i = iMax To (KadeVmetni + ZaKolku) Step -1
			acPole(i) = acPole(i - ZaKolku)
		Next
	End Sub

	''ova ne kopira!!!
	Public Shared Sub DodajElementBaza(ByRef Pole() As BazaOpstObj, ByVal NovElem As BazaOpstObj)
		Dim StaraDolz As Integer
		If (Pole Is Nothing) Then
			StaraDolz = 0
		Else
			StaraDolz = UBound(Pole) + 1
		End If
		' An empty array (UBound -1) is handled like Nothing.
		If StaraDolz = 0 Then
			ReDim Pole(StaraDolz)
		Else : ReDim Preserve Pole(StaraDolz)
		End If
		Pole(StaraDolz) = NovElem
	End Sub

	Public Shared Sub DodajElementBaza(ByRef Pole() As String, ByVal NovElem As String)
		Dim StaraDolz As Integer
		If (Pole Is Nothing) Then
			StaraDolz = 0
		Else
			StaraDolz = UBound(Pole) + 1
		End If
		If StaraDolz = 0 Then
			ReDim Pole(StaraDolz)
		Else : ReDim Preserve Pole(StaraDolz)
		End If
		Pole(StaraDolz) = NovElem
	End Sub

	Public Shared Sub DodajElementBaza(ByRef Pole() As Decimal, ByVal NovElem As Decimal)
		Dim StaraDolz As Integer
		If (Pole Is Nothing) Then
			StaraDolz = 0
		Else
			StaraDolz = UBound(Pole) + 1
		End If
		If StaraDolz = 0 Then
			ReDim Pole(StaraDolz)
		Else : ReDim Preserve Pole(StaraDolz)
		End If
		Pole(StaraDolz) = NovElem
	End Sub

End Class
