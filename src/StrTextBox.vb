' Restricts a text box to a maximum length and, optionally, to a list of allowed codes packed into
' one fixed-width string. The constructors cut that string into slots. JasSumVoRed trims the text
' and checks it against those slots, and both the Validating override and VoRed rely on it; the
' override keeps focus in the box when the check fails. Entering the box calls FlexKeyb with the
' stored Tastaturi value, and passing validation calls EnglishKeyb.
Imports System.ComponentModel
Public Class StrTextBox
Inherits OpstTextBox
    ''' <summary>
    ''' sKoiVred holds the codes from index 1 upward, and index 0 is unused. An empty sVred means
    ''' there is no list, so only bMozePrazen applies.
    ''' </summary>
    Private iDolz As Integer, sVred As String, sKoiVred() As String, bMozePrazen As Boolean, tekGreska As ErrorProvider
    Private bDefKeyb As Tastaturi

    Public Sub New(ByVal Dolzina As Integer, Optional ByVal Vrednosti As String = "", Optional ByVal MozePrazen As Boolean = True, Optional ByVal errProv As ErrorProvider = Nothing)
        MyBase.New()
        iDolz = Dolzina
        sVred = Vrednosti
        bMozePrazen = MozePrazen
        tekGreska = errProv
        MaxLength = iDolz
        If sVred <> "" Then
            ' Vrednosti is read in chunks of Dolzina characters: "DANE" with Dolzina 2 gives ReDim
            ' (2), slot 1 "DA" and slot 2 "NE". Each chunk is trimmed so padded codes still match
            ' trimmed text.
            ReDim sKoiVred(CInt(sVred.Length / iDolz))
            sKoiVred(0) = ""
            Dim i As Integer = 0, s As String
            For j As Integer = 1 To sVred.Length Step iDolz
                s = Mid(sVred, j, iDolz)
                i += 1
                sKoiVred(i) = Mid(sVred, j, iDolz).Trim
            Next j
        End If
        bDefKeyb = Tastaturi.English
    End Sub

    Public Sub New(ByVal Dolzina As Integer, ByVal Vrednosti As String, ByVal MozePrazen As Boolean, ByVal errProv As ErrorProvider, ByVal DefKeyb As Tastaturi)
        MyBase.New()
        iDolz = Dolzina
        sVred = Vrednosti
        bMozePrazen = MozePrazen
        tekGreska = errProv
        MaxLength = iDolz
        If sVred <> "" Then
            ReDim sKoiVred(CInt(sVred.Length / iDolz))
            sKoiVred(0) = ""
            Dim i As Integer = 0, s As String
            For j As Integer = 1 To sVred.Length Step iDolz
                s = Mid(sVred, j, iDolz)
                i += 1
                sKoiVred(i) = Mid(sVred, j, iDolz).Trim
            Next j
        End If
        bDefKeyb = DefKeyb
    End Sub


    Protected Overrides Sub OnValidating(ByVal e As CancelEventArgs)
        Dim bJasSumVoRed As Boolean = JasSumVoRed()
        ' Disabled or read-only boxes are never blocked, but the check still runs and rewrites
        ' their text.
        If Enabled AndAlso Not [ReadOnly] AndAlso Not bJasSumVoRed Then
            e.Cancel = True
        End If
    End Sub

    Public Overrides Function VoRed() As Boolean
        Return JasSumVoRed()
    End Function

    Private Function JasSumVoRed() As Boolean
        ' Text is rewritten during the check, so calling VoRed also changes what the box shows.
        Text = Text.Trim
        If Not tekGreska Is Nothing Then tekGreska.SetError(Me, "")
        If sVred <> "" Then
            Text = Text.ToUpper
            ' Empty input is replaced with the last code in the list.
            If Text = "" Then
                Text = sKoiVred(UBound(sKoiVred))
                Return True
            End If
            For i As Integer = 1 To UBound(sKoiVred)
                If Text = sKoiVred(i) Then
                    Return True
                End If
            Next i
            ' With one-character codes, the digits 1 to 4 pick the code at that position: with
            ' "DN", "2" becomes "N", while "3" fails.
            If iDolz = 1 Then
                If Text = "1" Then
                    If UBound(sKoiVred) >= 1 Then
                        Text = sKoiVred(1)
                        Return True
                    End If
                ElseIf Text = "2" Then
                    If UBound(sKoiVred) >= 2 Then
                        Text = sKoiVred(2)
                        Return True
                    End If
                ElseIf Text = "3" Then
                    If UBound(sKoiVred) >= 3 Then
                        Text = sKoiVred(3)
                        Return True
                    End If
                ElseIf Text = "4" Then
                    If UBound(sKoiVred) >= 4 Then
                        Text = sKoiVred(4)
                        Return True
                    End If
                End If
            End If
            ' A mismatch fails without setting an error message.
            Return False
        End If
        If Not bMozePrazen AndAlso Text = "" Then
            If Not tekGreska Is Nothing Then tekGreska.SetError(Me, resTek.GetString("mora"))
            Return False
        End If
        Return True
    End Function

    Private Sub OpstTextBox_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Enter
        FlexKeyb(bDefKeyb)
    End Sub

    Private Sub OpstTextBox_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Validated
        EnglishKeyb()
    End Sub
End Class
