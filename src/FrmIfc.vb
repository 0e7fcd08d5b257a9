' A form whose constructor only calls InitializeComponent to build its controls.
Imports Microsoft.VisualBasic


Public Class FrmIfc

    Public Sub New()

        InitializeComponent()

    End Sub

End Class
