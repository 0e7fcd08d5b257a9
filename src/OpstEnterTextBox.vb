' Text box carrying three caller-set flags (DelOdKluc, MozeReadOnly, ImaPromena) plus overridable
' VoRed and VoFormat hooks, whose base versions return True and do nothing.
Imports System.Windows.Forms
Imports System.Drawing

Public Class OpstEnterTextBox
    Inherits TextBox


    Private bDelOdKluc As Boolean = False
    Private bMozeReadOnly As Boolean = True
    Private bImaPromena As Boolean = False

    Public Overridable Function VoRed() As Boolean
        Return True
    End Function

    Public Overridable Sub VoFormat()
    End Sub


    Public Property DelOdKluc() As Boolean
        Get
            DelOdKluc = bDelOdKluc
        End Get
        Set(ByVal Value As Boolean)
            bDelOdKluc = Value
        End Set
    End Property

    Public Property MozeReadOnly() As Boolean
        Get
            MozeReadOnly = bMozeReadOnly
        End Get
        Set(ByVal Value As Boolean)
            bMozeReadOnly = Value
        End Set
    End Property

    Public Property ImaPromena() As Boolean
        Get
            ImaPromena = bImaPromena
        End Get
        Set(ByVal Value As Boolean)
            bImaPromena = Value
        End Set
    End Property

    ''' <summary>
    ''' Switches the read-only state together with a matching background color; when MozeReadOnly is
    ''' False it returns at once, so that box keeps its current editability and color.
    ''' </summary>
    Public Sub MojReadOnly(ByVal DaliReadOnly As Boolean)
        If Not bMozeReadOnly Then Exit Sub
        Me.ReadOnly = DaliReadOnly

        If Me.ReadOnly Then
            Me.BackColor = SystemColors.Control
        Else
            Me.BackColor = Color.WhiteSmoke
        End If
    End Sub

End Class
