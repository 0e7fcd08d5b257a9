' Edit mask for one municipality record held in a BazaOpstini object. The constructor binds the
' object and replaces txtSifra with a Kluc key control tied to the object and the four navigation
' buttons, and NacrtajEkran lays out the fields. Data flows both ways: the DodeliOdObj event
' copies each object property into its control, and each control's Validated handler writes its
' own value back. As a result, the object changes only after a field loses focus and passes
' validation.
Option Strict On
Option Explicit On 
Imports System.Windows.Forms

Public Class MaskOpstini
    Inherits MaskOpst
    Private WithEvents MoiOpstini As BazaOpstini

    Private sPoraka As String = ""

    Public Sub New(ByVal LokObj As BazaOpstini, ByVal AktMoznost As String)
        MyBase.New(LokObj, AktMoznost)
        InitializeComponent()
        MoiOpstini = LokObj
        MoiOpstini.ImeBridanoSifra = True
        ' txtSifra is built here in code, not by the designer, so that it can be bound to
        ' MoiOpstini and to cmdNazad, cmdNapred, cmdPrv and cmdPosleden.
        txtSifra = New Kluc("Opstini", MoiOpstini, cmdNazad, cmdNapred, cmdPrv, cmdPosleden)
    End Sub

    Protected Overrides Sub NacrtajEkran()
        ' Setting the container lets the error provider show its icons on this form.
        GreskaProv.ContainerControl = Me
        OpstiPodatociForma("meni-rab", 550, "Tahoma", 9)
        SetirajParamForma(LorriBex.TipoviMaski.Sredna)
        NovGroup(grboxOsn)
        DodPole("m-sifopstina", 5, lblSifra, txtSifra)
        DodPole("m-imeopstina", 20, lblIme, txtIme)
        ' The order of the DodPole calls sets the order of the fields in the group. This row also
        ' takes the extra label lblDodRed_Dog, whose width DrugoLoad later fixes at 350.
        DodPole("m-reddogovor", 2, lblRed_Dogovor, txtRed_Dogovor, lblDodRed_Dog, "m-rd")
        DodPole("m-oznfzo", 6, lblOzn_FZO, txtOzn_FZO)
        DodPole("m-oznpd", 6, lblOzn_PD, txtOzn_PD)
        DodPole("m-pd", 30, lblSifPrim_PD, lstSifPrim_PD)
        DodPoleOpis("m-grad", 6, lblSifra_Grad, txtSifra_Grad, lblImeGrad, 20)
        ' lstSifPrim_PIO, lstSifPrim_Zdr and lstSifPrim_Vrab are placed only when TekParam.Drzava
        ' is "SR". DodeliOdObj still fills them in either case.
        If TekParam.Drzava = "SR" Then
            DodPole("m-pio", 30, lblSifPrim_PIO, lstSifPrim_PIO)
            DodPole("m-zdr", 30, lblSifPrim_Zdr, lstSifPrim_Zdr)
            DodPole("m-vrab", 30, lblSifPrim_Vrab, lstSifPrim_Vrab)
        End If
        NadoluTekMe(0.2F)
        ZavrsiGroup(624)
    End Sub
    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = txtSifra
        lblDodRed_Dog.Width = 350
    End Sub
    Protected Overrides Sub OdPocetok()
        ' After Odnovo resets the object, the handler is called directly so the controls show the
        ' values the object now holds.
        MoiOpstini.Odnovo()
        MoiOpstini_DodeliOdObj()
        '''enableforma oti moze da se vneses shifra ako tabelata e prazna
        If txtSifra.Visible And txtSifra.Enabled Then Me.ActiveControl = txtSifra
    End Sub

    ''' <summary>
    ''' Each list control receives both a code and a name through NajdiPrikazi. Only the code comes
    ''' back, read through SelektiranaSifra in the Validated handlers below.
    ''' </summary>
    Private Sub MoiOpstini_DodeliOdObj() Handles MoiOpstini.DodeliOdObj
        With MoiOpstini
            txtSifra.Text = .Sif_Opstina
            txtIme.Text = .Ime_Opstina
            txtRed_Dogovor.Text = .Red_Dogovor
            lstSifPrim_PD.NajdiPrikazi(.Sif_Prim_PD, .ImePrim_PD)
            lstSifPrim_PIO.NajdiPrikazi(.Sif_Prim_PIO, .ImePrim_PIO)
            lstSifPrim_Zdr.NajdiPrikazi(.Sif_Prim_Zdr, .ImePrim_Zdr)
            lstSifPrim_Vrab.NajdiPrikazi(.Sif_Prim_Vrab, .ImePrim_Vrab)
            lstSifPrim_DopolZdr.NajdiPrikazi(.Sif_Prim_DopolZdr, .ImePrim_DopolZdr)
            lstSifPrim_Vodostop.NajdiPrikazi(.Sif_Prim_Vodostop, .ImePrim_Vodostop)
            lstSifPrim_KomoraRM.NajdiPrikazi(.Sif_Prim_KomoraRM, .ImePrim_KomoraRM)
            lstSifPrim_KomoraDr.NajdiPrikazi(.Sif_Prim_KomoraDr, .ImePrim_KomoraDr)
            txtOzn_FZO.Text = .Ozn_FZO
            txtOzn_PD.Text = .Ozn_PD
            txtSifra_Grad.Text = .Sifra_Grad
        End With
    End Sub
    ''' <summary>
    ''' Each handler below copies one control to one property. An edit the user never leaves does
    ''' not reach the object, and txtSifra has no such handler here.
    ''' </summary>
    Private Sub txtIme_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIme.Validated
        MoiOpstini.Ime_Opstina = txtIme.Text
    End Sub
    Private Sub txtRed_Dogovor_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRed_Dogovor.Validated
        MoiOpstini.Red_Dogovor = txtRed_Dogovor.Text

    End Sub
    Private Sub lstSifPrim_PD_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifPrim_PD.Validated
        MoiOpstini.Sif_Prim_PD = lstSifPrim_PD.SelektiranaSifra
    End Sub
    Private Sub lstSifPrim_PIO_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifPrim_PIO.Validated
        MoiOpstini.Sif_Prim_PIO = lstSifPrim_PIO.SelektiranaSifra
    End Sub
    Private Sub lstSifPrim_Zdr_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifPrim_Zdr.Validated
        MoiOpstini.Sif_Prim_Zdr = lstSifPrim_Zdr.SelektiranaSifra
    End Sub
    Private Sub lstSifPrim_Vrab_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifPrim_Vrab.Validated
        MoiOpstini.Sif_Prim_Vrab = lstSifPrim_Vrab.SelektiranaSifra
    End Sub
    Private Sub lstSifPrim_DopolZdr_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifPrim_DopolZdr.Validated
        MoiOpstini.Sif_Prim_DopolZdr = lstSifPrim_DopolZdr.SelektiranaSifra
    End Sub
    Private Sub lstSifPrim_Vodostop_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifPrim_Vodostop.Validated
        MoiOpstini.Sif_Prim_Vodostop = lstSifPrim_Vodostop.SelektiranaSifra
    End Sub
    Private Sub lstSifPrim_KomoraRM_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifPrim_KomoraRM.Validated
        MoiOpstini.Sif_Prim_KomoraRM = lstSifPrim_KomoraRM.SelektiranaSifra
    End Sub
    Private Sub lstSifPrim_KomoraDr_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifPrim_KomoraDr.Validated
        MoiOpstini.Sif_Prim_KomoraDr = lstSifPrim_KomoraDr.SelektiranaSifra
    End Sub
    Private Sub txtOzn_FZO_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOzn_FZO.Validated
        MoiOpstini.Ozn_FZO = txtOzn_FZO.Text
    End Sub
    Private Sub txtOzn_PD_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOzn_PD.Validated
        MoiOpstini.Ozn_PD = txtOzn_PD.Text
    End Sub
    Private Sub txtSifra_Grad_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSifra_Grad.Validated
        MoiOpstini.Sifra_Grad = txtSifra_Grad.Text
    End Sub
    Protected Overrides Function DefMeniLevo() As String()
        Return New String() {"a-opstini"}
    End Function
End Class
