' Yes/No confirmation dialog whose properties set the two button texts, the caption and two
' message lines. Each button sets DialogResult to Yes or No, closing a modally shown form with
' that answer. By default Esc counts as No, and MozeEsc can turn that off.
Option Strict Off
Option Explicit On 
Public Class MsgKraj
	Inherits System.Windows.Forms.Form

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()
        ' Making KopceNE the CancelButton lets Esc close the form with the No result.
        CancelButton = KopceNE
    End Sub
    Public Sub New(ByVal DefKopce As DaNe)
        MyBase.New()

        ' The value is stored before InitializeComponent runs.
        bDefKopce = DefKopce
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        CancelButton = KopceNE
    End Sub

    Dim bDefKopce As DaNe = DaNe.Da

    Public Property DA() As String
        Get
            Return KopceDA.Text
        End Get
        Set(ByVal Value As String)
            KopceDA.Text = Value
        End Set
    End Property

    Public Property NE() As String
        Get
            Return KopceNE.Text
        End Get
        Set(ByVal Value As String)
            KopceNE.Text = Value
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


    Dim bMozeEsc As Boolean = True
    Public Property MozeEsc() As Boolean
        Get
            Return bMozeEsc
        End Get
        Set(ByVal Value As Boolean)
            bMozeEsc = Value
            ' True restores Esc as No; False clears CancelButton, so Esc no longer answers the
            ' dialog.
            If bMozeEsc Then
                CancelButton = KopceNE
            Else
                CancelButton = Nothing
            End If
        End Set
    End Property


    Private Sub KopceDA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KopceDA.Click
        Me.DialogResult = Windows.Forms.DialogResult.Yes
    End Sub
    Private Sub KopceNE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KopceNE.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
    End Sub


End Class
