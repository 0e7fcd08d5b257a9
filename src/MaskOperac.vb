''' <summary>
''' Edits one BazaOperac record through a form built on MaskOpst. The constructor keeps the record
''' in MojOperac and binds the txtSif_Oper Kluc to it and to the base navigation buttons, and
''' NacrtajEkran then lays out five labelled fields in one group. Data flows both ways. Whenever the
''' record raises DodeliOdObj, and after Odnovo in OdPocetok, its properties are copied into the
''' boxes. Each of the other four boxes writes its converted text back to the record in its
''' Validated handler.
''' </summary>
Public Class MaskOperac
    Inherits wPlata5.MaskOpst

    Private WithEvents MojOperac As BazaOperac

    Private GreskaProv As New ErrorProvider
    Private WithEvents txtImeOper As New StrTextBox(50, "", False, Me.GreskaProv, UnvMulti.Tastaturi.MK)
    Private lblSif_Oper As New Label
    Private lblImeOper As New Label
    Private lblBr_Norma As New Label
    Private WithEvents txtBr_Norma As New NumTextBox
    Private lblvreme_Izrab As New Label
    Private WithEvents txtVreme_Izrab As New NumTextBox
    Private lblGrupa As New Label
    Private lblImeGrupa As New Label
    ''' <summary>
    ''' Takes the same "OperacGr" key that MaskOperacGR gives its Kluc, and gets lblImeGrupa and the
    ''' shared GreskaProv.
    ''' </summary>
    Private WithEvents txtSif_OperGr As New BridanoSifra("OperacGr", Me.lblImeGrupa, Me.GreskaProv, False)
    Private grboxOsn As New System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Left unset here because it needs the constructor's LokObj and the base form's navigation
    ''' buttons.
    ''' </summary>
    Private WithEvents txtSif_Oper As Kluc 'Kluc
    Private sPoraka As String = ""

    Public Sub New(ByVal LokObj As BazaOperac, ByVal AktMoznost As String)
        MyBase.New(LokObj, AktMoznost)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        MojOperac = LokObj
        ' Must come after MojOperac is set, since the record is passed in.
        txtSif_Oper = New Kluc("Operac", 6, MojOperac, Me.cmdNazad, Me.cmdNapred, Me.cmdPrv, Me.cmdPosleden)
    End Sub

    Protected Overrides Sub NacrtajEkran()
        Me.GreskaProv.ContainerControl = Me

        Me.OpstiPodatociForma("meni-OE", 550, LorriBex.fontTekNum, 9)
        Me.SetirajParamForma(LorriBex.TipoviMaski.Gusta)

        Me.NovGroup(grboxOsn)
        Me.DodPole("m-sifoperac", 6, Me.lblSif_Oper, Me.txtSif_Oper)
        Me.DodPole("m-imeoperacija", 35, Me.lblImeOper, Me.txtImeOper)
        Me.DodPole("m-brnorma", 6, Me.lblBr_Norma, Me.txtBr_Norma)
        Me.DodPole("m-vremeizrab", 6, Me.lblvreme_Izrab, Me.txtVreme_Izrab)
        Me.DodPole("m-grupa", 6, Me.lblGrupa, Me.txtSif_OperGr)
        Me.ZavrsiGroup(624)
    End Sub


    Protected Overrides Sub DrugoLoad()
        Me.txtImeOper.Font = New System.Drawing.Font(LorriBex.fontTekNum, LorriBex.fontGol)
        Me.ActiveControl = Me.txtSif_Oper
    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return 520
    End Function


    Protected Overrides Sub OdPocetok()
        ' Resets the record first, then copies it into the boxes directly so they match its reset
        ' state.
        MojOperac.Odnovo()
        Me.MojOperac_DodeliOdObj()

        ' Focus moves to the key box only when it can take it, and And evaluates both sides here.
        If Me.txtSif_Oper.Visible = True And Me.txtSif_Oper.Enabled = True Then
            Me.ActiveControl = Me.txtSif_Oper
        End If
    End Sub


    Private Sub MojOperac_DodeliOdObj() Handles MojOperac.DodeliOdObj
        'Gi dodeluva vrednostite od objektot vo kontrolite
        With Me.MojOperac
            Me.txtSif_Oper.Text = Konv.ObjVoStr(.Sif_Oper)
            Me.txtImeOper.Text = .ImeOper
            Me.txtBr_Norma.Text = Konv.ObjVoStr(.Br_Norma)
            Me.txtVreme_Izrab.Text = Konv.ObjVoStr(.Vreme_Izrab)
            Me.txtSif_OperGr.Text = Konv.ObjVoStr(.Sif_OperGr)
        End With
    End Sub

    Private Sub txtIme_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImeOper.Validated
        Me.MojOperac.ImeOper = txtImeOper.Text
    End Sub


    Private Sub txtBr_Norma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBr_Norma.Validated
        ' Runs only once focus leaves the box and validation passes, so the record changes then,
        ' not while typing.
        Me.MojOperac.Br_Norma = Konv.ObjVoDec(txtBr_Norma.Text)
    End Sub

    Private Sub txtSif_OperGR_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSif_OperGr.Validated
        Me.MojOperac.Sif_OperGr = Konv.ObjVoInt(txtSif_OperGr.Text)
    End Sub

    Private Sub txtVremeIzrab_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVreme_Izrab.Validated
        Me.MojOperac.Vreme_Izrab = Konv.ObjVoDec(txtVreme_Izrab.Text)
    End Sub

    Protected Overrides Function DefMeniLevo() As String()
        DefMeniLevo = New String() {"a-pregorg"}
    End Function

End Class
