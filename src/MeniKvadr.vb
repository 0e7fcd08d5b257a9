''' <summary>
''' The tile menu, shown by mdiPrv as an MDI child: one tile per definition picked by MeniParam
''' (header and its keys), four tiles in a row. A click on a key opens its window through
''' MeniAktSite.MeniAkt. The two buttons at the bottom raise PromeniUser (sign off and sign in
''' again, key "a-logoff-on") and Kraj (end the program after a question, key "a-kraj").
''' </summary>
Public Class MeniKvadr
    Inherits System.Windows.Forms.Form

    Public Event Kraj()
    Public Event PromeniUser()

    Private bTip As TipoviMaski

    Public Sub New(ByVal Tip As TipoviMaski)
        MyBase.New()
        bTip = Tip
        NacrtajEkran()
    End Sub

    ''' <summary>
    ''' Tiles that hold only a header (5 to 9) or no element at all are not drawn. Gusta gives
    ''' smaller rows and font than the other mask types.
    ''' </summary>
    Private Sub NacrtajEkran()
        Const Sirina As Integer = 230
        Dim Visina As Integer = If(bTip = TipoviMaski.Gusta, 22, 28)
        Dim aM() As String
        Dim grp As GroupBox
        Dim kopce As Button
        Dim n, i, y As Integer
        Dim DnoY, RedY As Integer

        Me.SuspendLayout()
        Me.Font = New Font(LorriBex.fontTekNum, If(bTip = TipoviMaski.Gusta, 8.25F, 9.75F))
        Me.FormBorderStyle = FormBorderStyle.None
        Me.StartPosition = FormStartPosition.Manual
        Me.Location = New Point(0, 0)

        For Each aM In MeniParam.KvadrMeni
            If aM Is Nothing OrElse UBound(aM) < 1 Then Continue For
            grp = New GroupBox
            grp.Text = MeniAktSite.MeniMapIme(aM(0))
            y = 20
            For i = 1 To UBound(aM)
                If aM(i) = "-" Then
                    y += Visina \ 2
                Else
                    kopce = New Button
                    kopce.FlatStyle = FlatStyle.Flat
                    kopce.TextAlign = ContentAlignment.MiddleLeft
                    kopce.Text = MeniAktSite.MeniMapIme(aM(i))
                    kopce.Tag = aM(i)
                    kopce.SetBounds(8, y, Sirina - 16, Visina)
                    AddHandler kopce.Click, AddressOf Stavka_Click
                    grp.Controls.Add(kopce)
                    y += Visina + 2
                End If
            Next
            If n Mod 4 = 0 Then RedY = DnoY + 10
            grp.SetBounds(10 + (n Mod 4) * (Sirina + 10), RedY, Sirina, y + 8)
            Me.Controls.Add(grp)
            DnoY = Math.Max(DnoY, grp.Bottom)
            n += 1
        Next

        kopce = New Button
        kopce.Text = MeniAktSite.MeniMapIme("a-logoff-on")
        kopce.SetBounds(10, DnoY + 10, 150, Visina + 4)
        AddHandler kopce.Click, AddressOf LogOffOn_Click
        Me.Controls.Add(kopce)
        kopce = New Button
        kopce.Text = MeniAktSite.MeniMapIme("a-kraj")
        kopce.SetBounds(170, DnoY + 10, 150, Visina + 4)
        AddHandler kopce.Click, AddressOf Kraj_Click
        Me.Controls.Add(kopce)

        Me.ClientSize = New Size(Math.Max(Math.Min(n, 4) * (Sirina + 10) + 10, 330), kopce.Bottom + 10)
        Me.ResumeLayout()
    End Sub

    Private Sub Stavka_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        MeniAktSite.MeniAkt(CType(sender, Button).Tag)
    End Sub

    Private Sub LogOffOn_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent PromeniUser()
    End Sub

    ''' <summary>
    ''' Asks the same way modPrv.ImaKon does (MsgKraj with texts from the menu resources); only
    ''' Yes ends the program.
    ''' </summary>
    Private Sub Kraj_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim RM As Resources.ResourceManager = ResNasi.ResMeniDaj
        Dim m As New MsgKraj()
        With m
            .Poraka = RM.GetString("Kraj")
            .Naslov = RM.GetString("KrajNasl")
            .DA = RM.GetString("KopceDA")
            .NE = RM.GetString("KopceNE")
        End With
        If m.ShowDialog() = DialogResult.Yes Then RaiseEvent Kraj()
    End Sub

End Class
