''' <summary>
''' The left quick menu in mdiPrv.pnlLevoPrv. Every screen gives its list through DefMeniLevo when
''' it gets focus (EkranOpst_Enter). The key "a-akt-levo" turns the panel on and off; it starts
''' off.
''' </summary>
Public Class MeniLevo

    Public Shared LevoAktivno As Boolean = False

    ' The last list shown, so that turning the panel on shows the current screen's list.
    Private Shared bPoslMeni() As String

    ''' <summary>
    ''' An empty key leaves a gap, an "h-" key (F8, F11, F12) is a key hint that opens nothing, and
    ''' every other key is a link to MeniAktSite.MeniAkt. Nothing or an empty list hides the panel.
    ''' </summary>
    Public Shared Sub MeniLevoPrik(ByVal acMeni() As String)
        Dim pnl As Panel
        Dim lbl As Label
        Dim lnk As LinkLabel
        Dim y As Integer = 5

        If modPrv.oForm Is Nothing Then Exit Sub
        bPoslMeni = acMeni
        pnl = modPrv.oForm.pnlLevoPrv
        Do While pnl.Controls.Count > 0
            pnl.Controls(0).Dispose()
        Loop
        modPrv.oForm.LevPanelGolemina(Not acMeni Is Nothing AndAlso acMeni.Length > 0)
        If pnl.Width = 0 Then Exit Sub

        For Each sKod As String In acMeni
            If sKod = "" Then
                y += 10
            Else
                If sKod.StartsWith("h-") Then
                    lbl = New Label
                Else
                    lnk = New LinkLabel
                    lnk.Tag = sKod
                    AddHandler lnk.LinkClicked, AddressOf Levo_Click
                    lbl = lnk
                End If
                lbl.Text = MeniAktSite.MeniMapIme(sKod)
                lbl.SetBounds(5, y, pnl.Width - 10, 30)
                pnl.Controls.Add(lbl)
                y += 32
            End If
        Next
    End Sub

    ''' <summary>
    ''' Key "a-akt-levo": switches the panel on or off and shows it again with the last list.
    ''' </summary>
    Public Shared Sub PromeniAktivno()
        LevoAktivno = Not LevoAktivno
        MeniLevoPrik(bPoslMeni)
    End Sub

    Private Shared Sub Levo_Click(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
        MeniAktSite.MeniAkt(CType(sender, LinkLabel).Tag)
    End Sub

End Class
