''' <summary>
''' Edits one BazaOperacGR record through a MaskOpst form with three fields: the txtSif_OperGR Kluc,
''' bound to the record and the base navigation buttons, and the Bodovi and Iznos number boxes.
''' Record values reach the boxes through the DodeliOdObj handler, both when the record raises it
''' and after Odnovo in OdPocetok. Bodovi and Iznos go back to the record as decimals from their
''' Validated handlers.
''' </summary>
Public Class MaskOperacGR
    Inherits wPlata5.MaskOpst

    Private WithEvents MojOperacGr As BazaOperacGR

    Private GreskaProv As New ErrorProvider
    Private lblBodovi As New Label
    Private WithEvents txtBodovi As New NumTextBox
    Private lblIznos As New Label
    Private WithEvents txtIznos As New NumTextBox
    Private grboxOsn As New System.Windows.Forms.GroupBox
    Private WithEvents lblSif_OperGR As New System.Windows.Forms.Label
    Private WithEvents txtSif_OperGR As Kluc 'Kluc
    Private sPoraka As String = ""

    Public Sub New(ByVal LokObj As BazaOperacGR, ByVal AktMoznost As String)
        MyBase.New(LokObj, AktMoznost)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        MojOperacGr = LokObj
        ' Built after MojOperacGr is set so the Kluc receives the record, and "OperacGr" is the
        ' same key MaskOperac passes to its group box.
        txtSif_OperGR = New Kluc("OperacGr", 6, MojOperacGr, Me.cmdNazad, Me.cmdNapred, Me.cmdPrv, Me.cmdPosleden)
    End Sub

    Protected Overrides Sub NacrtajEkran()
        Me.GreskaProv.ContainerControl = Me

        Me.OpstiPodatociForma("meni-OE", 550, LorriBex.fontTekNum, 9)
        Me.SetirajParamForma(LorriBex.TipoviMaski.Gusta)

        Me.NovGroup(grboxOsn)
        Me.DodPole("m-grupa", 6, Me.lblSif_OperGR, Me.txtSif_OperGR)
        Me.DodPole("m-bodovi", 6, Me.lblBodovi, Me.txtBodovi)
        Me.DodPole("m-iznos", 6, Me.lblIznos, Me.txtIznos)
        Me.ZavrsiGroup(624)
    End Sub


    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = Me.txtSif_OperGR
    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return 520
    End Function


    Protected Overrides Sub OdPocetok()
        MojOperacGr.Odnovo()
        Me.MojOperac_DodeliOdObj()

        If Me.txtSif_OperGR.Visible = True And Me.txtSif_OperGR.Enabled = True Then
            Me.ActiveControl = Me.txtSif_OperGR
        End If
    End Sub


    ''' <summary>
    ''' Named like the handler in MaskOperac but wired to MojOperacGr through Handles.
    ''' </summary>
    Private Sub MojOperac_DodeliOdObj() Handles MojOperacGr.DodeliOdObj
        'Gi dodeluva vrednostite od objektot vo kontrolite
        With Me.MojOperacGr
            ' All three values pass through Konv.ObjVoStr before reaching the boxes.
            Me.txtSif_OperGR.Text = Konv.ObjVoStr(.Sif_OperGr)
            Me.txtBodovi.Text = Konv.ObjVoStr(.Bodovi)
            Me.txtIznos.Text = Konv.ObjVoStr(.Iznos)
        End With
    End Sub

    Private Sub txtBodovi_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBodovi.Validated
        Me.MojOperacGr.Bodovi = Konv.ObjVoDec(txtBodovi.Text)
    End Sub


    Private Sub txtIznos_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIznos.Validated
        Me.MojOperacGr.Iznos = Konv.ObjVoDec(txtIznos.Text)
    End Sub

    Protected Overrides Function DefMeniLevo() As String()
        ' Its one entry differs from the "a-pregorg" that MaskOperac returns.
        DefMeniLevo = New String() {"a-operac"}
    End Function

End Class
