Public Class UnvMulti
	' tri javni funkcii za neka gi menuvame tastaturite
	' eden parametar
	' ili true ili false, vo zavisnost dali uspeal ili ne
	' eden Enum za tipovi na tastature

    Public Enum Tastaturi
        English
        MK
    End Enum
    Private Const _ENGLISH As String = "ENGLISH"
    Private Const _MK As String = "MACED"
    ''' <summary>
    ''' Returns False both for an enum value outside English and MK and when no layout matches.
    ''' </summary>
    Public Shared Function FlexKeyb(ByVal KojKeyb As Tastaturi) As Boolean
        If KojKeyb = Tastaturi.English Then
            Return KeybPostavi(_ENGLISH)
        ElseIf KojKeyb = Tastaturi.MK Then
            Return KeybPostavi(_MK)
        End If
    End Function
    Public Shared Function EnglishKeyb() As Boolean
        Return KeybPostavi(_ENGLISH)
    End Function
    Public Shared Function MakKeyb() As Boolean
        Return KeybPostavi(_MK)
    End Function
    Private Shared Function KeybPostavi(ByVal wKod As String) As Boolean
        For Each inptlang As InputLanguage In InputLanguage.InstalledInputLanguages
            ' Matches the first installed layout whose upper-cased culture display name starts
            ' with wKod, for example "ENGLISH (UNITED STATES)".
            If inptlang.Culture.DisplayName.ToUpper.StartsWith(wKod) Then
                InputLanguage.CurrentInputLanguage = inptlang
                Return True
            End If
        Next
        Return False
	End Function

	''' <summary>
	''' Returns True only if some character has Asc code 63, which is "?".
	''' </summary>
	Public Shared Function ImaMultiChars(ByVal wStr As String) As Boolean
		Dim tmpAr() As Char = wStr.ToCharArray
		Dim tmpChar As Char
		For Each tmpChar In tmpAr
			If Asc(tmpChar) = 63 Then Return True
		Next
	End Function
End Class
