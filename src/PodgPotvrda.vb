' Builds a parameter screen for a pay certificate for one worker of a firm over a month range.
' When TekParam.PotvPlOdTemplate is "D", the screen also has a template section. That section
' holds an output file name, a note and a button that fills a Word template from the pl_Potvrda
' procedure. On that button, GenerirajPotvPlata reads the rows and builds the month lines and
' total. It then fills and saves the template, and the click handler offers to open the saved
' file. IzvrsiPrikaz runs the normal report, total or per month, as chosen by the radio buttons.
#Region " Option and Imports  "

Option Explicit On 
Option Strict On

#End Region

Public Class PodgPotvrda

#Region " Constructor "

    Public Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)

        InitializeComponent()

    End Sub

#End Region

#Region " Deklarac. "

    ''' <summary>
    ''' Output file name without folder or extension, copied from txtFile_Potvrda when that box is
    ''' validated. Both the save path in GenerirajPotvPlata and the open path and prompt in
    ''' cmdPotvPlata_Click are built from it.
    ''' </summary>
    Dim strFileNameResenie As String

    ''' <summary>
    ''' True until the first validation of the firm list, so the month fields are prefilled from the
    ''' firm only once and later firm changes leave typed months alone.
    ''' </summary>
    Dim wPrvoVl As Boolean = True

#End Region

#Region " Overrides "
    Protected Overrides Function DaliMozePrekin() As Boolean
        Return True
    End Function

    Protected Overrides Function ImeInterno() As String
        Return ImeNaUserot & "PodgPotvrda"
    End Function

    Protected Overrides Function ImeIzvestaj() As String
        Return ""
    End Function

    Protected Overrides Sub NacrtajEkran()

        GreskaProv.ContainerControl = Me

        'Vo ova procedura se dodeluvaat svojstva i 
        'se nacrtuvaat elementite (kontrolite) na ekranot

        OpstiPodatociForma("", 550, _
                                 LorriBex.fontTekNum, _
                                 9, 880)
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)

        NovContainer(pnlLev)
        NovBezGroup()
        NadoluTekMe(1)

        DodPoleOpisMe("m-siffirma", 20, _
                      lblSif_Firma, lstSifra_Firma, lblIme_Firma, 10)
        DodPoleOpisMe("m-sifrab", 6, _
                      lblSif_Rabot, txtRabot, lblIme_Rabot, 30)

        ' In template mode the from-month field is not placed, though txtDatOd is still read by
        ' IzvrsiPrikaz and GenerirajPotvPlata. The to-month field is always placed.
        If TekParam.PotvPlOdTemplate <> "D" Then DodPoleMe("m-godmesod", 8, lblDat, txtDatOd)
        DodPoleMe("m-godmesdo", 8, lblDat1, txtDatDo)
        ZavrsiNovBezGroup()

        ' The file name, note and certificate button exist on screen only in template mode,
        ' grouped in grBoxOsn and closed at width 410.
        If TekParam.PotvPlOdTemplate = "D" Then
            NovGroup(grBoxOsn)
            DodPole("m-fileresenie", 10, lblFile_Potvrda, txtFile_Potvrda)
            DodPole("m-zabeleska", 20, lblZabeleska, txtZabeleska)

            NadoluTekMe(3)

            grBoxOsn.Controls.Add(cmdPotvrdaPlata)
            ZavrsiGroup(410)

        End If

        NovContainer(pnlDesen)
        ' Radio group choosing a total or a per-month report. DrugoLoad checks btnVkupno, so the
        ' total is the default.
        NovGroupRadio(grBoxPodred, pnlDesen, "p-prik")
        DodPoleRadio("m-vk", btnVkupno)
        DodPoleRadio("m-pomes", btnPoMeseci)
        ZavrsiGroupRadio(192)
        DefContainer()

    End Sub

    Protected Overrides Sub DrugoLoad()

        Me.ActiveControl = lstSifra_Firma

        If TekParam.DefFirma <> "" Then
            lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
        End If
        IminjataPostavi()

        ' Sizes and fonts are set after layout, so they override what NacrtajEkran gave. The
        ' button is placed 5 pixels below the note's bottom and aligned with its left edge, so the
        ' note's height must be set first.
        txtZabeleska.Height = 75
        txtZabeleska.TabStop = True
        txtZabeleska.Font = New Font("tahoma", 9)
        txtFile_Potvrda.Font = New Font("tahoma", 9)
        With cmdPotvrdaPlata
            .BackColor = Color.FromKnownColor(KnownColor.Control)
            .Width = 150
            .Text = resTek.GetStrRob("m-potvplata")
            .Top = txtZabeleska.Bottom + 5
            .Left = txtZabeleska.Left
            .TabStop = True
        End With
        txtRabot.VoForma = Me
        btnVkupno.Checked = True

    End Sub

    Private Sub IminjataPostavi()

        lstSifra_Firma.Name = "tRabot"
        txtDatOd.Name = "dDatOd"
        txtDatDo.Name = "dDatDo"

    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return ZgolemenaVisina(2.9F)

    End Function

    Protected Overrides Sub NaknPoPotv()
        Me.ActiveControl = lstSifra_Firma

    End Sub


    Protected Overrides Sub IzvrsiPrikaz()
        PostTekFirma(lstSifra_Firma.SelektiranaSifra)
        ' "V" is sent unless btnPoMeseci is checked, in which case "M" is sent. For example,
        ' choosing the per-month button passes "M" to PreglPotvrda.
        Dim AkoPoMeseci As String = "V"
        If btnPoMeseci.Checked Then AkoPoMeseci = "M"

        PreglPotvrda(KadeIzv, txtRabot.Text, txtDatOd.Text, txtDatDo.Text, _
                      lstSifra_Firma.SelektiranaSifra, AkoPoMeseci)

    End Sub

    Protected Overrides Function DefMeniLevo() As String()
        Return New String() {"", "a-vlizl", "a-prisutnost", "a-popravivlizl", _
                                 "a-rabkalendar", "a-pregvlzil", "a-rekapsati", _
                                         "a-edenkod", "h-F8p", "h-F11", "h-F12"}

    End Function

    Private Sub lstSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
                                                Handles lstSifra_Firma.Validated

        If wPrvoVl Then
            Dim Firma As New BazaFirmi
            With Firma
                Dim mojagreska As Greski
                ' If the firm loads and has a non-empty Tek_GodMes_Pres, both the from and to
                ' months are set to that one value. This gives a single-month range the user can
                ' widen.
                If .Podigni(lstSifra_Firma.SelektiranaSifra, PodigniOpcii.Postoecki, _
                            mojagreska) = True Then
                    If .Tek_GodMes_Pres <> "" Then
                        txtDatDo.Text = .Tek_GodMes_Pres
                        txtDatOd.Text = .Tek_GodMes_Pres
                    End If
                End If
                wPrvoVl = False
            End With

        End If
    End Sub

    Private Sub txtFile_Potvrda_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFile_Potvrda.Validated
        strFileNameResenie = txtFile_Potvrda.Text

    End Sub

    Private Sub cmdPotvPlata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPotvrdaPlata.Click

        Dim appWordPlata As Word.Application
        appWordPlata = New Word.Application
        ' GenerirajPotvPlata quits Word itself when the query fails. Otherwise the user is asked
        ' whether to open the saved file: yes makes Word visible and opens it, no quits Word.
        If GenerirajPotvPlata(appWordPlata) Then
            If Msg.Pras("zacuvano", " C:\Potvrdi\" & strFileNameResenie, DaNe.Da, False, "otvori", "izlez") Then

                Dim docResenie As Word.Document
                docResenie = New Word.Document
                appWordPlata.Visible = True

                Try
                    ' The path must match the one GenerirajPotvPlata saved to, the folder plus
                    ' strFileNameResenie plus ".doc". A COM failure only shows a message, and Word
                    ' stays open and visible.
                    docResenie = appWordPlata.Documents.Open("C:\Potvrdi\" & strFileNameResenie & ".doc")
                    appWordPlata.Activate()
                Catch eRes As System.Runtime.InteropServices.COMException
                    MessageBox.Show("Greska vo otvoranje na resenieto")
                End Try
            Else
                appWordPlata.Quit()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Turns a year-month string into a month name and year. It reads the month from characters 5–6
    ''' and the year from the first four characters. For example, a value whose characters 5–6 are
    ''' "03" gives "Mart     / " followed by its first four characters. A month outside "01"–"12"
    ''' gives an empty string, and an input shorter than 7 characters makes Substring throw.
    ''' </summary>
    Private Function MesecText(ByVal GodMes As String) As String

        Dim MesecBroj As String = ""
        Dim MesecT As String = ""
        MesecT = GodMes.Substring(5, 2)
        Select Case MesecT
            Case "01"
                MesecBroj = "Januari  / " & GodMes.Substring(0, 4)
            Case "02"
                MesecBroj = "Fevruari / " & GodMes.Substring(0, 4)
            Case "03"
                MesecBroj = "Mart     / " & GodMes.Substring(0, 4)
            Case "04"
                MesecBroj = "April    / " & GodMes.Substring(0, 4)
            Case "05"
                MesecBroj = "Maj      / " & GodMes.Substring(0, 4)
            Case "06"
                MesecBroj = "Juni     / " & GodMes.Substring(0, 4)
            Case "07"
                MesecBroj = "Juli     / " & GodMes.Substring(0, 4)
            Case "08"
                MesecBroj = "Avgust   / " & GodMes.Substring(0, 4)
            Case "09"
                MesecBroj = "Septemvri/ " & GodMes.Substring(0, 4)
            Case "10"
                MesecBroj = "Oktomvri / " & GodMes.Substring(0, 4)
            Case "11"
                MesecBroj = "Noemvri  / " & GodMes.Substring(0, 4)
            Case "12"
                MesecBroj = "Dekemvri / " & GodMes.Substring(0, 4)

        End Select
        Return MesecBroj

    End Function

#End Region

    ''' <summary>
    ''' Fills the certificate template C:\Potvrdi\Template\PotvPlata.doc and saves it as
    ''' C:\Potvrdi\[file name].doc. The pay comes from pl_Potvrda by month (@VkMes "M") for the
    ''' employee, firm and month range on screen: one line per month (MesecText of GodMesOd and the
    ''' amount) and their total; the first row gives the job position, start date and average pay.
    ''' </summary>
    Private Function GenerirajPotvPlata(ByVal wApp As Word.Application) As Boolean
        Dim Meseci As New System.Text.StringBuilder
        Dim Vkupno As Decimal = 0
        Dim RabMesto As String = "", Pocnal As String = "", ProsPlata As String = ""
        Dim dt As New DataTable
        Dim cmd As New SqlClient.SqlCommand("pl_Potvrda", cn)
        cmd.CommandType = CommandType.StoredProcedure
        ' The worker code is converted to an integer, while the firm code and both months are
        ' passed as text. @VkMes is fixed at "M" whatever radio button is chosen, so the
        ' certificate always lists months.
        cmd.Parameters.Add(New SqlClient.SqlParameter("@Sif_Rabot", Konv.TxtVoInt(txtRabot.Text)))
        cmd.Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", lstSifra_Firma.SelektiranaSifra))
        cmd.Parameters.Add(New SqlClient.SqlParameter("@GodMesOd", txtDatOd.Text))
        cmd.Parameters.Add(New SqlClient.SqlParameter("@GodMesDo", txtDatDo.Text))
        cmd.Parameters.Add(New SqlClient.SqlParameter("@VkMes", "M"))
        Try
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            da.Fill(dt)
            ' Each row adds one line, made of the MesecText result, three spaces and Iznos
            ' formatted N2, and adds Iznos to Vkupno. For example, rows of 1000.50 and 2000 give
            ' two lines and a Vkupno of 3000.50.
            For Each Red As DataRow In dt.Rows
                Meseci.AppendLine(MesecText(Konv.ObjVoStr(Red("GodMesOd"))) & "   " & Konv.ObjVoDec(Red("Iznos")).ToString("N2"))
                Vkupno += Konv.ObjVoDec(Red("Iznos"))
            Next
            ' Position, start date and average pay are taken from the first row only. With no rows
            ' they stay empty, Meseci is empty and Vkupno is 0, and the template is still filled.
            If dt.Rows.Count > 0 Then
                RabMesto = Konv.ObjVoStr(dt.Rows(0)("Ime_RabMesto"))
                Pocnal = DatumVoTekst(Konv.ObjVoDate(dt.Rows(0)("Pocnal")))
                ProsPlata = Konv.ObjVoStr(dt.Rows(0)("ProsPlata"))
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            wApp.Quit()
            Return False
        End Try

        PostTekFirma(lstSifra_Firma.SelektiranaSifra)
        ' Placeholder names and values are passed as alternating pairs, and the function's result
        ' becomes GenerirajPotvPlata's result. The firm name comes from LorriBex.TekImeFirma, and
        ' the worker name from the label next to txtRabot.
        Return PopolniSablon(wApp, "C:\Potvrdi\Template\PotvPlata.doc", "C:\Potvrdi\" & strFileNameResenie & ".doc", _
                             "Datum", DatumVoTekst(Today), "ImeFirma", LorriBex.TekImeFirma, "SifRabot", txtRabot.Text, _
                             "ImeRab", lblIme_Rabot.Text, "RabMesto", RabMesto, "Pocnal", Pocnal, _
                             "GodMesOd", txtDatOd.Text, "GodMesDo", txtDatDo.Text, "Meseci", Meseci.ToString(), _
                             "Vkupno", Vkupno.ToString("N2"), "ProsPlata", ProsPlata, "Zabeleska", txtZabeleska.Text)
    End Function

End Class
