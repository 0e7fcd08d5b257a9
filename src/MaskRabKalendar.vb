''' <summary>
''' Edits a working-calendar object through a form with a date field and a short code field. Values
''' reach the controls through the object's DodeliOdObj event, and OdPocetok also calls that handler
''' after resetting the object. Values return to the object one field at a time, in each control's
''' Validated handler, so the object changes only when focus leaves a field.
''' </summary>
Public Class MaskRabKalendar
    Inherits wPlata5.MaskOpst

#Region "   Data"

    Private WithEvents MojRabKalendar As BazaRabKalendar

    Private lblDatum As New Label
    Private lblSto As New Label
    Private lblOpisSto As New Label

    Private GreskaProv As New ErrorProvider

    Private WithEvents txtDatum As New DatumTextBox

    Private WithEvents txtSto As New StrTextBox(1, "PR", False, GreskaProv)

    Private grboxOsn As New GroupBox
    Private grboxDrPod As New GroupBox

    Dim sPoraka As String = ""
#End Region

    Public Sub New(ByVal RabKalendar As BazaRabKalendar, _
                   ByVal AktMoznost As String)
        MyBase.New(RabKalendar, AktMoznost)

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' MojRabKalendar is WithEvents, so this assignment is what hooks DodeliOdObj to its
        ' handler. The base constructor receives the same object.
        MojRabKalendar = RabKalendar

    End Sub

    Protected Overrides Sub NacrtajEkran()   '   Iscrtuvanje na ekranot + parametrizacija
        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("meni-obj", 550, LorriBex.fontTekNum, 9)
        SetirajParamForma(wPlata5.LorriBex.TipoviMaski.Gusta)

        NovGroup(grboxOsn)

        DodPole("p-datum", 8, lblDatum, txtDatum)
        DodPole("m-sto", 2, lblSto, txtSto, lblOpisSto, "m-dodsto")

        ZavrsiGroup(600)

        txtDatum.DelOdKluc = True

    End Sub

    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = txtDatum

        ' The form shows today's date on load, but the object sees it only once txtDatum
        ' validates.
        txtDatum.Value = Date.Today
        lblOpisSto.Width = 200
    End Sub

    Protected Overrides Function TocnaVisina() As Integer '   Dodeli pocetna visina
        Return 400
    End Function

    Protected Overrides Sub OdPocetok() '   Od pocetok
        MojRabKalendar.Odnovo()

        ' Called directly so the controls match the reset object, whether or not Odnovo raises
        ' DodeliOdObj itself.
        MoiRabKalendar_DodeliOdObj()

        ' Focus moves only when the date box can take it.
        If txtDatum.Visible And txtDatum.Enabled Then Me.ActiveControl = txtDatum
    End Sub

#Region "   Dodeli od objektot"

    Private Sub MoiRabKalendar_DodeliOdObj() Handles MojRabKalendar.DodeliOdObj

        With MojRabKalendar

            ' Only Sto is copied from the object. txtDatum keeps whatever date it already shows,
            ' even after a reset.
            txtSto.Text = .Sto
        End With
    End Sub
#End Region

#Region "   Event-handlers"

    Private Sub txtSto_Validated(ByVal sender As Object, _
                ByVal e As System.EventArgs) _
                Handles txtSto.Validated
        MojRabKalendar.Sto = txtSto.Text

    End Sub

    Private Sub txtDatum_Validated(ByVal sender As Object, _
                ByVal e As System.EventArgs) _
                Handles txtDatum.Validated
        MojRabKalendar.Datum = txtDatum.Value

    End Sub
#End Region

#Region "   Definiraj Meni Levo"

    Protected Overrides Function DefMeniLevo() As String()
        ' No left-menu entries for this form. MaskRabMesta returns a one-element array instead.
        Return Nothing
    End Function
#End Region
End Class
