''' <summary>
''' Fills the MDI toolbar from the toolbar definition picked by MeniParam. A click goes to
''' MeniAktSite.MeniAkt with the button's key.
''' </summary>
Public Class MeniToolBar

    ''' <summary>
    ''' "prazen" gives no button and "separ" a separator. The image is the file that MeniDef maps
    ''' for the key (InicSlikiMap), or else the image code with ".ico", both in PatekaExe; a
    ''' button whose file is missing shows only its caption.
    ''' </summary>
    Public Shared Sub NacrtajToolBar(ByVal tlb As ToolBar)
        Dim aKod() As String = MeniParam.ToolMeni
        Dim aSlika() As String = MeniParam.ToolSliki
        Dim kopce As ToolBarButton
        Dim sDat As String
        Dim i As Integer

        tlb.Buttons.Clear()
        tlb.ImageList = New ImageList
        tlb.Appearance = ToolBarAppearance.Flat
        tlb.TextAlign = ToolBarTextAlign.Right
        For i = 0 To UBound(aKod)
            If aKod(i) = "prazen" Then Continue For
            kopce = New ToolBarButton
            If aKod(i) = "separ" Then
                kopce.Style = ToolBarButtonStyle.Separator
            Else
                kopce.Text = MeniAktSite.MeniMapIme(aKod(i))
                kopce.Tag = aKod(i)
                sDat = MeniDef.DajSlika(aKod(i))
                If sDat Is Nothing Then sDat = aSlika(i) & ".ico"
                If IO.File.Exists(PatekaExe & sDat) Then
                    tlb.ImageList.Images.Add(New Icon(PatekaExe & sDat))
                    kopce.ImageIndex = tlb.ImageList.Images.Count - 1
                End If
            End If
            tlb.Buttons.Add(kopce)
        Next
        AddHandler tlb.ButtonClick, AddressOf Kopce_Click
    End Sub

    Private Shared Sub Kopce_Click(ByVal sender As Object, ByVal e As ToolBarButtonClickEventArgs)
        MeniAktSite.MeniAkt(e.Button.Tag)
    End Sub

End Class
