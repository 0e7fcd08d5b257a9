''' <summary>
''' Defines three small UI helper types that share no state. The first is a flat-styled radio button
''' that carries a key-field flag and an integer. The second is a code-and-name pair whose ToString
''' output depends on a display mode chosen at construction. The third is an abstract tab page that
''' stores a subtype string passed to its constructor.
''' </summary>
Public Class OpstRadioButton
  Inherits System.Windows.Forms.RadioButton

  Private bDelOdKluc As Boolean = False
  Private bKojPoRed As Integer = 0

  Public Sub New()

    MyBase.New()

    Me.FlatStyle = FlatStyle.Flat

  End Sub

  Public Property DelOdKluc() As Boolean
    Get
      Return bDelOdKluc
    End Get
    Set(ByVal Value As Boolean)
      bDelOdKluc = Value
    End Set
  End Property

  Public Property KojPoRed() As Integer
    Get
      Return bKojPoRed
    End Get
    Set(ByVal Value As Integer)
      bKojPoRed = Value
    End Set
  End Property

End Class

Public Class OpstSifrovnik

  Public Enum KakovSifrovnikString
    ImePaSifra
    SifraPaIme
    SamoSifra
    SamoIme
  End Enum

  Private bSifra As String
  Private bIme As String
  Private bNasTip As KakovSifrovnikString
  Private bDolzSifra As Integer

  Public Sub New(ByVal Sifra As String, ByVal Ime As String, _
  ByVal NasTip As KakovSifrovnikString, ByVal wDolzSifra As Integer)

    bSifra = Sifra
    bIme = Ime
    bNasTip = NasTip
    bDolzSifra = wDolzSifra

  End Sub

  Public Overrides Function ToString() As String

    ' A code of one space with an empty name is rendered as four spaces, before any display mode
    ' is checked.
    If bSifra = " " AndAlso bIme = "" Then
      Return " ".PadRight(4)
    End If

    If bNasTip = KakovSifrovnikString.ImePaSifra Then
      Return bIme + "   (" + bSifra.ToString + ")"
    ElseIf bNasTip = KakovSifrovnikString.SifraPaIme Then
      ' The bracketed code is padded to the code length plus three, for the brackets and a space,
      ' so that names line up. With code "12" and length 8, "(12)" becomes 11 characters followed
      ' by the name.
      Return ("(" + bSifra.ToString + ")").PadRight(bDolzSifra + 3) + bIme
    ElseIf bNasTip = KakovSifrovnikString.SamoIme Then
      Return bIme
    ElseIf bNasTip = KakovSifrovnikString.SamoSifra Then
      Return bSifra.ToString
    End If

  End Function

  Public Property Sifra() As String
    Get
      Return bSifra
    End Get
    Set(ByVal Value As String)
      bSifra = Value
    End Set
  End Property

  ''' <summary>
  ''' Integer view of the same code: reads go through Konv.TxtVoInt, and writes store the decimal
  ''' string.
  ''' </summary>
  Public Property SifraKakoInt() As Integer
    Get
      Return Konv.TxtVoInt(bSifra)
    End Get
    Set(ByVal Value As Integer)
      bSifra = Value.ToString
    End Set
  End Property

  Public Property Ime() As String
    Get
      Return bIme
    End Get
    Set(ByVal Value As String)
      bIme = Value
    End Set
  End Property

End Class

Public MustInherit Class OpstTabPage
  Inherits TabPage

  Private bPodTip As String

  Public Sub New(ByVal pPodTip As String)

    bPodTip = pPodTip

  End Sub

  Public Property PodTip() As String
    Get
      Return bPodTip
    End Get
    Set(ByVal Value As String)
      bPodTip = Value
    End Set
  End Property

End Class
