' Single-button message dialog whose properties read and write the button text, the window caption
' and two message labels. Clicking the button sets DialogResult to Yes, which closes the form when
' it is shown modally and reports Yes to the caller.
Option Strict Off
Option Explicit On 
Public Class MsgKopce
	Inherits System.Windows.Forms.Form

	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

    Public Property DA() As String
        Get
            Return KopceDA.Text
        End Get
        Set(ByVal Value As String)
            KopceDA.Text = Value
        End Set
    End Property
    Public Property Naslov() As String
        Get
            Return Me.Text
        End Get
        Set(ByVal Value As String)
            Me.Text = Value
        End Set
    End Property
    Public Property Poraka() As String
        Get
            Return lblPoraka.Text
        End Get
        Set(ByVal Value As String)
            lblPoraka.Text = Value
        End Set
    End Property
    Public Property Poraka2() As String
        Get
            Return lblPoraka2.Text
        End Get
        Set(ByVal Value As String)
            lblPoraka2.Text = Value
        End Set
    End Property


    Private Sub KopceDA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KopceDA.Click
        Me.DialogResult = Windows.Forms.DialogResult.Yes
    End Sub

End Class
