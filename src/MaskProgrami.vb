''' <summary>
''' Shows and edits one program record from a BazaProgrami through a code field and a name field.
''' The code field also drives record navigation through the base form's first, previous, next and
''' last buttons. The record's DodeliOdObj event copies Sif_Progr and Ime_Progr onto the fields, and
''' OdPocetok resets the record and redraws the fields. The name goes back to the record only when
''' its box is validated.
''' </summary>
Public Class MaskProgrami
    Inherits MaskOpst

    Private WithEvents MoiProgrami As BazaProgrami

    Private GreskaProv As New ErrorProvider

    Private lblSifra As New Label
    Private lblIme As New Label
    Private lblDodIme As New Label
    Private WithEvents txtIme As New StrTextBox(20, "", False, GreskaProv)
    Private grboxOsn As New GroupBox
    Private WithEvents txtSifra As Kluc

    Private sPoraka As String = ""

    Public Sub New(ByVal LokObj As BazaProgrami, ByVal AktMoznost As String)
        MyBase.New(LokObj, AktMoznost)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        MoiProgrami = LokObj
        ' Built here rather than at its declaration because it takes LokObj, which exists only in
        ' the constructor, along with the four navigation buttons.
        txtSifra = New Kluc("Programi", 6, MoiProgrami, True, cmdNazad, cmdNapred, cmdPrv, cmdPosleden)

    End Sub

    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me 'opt

        OpstiPodatociForma("meni-rab", 450, "Tahoma", 9)
        SetirajParamForma(TipoviMaski.Sredna) 'opt

        NovGroup(grboxOsn)
        DodPole("m-sifprogr", 11, lblSifra, txtSifra)
        DodPole("m-imeprogr", 30, lblIme, txtIme)
        NadoluTekMe(0.2)
        ZavrsiGroup(624)

        ' nema vtor del od maskata

    End Sub

    Protected Overrides Sub DrugoLoad()

        'postavuva control na nekoja kontrola 
        Me.ActiveControl = txtSifra

        txtIme.Font = New System.Drawing.Font(wPlata5.LorriBex.fontTekLat, LorriBex.fontGol)


    End Sub

    Protected Overrides Sub OdPocetok()

        MoiProgrami.Odnovo()

        MoiProgrami_DodeliOdObj()

        'stavam e destupno ove prateno so SetEnabled
        If txtSifra.Visible And txtSifra.Enabled Then
            Me.ActiveControl = txtSifra
        End If

    End Sub

    ''' <summary>
    ''' Runs on the record's DodeliOdObj event and is also called directly from OdPocetok.
    ''' </summary>
    Private Sub MoiProgrami_DodeliOdObj() Handles MoiProgrami.DodeliOdObj
        With MoiProgrami
            txtSifra.Text = .Sif_Progr
            txtIme.Text = .Ime_Progr
        End With
    End Sub

    Private Sub txtIme_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIme.Validated
        MoiProgrami.Ime_Progr = txtIme.Text
    End Sub

    ''' <summary>
    ''' Supplies one left-menu entry key.
    ''' </summary>
    Protected Overrides Function DefMeniLevo() As String()

        Dim sMeni() As String = {"a-opstini"}
        Return sMeni

    End Function

End Class
