''' <summary>
''' A text box that carries a DatumTextBox built by whichever constructor is used, from date limits
''' or from time and date flags. The parameterless constructor keeps a default one, and the DatumBox
''' property can replace it.
''' </summary>
Public Class OpstTextDatum
    Inherits OpstTextBox
    Dim bDatumBox As New DatumTextBox

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal OgraniciDatum As DatumTextBox.OgranicuvanjaDatum)
        MyBase.New()
        bDatumBox = New DatumTextBox(OgraniciDatum)
    End Sub

    Public Sub New(ByVal SoVreme As Boolean, ByVal SoDatum As Boolean)
        MyBase.New()
        bDatumBox = New DatumTextBox(SoVreme, SoDatum)
    End Sub

    Property DatumBox() As DatumTextBox
        Get
            Return bDatumBox
        End Get
        Set(ByVal Value As DatumTextBox)
            bDatumBox = Value
        End Set
    End Property

End Class
