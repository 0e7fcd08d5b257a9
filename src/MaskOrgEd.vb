''' <summary>
''' Edits a record with a numeric code, a name and a three-character BrDelEd value on a
''' MaskOpst-based screen. The constructor hands the record to the base, sets OstaviVrednosti on it
''' and builds a Kluc key field, given 3, that is tied to the navigation buttons. DodeliOdObj events
''' from the record fill the boxes. The Validated handlers of the name and BrDelEd boxes write their
''' text back, so the record changes only after one of those boxes loses focus. OdPocetok resets the
''' record, refreshes the boxes and focuses the key.
''' </summary>
Public Class MaskOrgEd
    Inherits MaskOpst

#Region " Windows Form Designer generated code "

    Public Sub New(ByVal LokObj As BazaOrgEd, ByVal AktMoznost As String)
        MyBase.New(LokObj, AktMoznost)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        MoiOE = LokObj
        MoiOE.OstaviVrednosti = True
        txtSifra = New Kluc("OrgEd", 3, MoiOE, cmdNazad, cmdNapred, cmdPrv, cmdPosleden)
    End Sub

#End Region

    Private WithEvents MoiOE As BazaOrgEd

    Private GreskaProv As New ErrorProvider
    Private WithEvents txtIme As New StrTextBox(40, "", False, GreskaProv)
    Private lblSifra As New Label
    Private lblIme As New Label
    Private lblBrDelEd As New Label
    Private grboxOsn As New GroupBox
    Private WithEvents txtSifra As Kluc
    Private WithEvents txtBrDelEd As New StrTextBox(3, "", True, Nothing)
    Private sPoraka As String = ""

    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me
        OpstiPodatociForma("meni-OE", 550, LorriBex.fontTekNum, 9)
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)
        NovGroup(grboxOsn)
        DodPole("m-sifoe", 3, lblSifra, txtSifra)
        DodPole("m-imeoe", 30, lblIme, txtIme)
        ' The BrDelEd field is placed only when TekParam.Drzava is not "KS"; its box is still
        ' filled by MoiOE_DodeliOdObj either way.
        If TekParam.Drzava <> "KS" Then
            DodPole("m-brdeled", 5, lblBrDelEd, txtBrDelEd)
        End If
        ZavrsiGroup(624)
    End Sub

    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = txtSifra
    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return 520
    End Function

    Protected Overrides Sub OdPocetok()
        MoiOE.Odnovo()
        MoiOE_DodeliOdObj()
        If txtSifra.Visible And txtSifra.Enabled Then
            Me.ActiveControl = txtSifra
        End If
    End Sub

    Private Sub MoiOE_DodeliOdObj() Handles MoiOE.DodeliOdObj
        With MoiOE
            ' The numeric code is turned into text and passed with 3 to SrediSifra before it is
            ' shown, matching the 3 given to the key field.
            txtSifra.Text = LorriBex.SrediSifra(Convert.ToString(.Sifra_OE), 3)
            txtIme.Text = .ImeOE
            txtBrDelEd.Text = .BrDelEd
        End With
    End Sub

    Private Sub txtIme_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIme.Validated
        MoiOE.ImeOE = txtIme.Text
    End Sub

    Private Sub txtBrDelEd_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBrDelEd.Validated
        ' Left-pads with zeros to three characters before storing, so "7" becomes "007" and "12"
        ' becomes "012"; an empty box stays empty, and three or more characters pass through
        ' unchanged.
        If txtBrDelEd.Text.Length < 3 Then
            If txtBrDelEd.Text.Length = 2 Then
                txtBrDelEd.Text = "0" & txtBrDelEd.Text
            ElseIf txtBrDelEd.Text.Length = 1 Then
                txtBrDelEd.Text = "00" & txtBrDelEd.Text
            End If
        End If
        MoiOE.BrDelEd = txtBrDelEd.Text
    End Sub

    Protected Overrides Function DefMeniLevo() As String()
        Return New String() {"a-pregorg"}
    End Function
End Class
