' A report form that adds no input fields of its own. Screen setup passes fixed layout values to
' the base form, and running the report hands only KadeIzv to IzvIzvestai.PregGrKor.
Imports wOpsto
Public Class PodgPrGrOrgEd

    Private GreskaProv As New System.Windows.Forms.ErrorProvider

    Private sKojPreg As String

    Public Sub New(ByVal AktMoznost As String)
        ' The first base argument here is "Tarifi", while the other two forms pass an empty
        ' string.
        MyBase.New("Tarifi", AktMoznost)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub
    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("p-pr_gr_orged", 550, LorriBex.fontTekNum, 9, 880)
        SetirajParamForma()
    End Sub
    Protected Overrides Sub DrugoLoad()
    End Sub
    Private Sub PopolniListi()
    End Sub
    Protected Overrides Sub IzvrsiPrikaz()
        IzvIzvestai.PregGrKor(KadeIzv)
    End Sub
    Public Property KojPreg() As String
        Get
            Return sKojPreg
        End Get
        Set(ByVal Value As String)
            sKojPreg = Value
        End Set
    End Property

End Class
