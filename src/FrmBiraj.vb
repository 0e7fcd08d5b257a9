' A small fixed tool window that, when constructed, lays itself out and passes its window handle
' and a connection name to Biraj.Zavrti.
Imports System
Imports System.Windows.Forms


Public Class frmBiraj
    Inherits System.Windows.Forms.Form

    Private bTekBiraj As Biraj

    Public Sub New(ByVal TekBiraj As Biraj, ByVal ImeNaKonekcija As String)

        bTekBiraj = TekBiraj

        NacrtajEkran()

        Dim PovratCekor As Biraj.KonekcijaStatus

        ' Reading Handle creates the window handle before the form is shown; the returned status
        ' is not used.
        PovratCekor = TekBiraj.Zavrti(Me.Handle.ToInt32(), ImeNaKonekcija)

    End Sub


    Private Sub NacrtajEkran()

        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(294, 128)
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.StartPosition = FormStartPosition.CenterParent

    End Sub

End Class
