''' <summary>
''' Edits one bank record of a BazaBanki object through single text fields and a Kluc key field
''' built with the object and the four navigation buttons. When the object raises DodeliOdObj, every
''' field is refreshed from its properties. Each editable field writes its own property back in its
''' Validated handler, so the object is updated field by field as the user leaves each box.
''' OdPocetok resets the object, reloads the fields and returns focus to the key field when it can
''' take it.
''' </summary>
Public Class MaskBanki

#Region " WinForms Admin vars "
    Private WithEvents MojaBanka As BazaBanki
    Dim GreskaProv As New ErrorProvider
    'Items
    Dim lblSifra As New Label, lblIme As New Label, lblZiro As New Label, lblZabel As New Label
    Dim lblDBr As New Label, lblOznaka As New Label
    Private WithEvents txtIme As New StrTextBox(30, , False, GreskaProv), txtZiro As New StrTextBox(20, , True, GreskaProv)
    Private WithEvents txtZabel As New StrTextBox(30, , True, GreskaProv), txtDBr As New StrTextBox(13, , True, GreskaProv)
    ''' <summary>
    ''' Unlike the other text boxes, txtOznaka is created without the ErrorProvider.
    ''' </summary>
    Private WithEvents txtOznaka As New StrTextBox(3, , True)
    Dim grboxOsn As New GroupBox
    Private WithEvents txtSifra As Kluc

    Private sPoraka As String = ""
#End Region


#Region " WinForms Admin code "
    Public Sub New(ByVal LokObj As BazaBanki, ByVal AktMoznost As String)
        MyBase.New(LokObj, AktMoznost)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        MojaBanka = LokObj
        ' The key field is built only after MojaBanka is assigned, because the object is passed to
        ' it. NacrtajEkran later places it on the form.
        txtSifra = New Kluc("Banki", 6, MojaBanka, cmdNazad, cmdNapred, cmdPrv, cmdPosleden)

    End Sub

#End Region


#Region " Inkluduvanje "

    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("", 550, LorriBex.fontTekNum, 9)
        SetirajParamForma(LorriBex.TipoviMaski.Sredna)

        '--- Dodavanje na panelScroll
        NovGroup(grboxOsn)
        DodPole("m-sifban", 6, lblSifra, txtSifra)
        DodPole("m-imeban", 20, lblIme, txtIme)
        DodPole("m-smetka", 15, lblZiro, txtZiro)
        DodPole("m-zabel", 20, lblZabel, txtZabel)
        DodPole("m-danbr", 12, lblDBr, txtDBr)
        DodPole("m-ozn-exp", 3, lblOznaka, txtOznaka)


        ZavrsiGroup(624)
    End Sub
#End Region


#Region " Drugi rutini "
    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = txtSifra
    End Sub

    ''' <summary>
    ''' Fixed form height of 550, the same value passed to OpstiPodatociForma.
    ''' </summary>
    Protected Overrides Function TocnaVisina() As Integer
        TocnaVisina = 550
    End Function

    Protected Overrides Sub OdPocetok()
        'trans
        MojaBanka.Odnovo()
        MojaBanka_DodeliOdObj()
        ' Focus moves to the key field only when it is both visible and enabled.
        If txtSifra.Visible And txtSifra.Enabled Then Me.ActiveControl = txtSifra
    End Sub

    ''' <summary>
    ''' The key field has no Validated handler in this class, so here SifBan only flows from the
    ''' object to the form.
    ''' </summary>
    Private Sub MojaBanka_DodeliOdObj() Handles MojaBanka.DodeliOdObj
        With MojaBanka
            txtSifra.Text = .SifBan
            txtIme.Text = .ImeBan
            txtZiro.Text = .Ziro
            txtZabel.Text = .Zabel
            txtDBr.Text = .DDVBroj
            txtOznaka.Text = .Oznaka
        End With
    End Sub

#End Region

    Private Sub txtIme_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIme.Validated
        MojaBanka.ImeBan = txtIme.Text
    End Sub

    Private Sub txtZiro_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtZiro.Validated
        MojaBanka.Ziro = txtZiro.Text
    End Sub

    Private Sub txtZabel_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtZabel.Validated
        MojaBanka.Zabel = txtZabel.Text
    End Sub

    Private Sub txtDBr_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDBr.Validated
        MojaBanka.DDVBroj = txtDBr.Text
    End Sub

    Private Sub txtOznaka_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOznaka.Validated
        ' Upper-cases the mark before storing it, so "abc" becomes "ABC" both on screen and in the
        ' object.
        txtOznaka.Text = UCase(txtOznaka.Text)
        MojaBanka.Oznaka = txtOznaka.Text
    End Sub

    Protected Overrides Function DefMeniLevo() As String()
        Return New String() {"a-pregpgr", "a-grupi", "a-pregpgr", _
                            "h-F8p", "h-F11", "h-F12"}
    End Function

End Class
