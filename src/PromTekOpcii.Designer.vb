Imports System.Windows.Forms

Partial Public Class PromTekOpcii
    Inherits Form

    Private WithEvents KopceDA As New Button
    Private WithEvents KopceNE As New Button
    Private lblTimeOut, lblTimeOutIzv As New Label
    Private WithEvents txtTimeOut, txtTimeOutIzv As New NumTextBox
End Class
