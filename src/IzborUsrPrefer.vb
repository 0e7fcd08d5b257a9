' Shows a context menu of three preference actions for a PodgOpst form and a report key.
' ZemiIzborUserPref stores the form and key in fields that the menu handlers read later, so it
' must run before any handler fires. The menu is held in a Shared field, so each new call disposes
' the menu built by the previous one.
Option Strict On
Option Explicit On 

Public Class IzborUsrPrefer

    Private bVoForma As PodgOpst
    Private bKojIzv As String
    Private Shared bMeni As ContextMenu

    Public Sub New()
    End Sub

    Public Sub ZemiIzborUserPref(ByVal c As Windows.Forms.Control, ByVal Lokacija As System.Drawing.Point, ByVal VoForma As PodgOpst, ByVal KojIzv As String)

        bVoForma = VoForma
        bKojIzv = KojIzv

        ' The menu is shared by all instances, so the one built by any earlier call is disposed
        ' here.
        If Not bMeni Is Nothing Then bMeni.Dispose()
        Dim wCont As New ContextMenu
        bMeni = wCont
        With wCont.MenuItems
            .Add(New MenuItem(modPrv.resTek.GetString("usr-zacuvaj"), AddressOf PrefZapisi))
            .Add(New MenuItem(modPrv.resTek.GetString("usr-user-def"), AddressOf PrefUserDef))
            .Add(New MenuItem(modPrv.resTek.GetString("usr-syst-def"), AddressOf PrefSystDef))
        End With
        wCont.Show(c, Lokacija)

    End Sub

    Private Sub PrefZapisi(ByVal sender As Object, ByVal e As EventArgs)
        ' Saving happens only after Msg.Pras returns True. The confirmation is shown only if
        ' WriteUserPref reports success.
        If Msg.Pras("usr-zapisi-opcii", DaNe.Ne) Then
            If UsrPrefer.WriteUserPref(bVoForma, bKojIzv) = True Then
                Msg.Kazi("zacuvano")
            End If
        End If
    End Sub

    Private Sub PrefUserDef(ByVal sender As Object, ByVal e As EventArgs)
        ' Both reset paths start the same way: apply defaults, then reload the form. The
        ' user-defined path then applies stored preferences and reports only if GetUserPref
        ' returns True.
        UsrPrefer.DefPostavi(bVoForma, bKojIzv)
        bVoForma.OdnadvorLoad()
        If UsrPrefer.GetUserPref(bVoForma, bKojIzv) = True Then
            Msg.Kazi("prevzemeno")
        End If
    End Sub

    Private Sub PrefSystDef(ByVal sender As Object, ByVal e As EventArgs)
        ' Stops after the defaults and reload, so no stored user preferences are applied.
        UsrPrefer.DefPostavi(bVoForma, bKojIzv)
        bVoForma.OdnadvorLoad()
        Msg.Kazi("prevzemeno")
    End Sub

End Class
