''' <summary>
''' Shows one record of a BazaIsplati object in a form with two text boxes, a code and a name. The
''' constructor hands the object to the base form and builds the code box as a Kluc tied to four
''' navigation buttons. Values reach the boxes through the object's DodeliOdObj event. The name goes
''' back to the object when its box validates. OdPocetok resets the object and fills the boxes
''' again.
''' </summary>
Public Class MaskIsplati
    Inherits MaskOpst
    Private WithEvents MoiIsplati As BazaIsplati

    Private sPoraka As String = ""

    Public Sub New(ByVal LokObj As BazaIsplati, ByVal AktMoznost As String)
        MyBase.New(LokObj, AktMoznost)

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call

        MoiIsplati = LokObj
        ' MoiIsplati must already be set here, otherwise Kluc would receive Nothing instead of the
        ' object.
        txtSif_Isplata = New Kluc("Isplati", 2, MoiIsplati, False, cmdNazad, cmdNapred, cmdPrv, cmdPosleden)
    End Sub

    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me
        OpstiPodatociForma("meni-rab", 450, "Tahoma", 9)
        SetirajParamForma(LorriBex.TipoviMaski.Sredna)

        'Osnovni podatoci
        NovGroup(grboxOsn)
        DodPole("m-sifispl", 4, lblSif_Isplata, txtSif_Isplata)
        DodPole("m-imeispl", 35, lblVid_Isplata, txtVid_Isplata)
        NadoluTekMe(0.2)
        ZavrsiGroup(624)

    End Sub
    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = txtSif_Isplata
    End Sub

    Protected Overrides Sub OdPocetok()
        MoiIsplati.Odnovo()
        MoiIsplati_DodeliOdObj()

        ' Focus moves only when the code box can take it.
        If txtSif_Isplata.Visible And txtSif_Isplata.Enabled Then
            Me.ActiveControl = txtSif_Isplata
        End If
    End Sub

#Region " Povrzuvanje Bazi<->Forma "
    Private Sub MoiIsplati_DodeliOdObj() Handles MoiIsplati.DodeliOdObj
        With MoiIsplati
            txtSif_Isplata.Text = .Sif_Isplata
            txtVid_Isplata.Text = .Vid_Isplata
        End With
    End Sub
    Private Sub txtVid_Isplata_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVid_Isplata.Validated
        ' Only the name is copied back here; this form never writes the code box into the object.
        MoiIsplati.Vid_Isplata = txtVid_Isplata.Text
    End Sub
#End Region

    Protected Overrides Function DefMeniLevo() As String()
        Return New String() {"a-osnsred", "a-Zadrski", "a-makrolok", "a-mikrolok", "a-amorgrp", "a-porastcenist"}
    End Function
End Class
