' Single-button message dialog that shows its text in a text box rather than a label, with
' properties for the button text, caption and message. Clicking the button sets DialogResult to
' Yes, which closes a modally shown form.
Option Strict Off
Option Explicit On 
Public Class MsgOpst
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
            Return txtPoraka.Text
        End Get
        Set(ByVal Value As String)
            txtPoraka.Text = Value
        End Set
    End Property


    Private Sub KopceDA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KopceDA.Click
        Me.DialogResult = Windows.Forms.DialogResult.Yes
    End Sub

End Class
