Partial Class IzborOpst
    Inherits System.Windows.Forms.Form

    Private WithEvents KopceDA As New Button
    Private WithEvents KopceNE As New Button
    Private lblPoraka As New Label
    Private lblPoraka2 As New Label
    Private lblPoraka3 As New Label
    Private lblPoraka4 As New Label
    Public WithEvents txtIzbor1 As New OpstTextBox
    Public WithEvents txtIzbor2 As New OpstTextBox
    Public WithEvents txtIzbor3 As New OpstTextBox

    Public WithEvents txtIzbor4 As New OpstTextBox
    Public WithEvents txtIzborDat2 As New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)

    Private WithEvents txtSifIzbor1 As BridanoSifra
    Private WithEvents txtSifIzbor2 As BridanoSifra
    Private WithEvents txtSifIzbor3 As BridanoSifra
    Private lblImeOdBridanoSifra1 As New Label 'Label za sifrata
    Private lblImeOdBridanoSifra2 As New Label 'Label za sifrata
    Private lblImeOdBridanoSifra3 As New Label 'Label za sifrata

    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

End Class
