' Numeric text box that filters keystrokes to number characters, then parses, sign-checks and
' reformats its text on validation. Constructors and PostaviFormat set alignment, sign rules and a
' format string from NajdiFormat. JasSumVoRed is the single parse-and-check routine: OnValidating,
' VoRed and VoFormat all go through it. VoFormatEfik and VoFormat share the zero-as-blank
' formatting rules. With SoBezDanok on, "*" and "/" scale the value by the FaktorDanok delegate.
Option Strict On
Option Explicit On 

Imports System.ComponentModel
Imports System.Globalization

Public Class NumTextBox
    Inherits OpstTextBox
    Delegate Function FunkFaktorDanok() As Decimal

    Private bSamoInt As Boolean
    Private bKolkuDec As Integer = -1
    Private bMaxDec As Integer = -1
    ''' <summary>
    ''' 0 means no upper limit; a positive value caps the absolute value accepted.
    ''' </summary>
    Private bMaxBroj As Decimal = 0
    Private bFormatBroj As String = ""

    Private bNulaKakoBlank As FormatirackiOpcii
    Private bMozePoz As Boolean = True
    Private bMozeNeg As Boolean = True
    Private bMozeNula As Boolean = True

    Private bSoBezDanok As Boolean = False
    ''' <summary>
    ''' Must be assigned while SoBezDanok is on, because "*" and "/" call it directly.
    ''' </summary>
    Private bFaktorDanok As FunkFaktorDanok


    Public Property SoBezDanok() As Boolean
        Get
            Return bSoBezDanok
        End Get
        Set(ByVal Value As Boolean)
            bSoBezDanok = Value
        End Set
    End Property

    Public WriteOnly Property FaktorDanok() As FunkFaktorDanok
        Set(ByVal Value As FunkFaktorDanok)
            bFaktorDanok = Value
        End Set
    End Property

    Public Enum FormatirackiOpcii
        Defaultot = 0
        NulaKakoBlank = 1
        OstaviNula = 2
    End Enum

    Public Sub New()
        MyBase.New()
        Me.TextAlign = HorizontalAlignment.Right
    End Sub

    Public Sub New(ByVal MaxChar As Integer)
        Me.MaxLength = MaxChar
    End Sub

    Public Sub New(ByVal DaliNulaKakoBlank As FormatirackiOpcii, ByVal MaxChar As Integer)
        Me.MaxLength = MaxChar
        bNulaKakoBlank = DaliNulaKakoBlank
    End Sub

    Public Sub New(ByVal DaliNulaKakoBlank As FormatirackiOpcii)
        bNulaKakoBlank = DaliNulaKakoBlank
    End Sub

    Public Sub New(ByVal KojAlignment As HorizontalAlignment)
        Me.TextAlign = KojAlignment
    End Sub

    Public Sub New(ByVal PozNegNula As String)
        Me.TextAlign = HorizontalAlignment.Right
        SrediPozNeg(PozNegNula)
    End Sub

    Public Sub New(ByVal DaliNulaKakoBlank As FormatirackiOpcii, ByVal PozNegNula As String)
        bNulaKakoBlank = DaliNulaKakoBlank
        SrediPozNeg(PozNegNula)
    End Sub

    Public Sub New(ByVal KojAlignment As HorizontalAlignment, ByVal PozNegNula As String)
        Me.TextAlign = KojAlignment
        SrediPozNeg(PozNegNula)
    End Sub

    Public Sub New(ByVal SamoInt As Boolean)
        bSamoInt = SamoInt
        Me.TextAlign = HorizontalAlignment.Right
    End Sub


    ''' <summary>
    ''' Each character in PozNegNula enables one kind of value: "+" positive, "-" negative, "0"
    ''' zero. For example, "+0" accepts positives and zero but no negatives.
    ''' </summary>
    Private Sub SrediPozNeg(ByVal PozNegNula As String)
        bMozePoz = False : bMozeNeg = False : bMozeNula = False
        If PozNegNula.IndexOf("+") > -1 Then bMozePoz = True
        If PozNegNula.IndexOf("-") > -1 Then bMozeNeg = True
        If PozNegNula.IndexOf("0") > -1 Then bMozeNula = True
    End Sub

    Public Overloads Sub PostaviFormat(ByVal KolkuDec As Integer, ByVal MaxDec As Integer, ByVal MaxBroj As Decimal, _
    ByRef VratiFormat As String)
        bKolkuDec = KolkuDec : bMaxDec = MaxDec : bMaxBroj = MaxBroj
        bFormatBroj = NajdiFormat(KolkuDec, MaxDec)
        VratiFormat = bFormatBroj
    End Sub

    Public Overloads Sub PostaviFormat(ByVal KolkuDec As Integer, ByVal MaxDec As Integer, ByVal MaxBroj As Decimal)
        bKolkuDec = KolkuDec : bMaxDec = MaxDec : bMaxBroj = MaxBroj
        bFormatBroj = NajdiFormat(KolkuDec, MaxDec)
    End Sub

    ''' <summary>
    ''' Builds a .NET custom format: KolkuDec decimals always shown, extra optional ones up to
    ''' MaxDec. For example, (0,0) gives "0", (0,3) gives "0.###", (2,1) gives "0.00" and (2,4)
    ''' gives "0.00##".
    ''' </summary>
    Public Shared Function NajdiFormat(ByVal KolkuDec As Integer, ByVal MaxDec As Integer) As String

        If KolkuDec <= 0 Then
            If MaxDec <= 0 Then
                NajdiFormat = "0"
            Else
                NajdiFormat = "0." & ("#".PadRight(MaxDec, CChar("#")))
            End If
        ElseIf MaxDec <= KolkuDec Then
            NajdiFormat = "0." & ("0".PadRight(KolkuDec, CChar("0")))
        Else
            NajdiFormat = "0." & ("0".PadRight(KolkuDec, CChar("0"))) & ("#".PadRight(MaxDec - KolkuDec, CChar("#")))
        End If
    End Function

    Public Property MozePoz() As Boolean
        Get
            Return bMozePoz
        End Get
        Set(ByVal Value As Boolean)
            bMozePoz = Value
        End Set
    End Property

    Public Property MozeNeg() As Boolean
        Get
            Return bMozeNeg
        End Get
        Set(ByVal Value As Boolean)
            bMozeNeg = Value
        End Set
    End Property

    Public Property MozeNula() As Boolean
        Get
            Return bMozeNula
        End Get
        Set(ByVal Value As Boolean)
            bMozeNula = Value
        End Set
    End Property

    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        'allow user to enter digits, backspace and decimal point
        MyBase.OnKeyPress(e)
        ' Only digits, the separator in LorriBex.sDecCh, "-" and Backspace reach the text; every
        ' other character is swallowed. The base handler runs first, so KeyPress subscribers still
        ' see it.
        If Not Char.IsDigit(e.KeyChar) And _
        e.KeyChar <> LorriBex.sDecCh And _
        e.KeyChar <> "-" And _
        e.KeyChar <> ChrW(Keys.Back) Then

            If bSoBezDanok Then
                If e.KeyChar = "*" Then
                    Dim celivMal As Decimal
                    ' Multiplies the current value by the tax factor, then reformats and selects
                    ' all, so the next digit replaces the result.
                    celivMal = Konv.TxtVoDec(Text) * bFaktorDanok()
                    VoFormatEfik(celivMal)
                    SelectAll()
                ElseIf e.KeyChar = "/" Then
                    Dim celivMal As Decimal
                    celivMal = Konv.TxtVoDec(Text) / bFaktorDanok()
                    VoFormatEfik(celivMal)
                    SelectAll()
                End If
            End If

            e.Handled = True
        End If
    End Sub 'OnKeyPress

    Protected Overrides Sub OnValidating(ByVal e As CancelEventArgs)

        Dim voRed As Boolean = False
        Dim BrSnimen As Decimal
        voRed = JasSumVoRed(BrSnimen)
        If voRed = True Then
            VoFormatEfik(BrSnimen)
        End If
        ' Invalid input cancels validation and keeps focus only while the box is editable;
        ' disabled or read-only boxes never block.
        If Me.Enabled = True AndAlso Me.ReadOnly = False Then
            e.Cancel = Not voRed
        End If
    End Sub
    Public Overrides Function VoRed() As Boolean
        Dim jbr As Decimal
        Return JasSumVoRed(jbr)
    End Function
    ''' <summary>
    ''' Returns validity, and through ByRef Broj the number after sign coercion. Blank text counts
    ''' as valid with Broj = 0. Parsing uses NumberStyles.Any with the current culture, and a parse
    ''' failure returns False.
    ''' </summary>
    Private Function JasSumVoRed(ByRef Broj As Decimal) As Boolean
        Dim sText As String = Text.Trim
        Broj = 0
        If sText = "" Then
            Return True
        Else
            Try
                Broj = Decimal.Parse(sText, NumberStyles.Any)
                If bMaxBroj > 0 AndAlso bMaxBroj < Math.Abs(Broj) Then
                    JasSumVoRed = False
                    Exit Function
                End If
                ' When positives are barred but negatives allowed, the sign is flipped instead of
                ' rejecting: "5" under "-0" becomes -5. The next check mirrors this for negatives.
                If bMozePoz = False AndAlso Broj > 0 Then
                    If bMozeNeg = True Then
                        Broj = -(Math.Abs(Broj))
                    Else
                        JasSumVoRed = False
                        Exit Function
                    End If
                End If
                If bMozeNeg = False AndAlso Broj < 0 Then
                    If bMozePoz = True Then
                        Broj = Math.Abs(Broj)
                    Else
                        JasSumVoRed = False
                        Exit Function
                    End If
                End If
                ' The zero check runs after sign coercion, so it sees the final value.
                If bMozeNula = False AndAlso Broj = 0 Then
                    JasSumVoRed = False
                    Exit Function
                End If
            Catch ex As Exception
                JasSumVoRed = False
                Exit Function
            End Try
            Return True
        End If
    End Function
    ''' <summary>
    ''' With OstaviNula, text that is exactly "0" is left untouched. Otherwise the value is
    ''' formatted, and under NulaKakoBlank or OstaviNula a zero result is blanked; for example, 0
    ''' with format "0.00" gives "0.00", then "".
    ''' </summary>
    Public Sub VoFormatEfik(ByVal Broj As Decimal)
        If bNulaKakoBlank = FormatirackiOpcii.OstaviNula AndAlso Text.Trim = "0" Then
        Else
            Text = Broj.ToString(bFormatBroj)
            If bNulaKakoBlank = FormatirackiOpcii.NulaKakoBlank OrElse _
            bNulaKakoBlank = FormatirackiOpcii.OstaviNula Then
                If Konv.TxtVoDec(Text) = 0 Then
                    Text = ""
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Applies the same rules as VoFormatEfik but only when the current text is valid, so invalid
    ''' input stays as typed.
    ''' </summary>
    Public Overrides Sub VoFormat()
        Dim Broj As Decimal

        If JasSumVoRed(Broj) = True Then
            If bNulaKakoBlank = FormatirackiOpcii.OstaviNula AndAlso Text.Trim = "0" Then
            Else
                Text = Broj.ToString(bFormatBroj)
                If bNulaKakoBlank = FormatirackiOpcii.NulaKakoBlank OrElse _
                bNulaKakoBlank = FormatirackiOpcii.OstaviNula Then
                    If Konv.TxtVoDec(Text) = 0 Then
                        Text = ""
                    End If
                End If
            End If
        End If
    End Sub 'VoFormat
End Class
