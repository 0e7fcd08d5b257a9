' The notice a form shows over itself while a long job runs. It sits inside the owner form, so
' Location is relative to the owner. The text comes from ResNasi.StatusPor by the danger level;
' with JaviDodOpc.Prekin a second line tells how to interrupt (the owner form handles the key).
Public Class JaviPor
    Inherits System.Windows.Forms.Form

    Public Enum OpasNivo
        Pecatenje
        Pregled
        Opasno
        Azuriranje
        Brisenje
    End Enum

    Public Enum JaviDodOpc
        Nisto
        Prekin
    End Enum

    Private bNivo As OpasNivo
    Private bOpc As JaviDodOpc
    Private lblPor As New Label

    Public Sub New(ByVal Nivo As OpasNivo, ByVal Sopstvenik As Form, ByVal Opc As JaviDodOpc)
        bNivo = Nivo
        bOpc = Opc
        TopLevel = False
        FormBorderStyle = FormBorderStyle.FixedSingle
        ControlBox = False
        ShowInTaskbar = False
        BackColor = Color.LightYellow
        Size = New Size(320, 70)
        lblPor.Dock = DockStyle.Fill
        lblPor.TextAlign = ContentAlignment.MiddleCenter
        Controls.Add(lblPor)
        Visible = False
        ' With no anchor the notice keeps its place, the centre, when the owner is resized.
        Anchor = AnchorStyles.None
        Location = New Point((Sopstvenik.ClientSize.Width - Width) \ 2, (Sopstvenik.ClientSize.Height - Height) \ 2)
        Sopstvenik.Controls.Add(Me)
    End Sub

    Private Sub Prikazi(ByVal Nivo As OpasNivo)
        Dim Por2 As String = ""
        Dim Por As String = ResNasi.StatusPor(Nivo, Por2)
        If bOpc = JaviDodOpc.Prekin Then Por = Por & vbCrLf & Por2
        lblPor.Text = Por
        Visible = True
        BringToFront()
        Refresh()
    End Sub

    Public Sub Javi()
        Prikazi(bNivo)
    End Sub

    Public Sub Brisi()
        Visible = False
    End Sub

    ' While a save runs, the printing that follows it replaces the text.
    Public Sub JaviPecatenjeVoTek()
        Prikazi(OpasNivo.Pecatenje)
    End Sub

    Public Sub JaviBrisenje()
        Prikazi(OpasNivo.Brisenje)
    End Sub

    Public Sub BrisiBrisenje()
        Brisi()
    End Sub

End Class
