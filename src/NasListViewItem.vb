' Adds to ListViewItem a ReadOnlyNas flag that is only stored; nothing in this class acts on it.
Imports System.Windows.Forms
Public Class NasListViewItem : Inherits ListViewItem

    Private bReadOnlyNas As Boolean = False
    Public Property ReadOnlyNas() As Boolean
        Get
            Return bReadOnlyNas
        End Get
        Set(ByVal Value As Boolean)
            bReadOnlyNas = Value
        End Set
    End Property
End Class
