''' <summary>
''' Builds the main menu of the MDI window from the menu definitions. Each item carries its key in
''' Tag and in its click handler, which goes to MeniAktSite.MeniAkt, which checks the right and opens
''' the window. The handler holds the key because Mono shows copies of the items while an MDI child is
''' maximized (menu merge), and the copies get the handler but not the Tag.
''' </summary>
Module modMeni

    ''' <summary>
    ''' frm.Menu must already be set (mdiPrv sets mnuGlavnoMeni first). Element 0 of each
    ''' definition is the header key, "-" is a separator and a key ending in "+" is a nested submenu
    ''' from MeniMdiDodatni. Definitions with no items (e.g. M2 in the R variant) give no menu.
    ''' </summary>
    Public Sub MeniNacrtaj(ByVal frm As Form)
        Dim aM() As String
        frm.Menu.MenuItems.Clear()
        For Each aM In MeniParam.MdiMeni
            If UBound(aM) > 0 Then frm.Menu.MenuItems.Add(NapraviMeni(aM))
        Next
    End Sub

    Private Function NapraviMeni(ByVal aM() As String) As MenuItem
        Dim mi As New MenuItem(MeniAktSite.MeniMapIme(aM(0)))
        Dim aDod() As String = Nothing
        Dim stavka As MenuItem
        Dim i As Integer
        For i = 1 To UBound(aM)
            If aM(i) = "-" Then
                mi.MenuItems.Add("-")
            ElseIf aM(i).EndsWith("+") Then
                ' The submenu is found under the key without "+"; one with no definition is left out.
                If MeniDef.LocirajMeni(aM(i).TrimEnd("+"c), aDod, MeniDef.MdiMeniDodatniDefinicija) Then
                    mi.MenuItems.Add(NapraviMeni(aDod))
                End If
            Else
                Dim kluc As String = aM(i)
                stavka = New MenuItem(MeniAktSite.MeniMapIme(kluc), Sub() MeniAktSite.MeniAkt(kluc))
                stavka.Tag = kluc
                mi.MenuItems.Add(stavka)
            End If
        Next
        Return mi
    End Function

End Module
