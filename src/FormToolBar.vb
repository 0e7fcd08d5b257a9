' Sizes used by the forms' toolbar buttons.
Public Module FormToolBar

    ' Font size, in points, of the text on the toolbar buttons; the forms' default size.
    Public Const KopA As Integer = 9

End Module
