' Finds the primary screen's size and records it in the shared TekRezolucija, which other code
' reads; only 800x600 and 1024x768 are recognized.
Imports System
Imports System.windows.Forms

Public Class EkranParam

    Public Enum Rezolucija As Integer
        r1024_768 = 0
        r_800_600 = 1
    End Enum

    Public Shared TekRezolucija As Rezolucija = Rezolucija.r1024_768

    Public Shared Sub NajdiRezolucija()

        Dim bObem As Rectangle

        bObem = Screen.AllScreens(0).Bounds

        ' Any other size leaves TekRezolucija as it was, so it keeps its default or the last
        ' recognized value.
        If bObem.Width = 800 AndAlso bObem.Height = 600 Then
            TekRezolucija = Rezolucija.r_800_600
        ElseIf bObem.Width = 1024 AndAlso bObem.Height = 768 Then
            TekRezolucija = Rezolucija.r1024_768
        End If

    End Sub

End Class
