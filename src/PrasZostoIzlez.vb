' A minimal dialog built on PrasOpst, with one short code field in the left panel, an empty title
' and a fixed height of 250. Since ImaDodOpc is not overridden, only the left panel is shown, and
' the form opens with focus on the code field.
Partial Public Class PrasZostoIzlez
    Inherits PrasOpst

    Private GreskaProv As New ErrorProvider

    Private lblKod As Label = New Label
    Private lblOpisKOd As Label = New Label
    Public WithEvents txtkod As StrTextBox = New StrTextBox(1, "SP", False, GreskaProv)

    Public Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)
        InitializeComponent()
    End Sub

    Protected Overrides Function ImeIzvestaj() As String
        Return ""
    End Function

    Protected Overrides Function TocnaVisina() As Integer
        Return 250
    End Function

    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me
        ' The helper calls build the field into pnlLev; switching the container to pnlDesen
        ' afterwards has no visible effect because that panel is never added here.
        OpstiPodatociForma("", 250, LorriBex.fontTekNum, 9, 880)
        SetirajParamForma(LorriBex.TipoviMaski.Mala)
        NovContainer(pnlLev)

        NovBezGroup()
        NadoluTekMe(0.01)
        DodPoleMe("m-kod", 2, lblKod, txtkod, lblOpisKOd, "m-opiskod2")

        ZavrsiNovBezGroup()
        NovContainer(pnlDesen)
        DefContainer()

    End Sub

    Protected Overrides Sub DrugoLoad()
        ' Runs after the base Load has set the narrow width, so this widens it by 150. The focus
        ' set here becomes the control that the base class later restores.
        Me.Width += 150
        Me.ActiveControl = txtkod
        lblOpisKOd.AutoSize = False
        lblOpisKOd.Width += 200
        lblOpisKOd.Height += 30
    End Sub

    Private Sub txtKod_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtkod.Validated
    End Sub
End Class
