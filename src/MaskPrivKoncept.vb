''' <summary>
''' A form that edits one BazaPrivKoncept record, showing its user-group code in a lookup field and
''' its VnesPlata flag in a check box. When the record raises DodeliOdObj, its values are copied
''' into the controls, and edits flow back to the record from each control's Validated or
''' CheckedChanged handler. OdPocetok resets the record and then reloads the controls. Both
''' MozeKopce overrides return False.
''' </summary>
Public Class MaskPrivKoncept
    Inherits MaskOpst

    Private WithEvents MoiGrupi As BazaPrivKoncept
    Private GreskaProv As New ErrorProvider

    Private lblGrupa As New Label
    Private lblImeGrKor As New Label
    Private WithEvents txtGrupa As New BridanoSifra("SYSUSERS", 20, lblImeGrKor, True, GreskaProv)

    Private WithEvents txtNisto As New OpstTextBox
    Private lblNisto As New Label
    Private lblVnesPlata As New Label
    Private WithEvents chkVnesPlata As New OpstCheckBox
    Private grboxOsn As New GroupBox
    Private sPoraka As String = ""

    Public Sub New(ByVal LokObj As BazaPrivKoncept, ByVal AktMoznost As String)
        MyBase.New(LokObj, AktMoznost)
        InitializeComponent()
        ' The handlers below write through MoiGrupi, and its DodeliOdObj event is only wired once
        ' this WithEvents field is assigned.
        MoiGrupi = LokObj
    End Sub
    Protected Overrides Function MozeKopceNavig() As Boolean
        Return False
    End Function
    Protected Overrides Function MozeKopcePregled() As Boolean
        Return False
    End Function

    Protected Overrides Sub NacrtajEkran()
        ' The ErrorProvider needs its container set before it can show icons beside this form's
        ' controls.
        GreskaProv.ContainerControl = Me
        OpstiPodatociForma("meni-priv-koncept", 550, fontTekNum, 9)
        SetirajParamForma(TipoviMaski.Mala)
        NovGroup(grboxOsn)
        DodPoleOpis("priv-grupa-korisnik", 17, lblGrupa, txtGrupa, lblImeGrKor, 20)
        txtGrupa.DelOdKluc = True
        DodPole("prazen", 1, lblNisto, txtNisto)
        DodPole("m-vnesplata", 1, lblVnesPlata, chkVnesPlata)
        ZavrsiGroup(624)
    End Sub

    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = txtGrupa
    End Sub

    Protected Overrides Sub OdPocetok()
        MoiGrupi.Odnovo()
        ' This is called directly so the controls show the values left by Odnovo.
        MoiGrupi_DodeliOdObj()
        If txtGrupa.Visible And txtGrupa.Enabled Then Me.ActiveControl = txtGrupa
    End Sub


#Region " Podatocen vid "

    Private Sub MoiGrupi_DodeliOdObj() Handles MoiGrupi.DodeliOdObj
        With MoiGrupi
            txtGrupa.Text = MoiGrupi.Sifra_GrKor
            ' Any value except "N" checks the box, including an empty string. A change to Checked
            ' fires CheckedChanged, which writes back "D" or "N".
            chkVnesPlata.Checked = IIf(.VnesPlata = "N", False, True)
        End With
    End Sub

#End Region '---------------------------------------------------------------------------------------

#Region " Promeni na kontrolite "

    Private Sub txtGrupa_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txtGrupa.Validated
        ' The code reaches the record only after validation succeeds.
        MoiGrupi.Sifra_GrKor = txtGrupa.Text
    End Sub

    Private Sub VnesPlata_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkVnesPlata.CheckedChanged
        ' This is the inverse of the mapping in MoiGrupi_DodeliOdObj: unchecked gives "N" and
        ' checked gives "D".
        If Not chkVnesPlata.Checked Then MoiGrupi.VnesPlata = "N" Else MoiGrupi.VnesPlata = "D"
    End Sub

#End Region '---------------------------------------------------------------------------------------

End Class
