' Shows one record of a BazaKonfKolKartVrab object in two text boxes, an order number and a column
' name, and sends edits back to that object. Values flow from the object into the boxes whenever
' it raises DodeliOdObj and whenever the form restarts through OdPocetok. Only the column name is
' written back, once its box passes validation. The object must be stored in MojKonfKolKartVrab
' before the Kluc is built, because the Kluc receives it.
Option Strict On
Imports System.Windows.Forms

Public Class MaskKonfKolKartVrab

    Private WithEvents MojKonfKolKartVrab As BazaKonfKolKartVrab
    Dim sPoraka As String = ""

    Public Sub New(ByVal LokObj As BazaKonfKolKartVrab, ByVal AktMoznost As String)
        MyBase.New(LokObj, AktMoznost)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        MojKonfKolKartVrab = LokObj
        ' Replaces the designer's order-number box with a Kluc that gets the object and the four
        ' navigation buttons, so it must come after InitializeComponent creates those buttons.
        txtRbrKolonaKV = New Kluc("KonfKolKartVrab", 2, MojKonfKolKartVrab, cmdNazad, cmdNapred, cmdPrv, cmdPosleden)
    End Sub
    'Iscrtaj go ekranot
    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("meni-rab", 450, "Tahoma", 9)
        SetirajParamForma(LorriBex.TipoviMaski.Sredna)
        NovGroup(grboxOsn)
        DodPole("m-rbrkolona", 4, lblRbrKolonaKV, txtRbrKolonaKV)
        DodPole("m-imekolona", 35, lblImeKolonaKV, txtImeKolonaKV)
        NadoluTekMe(0.2)
        ZavrsiGroup(624)

    End Sub


    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = txtRbrKolonaKV
    End Sub

    Protected Overrides Sub OdPocetok()
        MojKonfKolKartVrab.Odnovo()
        ' Calling the handler directly refreshes the boxes after Odnovo whether or not Odnovo
        ' raises DodeliOdObj itself.
        MojKonfKolKartVrab_DodeliOdObj()
        ' Focus moves only when the box can take it, so a hidden or disabled key box is left
        ' alone.
        If txtRbrKolonaKV.Visible And txtRbrKolonaKV.Enabled Then
            Me.ActiveControl = txtRbrKolonaKV
        End If
    End Sub

    Private Sub MojKonfKolKartVrab_DodeliOdObj() Handles MojKonfKolKartVrab.DodeliOdObj
        With MojKonfKolKartVrab
            txtRbrKolonaKV.Text = .RbrKolonaKV
            txtImeKolonaKV.Text = .ImeKolonaKV

        End With

    End Sub

    Private Sub txtImeKolonaKV_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImeKolonaKV.Validated
        ' Runs only after validation succeeds, so text that fails validation never reaches the
        ' object.
        MojKonfKolKartVrab.ImeKolonaKV = txtImeKolonaKV.Text
    End Sub
    Protected Overrides Function DefMeniLevo() As String()
        Return New String() {"a-osnsred", "a-Zadrski", "a-makrolok", "a-mikrolok", "a-amorgrp", "a-porastcenist"}
    End Function
End Class
