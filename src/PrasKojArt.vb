''' <summary>
''' A query form that asks for a single article code. It draws one described field in the left panel
''' and reports a fixed height of 250. On load it widens itself by 150 and puts focus on the article
''' box.
''' </summary>
Public Class PrasKojArt
	Inherits PrasOpst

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
		OpstiPodatociForma("", 250, LorriBex.fontTekNum, 9, 880)
        SetirajParamForma(LorriBex.TipoviMaski.Mala)
		NovContainer(pnlLev)
		NovBezGroup()
		NadoluTekMe(0.01)
		DodPoleOpisMe("m-art", 12, lblArt, txtArt, lblImeArt, 10)
		ZavrsiNovBezGroup()
		NovContainer(pnlDesen)
		DefContainer()
	End Sub
	Protected Overrides Sub DrugoLoad()
		Me.Width = Me.Width + 150
		Me.ActiveControl = txtArt
	End Sub
End Class
