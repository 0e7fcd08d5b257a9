''' <summary>
''' Holds a name, a code and a checked flag for one list entry. The two-argument constructor leaves
''' the flag False, and the three-argument one sets it. The name and code cannot change after
''' construction, but the flag can be set at any time.
''' </summary>
Public Class ArrListBox

    Private sIme As String
    Private sKod As String
    Private sCekiran As Boolean

    Public Sub New(ByVal Ime As String, ByVal Kod As String)
        sIme = Ime
        sKod = Kod
    End Sub

    Public Sub New(ByVal Ime As String, ByVal Kod As String, ByVal Cekiran As Boolean)
        sIme = Ime
        sKod = Kod
        sCekiran = Cekiran
    End Sub

    ReadOnly Property getIme() As String
        Get
            getIme = sIme
        End Get
    End Property

    ReadOnly Property getKod() As String
        Get
            Return sKod
        End Get

    End Property
    Public Property Cekiran() As Boolean
        Get
            Return sCekiran
        End Get
        Set(ByVal Value As Boolean)
            sCekiran = Value
        End Set
    End Property


End Class
