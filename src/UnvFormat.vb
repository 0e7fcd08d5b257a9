''' <summary>
''' Builds display keys by trimming each part and joining the parts with fixed separators, e.g.
''' OeDokBroj(" 01 ", "FA", "12 ") gives "01-FA/12"; the last part of TipnalBrojDok_PI is appended
''' untrimmed.
''' </summary>
Public Class UnvFormat

	Public Shared Function OeDokBroj(ByVal wOe As String, ByVal wDok As String, ByVal wBroj As String) As String
		Return wOe.Trim & "-" & wDok.Trim & "/" & wBroj.Trim
	End Function

	Public Shared Function TipnalBrojnal(ByVal wTipNal As String, ByVal wBrojNal As String) As String
		Return wTipNal.Trim & "/" & wBrojNal.Trim
	End Function

	Public Shared Function TipnalBrojnal(ByVal wTipNal As String, ByVal wBrojNal As Integer) As String
		Return wTipNal.Trim & "/" & wBrojNal.ToString
	End Function

	Public Shared Function TipnalBrojDok_PI(ByVal wTipNal As String, ByVal wBrojDok As String, ByVal wPI As String) As String
		Return wTipNal.Trim & "/" & wBrojDok.Trim & "-" & wPI
	End Function

End Class
