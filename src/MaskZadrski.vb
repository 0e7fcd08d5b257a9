''' <summary>
''' A data-entry form that shows one BazaZadrski record and writes field edits back to it. The
''' constructor hands the record to the base form, and NacrtajEkran lays out the four fields. The
''' record's DodeliOdObj event copies its values into the text boxes. OdPocetok calls the same
''' handler after Odnovo. Each Validated handler copies its box's text back into the matching
''' property.
''' </summary>
Public Class MaskZadrski

    Private WithEvents MoiZadrski As BazaZadrski
    Private GreskaProv As New ErrorProvider


    Private lblSifra As New Label, lblIme As New Label
    Private lblDodIme As New Label, lblNacin_Obr As New Label, lblDodNacinObr As New Label, lblValuta As New Label

    ''' <summary>
    ''' The labels and GreskaProv are declared above this line, so field initialisers, which run in
    ''' order, have already created the instances passed in.
    ''' </summary>
    Private WithEvents txtNacinObr As New BridanoSifra("NacinPresmZ", 4, lblDodNacinObr, GreskaProv)
    Private WithEvents txtValuta As New StrTextBox(1, "", True, GreskaProv)
    Private WithEvents txtIme As New StrTextBox(30, "", False, GreskaProv)
    Private grboxOsn As New GroupBox
    Private WithEvents txtSifra As Kluc

    Private sPoraka As String = ""

    Public Sub New(ByVal LokObj As BazaZadrski, ByVal AktMoznost As String)
        MyBase.New(LokObj, AktMoznost)
        InitializeComponent()
        Me.MoiZadrski = LokObj
        ' The key box is built only after InitializeComponent and after MoiZadrski is assigned,
        ' because it needs the navigation buttons and the record to exist.
        Me.txtSifra = New Kluc("Zadrski", 4, MoiZadrski, Me.cmdNazad, Me.cmdNapred, _
                                                          Me.cmdPrv, Me.cmdPosleden)

    End Sub

    Protected Overrides Sub NacrtajEkran()

        GreskaProv.ContainerControl = Me
        OpstiPodatociForma("meni-rab", 450, "Tahoma", 9)
        SetirajParamForma(LorriBex.TipoviMaski.Sredna)

        NovGroup(grboxOsn)
        DodPole("m-sifzadr", 4, lblSifra, txtSifra)
        DodPole("m-imezadr", 25, lblIme, txtIme)
        DodPole("m-nacinobr", 5, lblNacin_Obr, txtNacinObr, lblDodNacinObr)
        DodPole("m-valuta", 2, lblValuta, txtValuta)

        NadoluTekMe(0.2)
        ZavrsiGroup(624)

    End Sub

    Protected Overloads Overrides Sub DrugoLoad()
        lblDodNacinObr.Font = New Font(LorriBex.fontTek, 12)
        lblDodNacinObr.Width = 200
        Me.ActiveControl = txtSifra
    End Sub

    Protected Overrides Sub OdPocetok()
        MoiZadrski.Odnovo()
        ' Calls the handler directly so the fields show the record's state after Odnovo.
        MoiZadrski_DodeliOdObj()
        If txtSifra.Visible And txtSifra.Enabled Then
            Me.ActiveControl = txtSifra
        End If
    End Sub

    Private Sub MoiZadrski_DodeliOdObj() Handles MoiZadrski.DodeliOdObj
        With MoiZadrski
            txtSifra.Text = .Sif_Zadr
            txtIme.Text = .Ime_Zadr
            txtNacinObr.Text = .NacinObr
            txtValuta.Text = .Valuta
        End With
    End Sub

    Private Sub txtIme_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIme.Validated
        MoiZadrski.Ime_Zadr = txtIme.Text
    End Sub

    Private Sub txtNacinObr_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNacinObr.Validated
        ' Clearing the code also blanks its side label.
        If txtNacinObr.Text.Trim = "" Then
            lblDodNacinObr.Text = ""
        End If

        ' Validated fires only after validation succeeds, so invalid text never reaches the
        ' record.
        MoiZadrski.NacinObr = txtNacinObr.Text
    End Sub

    Private Sub txtValuta_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValuta.Validated
        MoiZadrski.Valuta = txtValuta.Text
    End Sub

    Protected Overrides Function DefMeniLevo() As String()
        Return New String() {"a-osnsred", "a-Zadrski", "a-makrolok", "a-mikrolok", "a-amorgrp", "a-porastcenist"}
    End Function

End Class
