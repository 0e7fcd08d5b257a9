''' <summary>
''' Records advance payments for a company, optionally narrowed to one organizational unit, for a
''' month and deduction code, and then recalculates advances inside the same transaction. Validating
''' the deduction code looks up its calculation method to switch percentage mode on or off, and
''' validating the gross/net field captures that choice. IzvrsiObrabotka reads both captured values
''' to route the single entered figure into exactly one of three stored-procedure parameters.
''' Afterwards, whether it succeeded or failed, the deduction, unit and amount fields are cleared
''' and focus returns to the company list.
''' </summary>
Public Class ObrVnAvansiSiteRab

    ''' <summary>
    ''' True when the deduction code's calculation method is "0090" or "0095". It is set only in
    ''' txtSif_Zadr_Validated and is read when building parameters and when checking the 100 limit.
    ''' </summary>
    Private procent As Boolean
    Private pBrutoneto As String
    Public Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region "OPSTI"
    ''' <summary>
    ''' Any TekParam.Drzava other than MK, KS or SR reaches End Function without a Return, so the
    ''' title is Nothing.
    ''' </summary>
    Protected Overrides Function ImeObrabotka() As String
        If TekParam.Drzava = "MK" Then
            Return "VNES NA AVANSI ZA SITE RABOTNICI"
        ElseIf TekParam.Drzava = "KS" Then
            Return "PȄRPARIMET E HYRHES PȄR PUNONJȄSIT"
        ElseIf TekParam.Drzava = "SR" Then
            Return "ULAZ AVANSI PREMA ZAPOSLENIMA"

        End If
    End Function

#End Region
#Region "Posebni rabbotilnici za vnes"
    Protected Overrides Function ImaDodOpc() As Boolean
        Return True
    End Function


    Protected Overrides Sub NacrtajEkran()

        GreskaProv.ContainerControl = Me
        OpstiPodatociForma("meni-promcena", 380, LorriBex.fontTekNum, 9, 880)

        SetirajParamForma(LorriBex.TipoviMaski.Gusta)

        NovBezGroup()
        NadoluTekMe(0.7)

        ' The fields appear on the form in the order they are added here.
        DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblImeFirma, 20)
        DodPoleOpisMe("m-orged", 3, lblOrgEd, txtOrgEd, lblImeOrgEd, 10)
        DodPoleMe("m-godmes", 7, lblGodMes, txtGodMes)
        DodPoleOpisMe("m-sifzadr", 3, lblSif_Zadr, txtSif_Zadr, lblIme_Zadr, 20)
        DodPoleMe("m-brutoneto", 2, lblBrutoNeto, txtBrutoNeto, lblDodBrutoNeto, "m-dodbrutoneto")
        DodPoleOpisMe("m-iznos", 6, lblIznos, txtIznos, lblOpisIznos, 25)
        ZavrsiNovBezGroup()

    End Sub

    Protected Overrides Sub DrugoLoad()
        If TekParam.DefFirma <> "" Then
            lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
        End If

        lblIznos.Font = New Font(LorriBex.fontTekNum, LorriBex.fontGol)

        ' Starts the form in gross mode; pBrutoneto is only updated once this field is validated.
        txtBrutoNeto.Text = "B"

    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return 500
    End Function

    Protected Overrides Sub IzvrsiObrabotka()
        Dim cmd As New SqlClient.SqlCommand
        Dim trans As SqlClient.SqlTransaction

        lblDodBrutoNeto.Width = 150


        ' The privilege check on the unit and company comes first, so a refused user changes
        ' nothing, not even the status text.
        If Not ProveriPrivil(txtOrgEd.Text, lstSifra_Firma.SelektiranaSifra()) Then Exit Sub

        TekstPoraki.Text = ""

        ' Proveri only rejects an empty company text or deduction code; the month and amount are
        ' not checked here.
        If Not Proveri() Then
            MsgBox("Nedefiniran")
            Exit Sub
        End If


        Try
            trans = cn.BeginTransaction()

            With cmd

                .Connection = cn
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_VnAvansiSiteRab"
                .Transaction = trans


                .Parameters.Clear()

                .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", lstSifra_Firma.SelektiranaSifra()))
                ' An empty unit is sent as DBNull instead of being converted to an integer.
                .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Oe", IIf(txtOrgEd.Text = "", DBNull.Value, Konv.ObjVoInt(txtOrgEd.Text))))

                .Parameters.Add(New SqlClient.SqlParameter("@GodMes", txtGodMes.Text))

                .Parameters.Add(New SqlClient.SqlParameter("@Sif_Zadr", txtSif_Zadr.Text))

                ' Exactly one of these three parameters carries the value. For example, with
                ' procent False, pBrutoneto "N" and 5000 entered, @Iznos and @Procent are DBNull
                ' and @Iznos_neto is 5000. With procent True, only @Procent gets the figure,
                ' whatever the gross/net choice is.
                .Parameters.Add(New SqlClient.SqlParameter("@Iznos", IIf(procent, DBNull.Value, IIf(pBrutoneto = "N", DBNull.Value, Konv.ObjVoDec(txtIznos.Text)))))
                .Parameters.Add(New SqlClient.SqlParameter("@Iznos_neto", IIf(procent, DBNull.Value, IIf(pBrutoneto = "N", Konv.ObjVoDec(txtIznos.Text), DBNull.Value))))
                .Parameters.Add(New SqlClient.SqlParameter("@Procent", IIf(procent, Konv.ObjVoDec(txtIznos.Text), DBNull.Value)))

                .ExecuteNonQuery()

                ' The recalculation shares the transaction, so the inserted advances are committed
                ' only if it returns True. On False both steps are rolled back together.
                If PresmAvans.ObrabotiAvansi(lstSifra_Firma.SelektiranaSifra, "", txtGodMes.Text, txtSif_Zadr.Text, trans) Then
                    trans.Commit()
                    TekstPoraki.Text &= "Gotovo "
                Else
                    trans.Rollback()
                    TekstPoraki.Text &= "Greshka vo Presmetkata "
                    TekstPoraki.BackColor = Color.Red
                    TekstPoraki.ForeColor = Color.Black

                End If

            End With

        Catch ex As Exception

            ' Rolls back only if a transaction was begun and is still live; after Commit or
            ' Rollback its Connection is Nothing.
            If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then trans.Rollback()

            TekstPoraki.Text = "NeuspesenVnesSiteRab"

            TekstPoraki.BackColor = Color.Red
            TekstPoraki.ForeColor = Color.Black

            MessageBox.Show(ex.Message)

        End Try

        ' Runs after both success and failure; the company and month stay filled for the next
        ' entry.
        txtSif_Zadr.Text = ""
        txtOrgEd.Text = ""
        BlanPolinja()
        Me.ActiveControl = lstSifra_Firma

    End Sub
    Private Function Proveri() As Boolean
        If lstSifra_Firma.Text = "" OrElse txtSif_Zadr.Text = "" Then Return False
        Return True
    End Function
    Protected Overrides Sub NaknPoPotv()
        Me.ActiveControl = lstSifra_Firma
    End Sub

    Private Sub lstSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles lstSifra_Firma.Validated

        Dim bf As New BazaFirmi()
        Dim BazGr As New Greski


        Dim SifraFirma As String = lstSifra_Firma.SelektiranaSifra
        ' Each time the company is validated, the month is overwritten with that company's current
        ' calculation month, provided one is found.
        If bf.Podigni(SifraFirma, PodigniOpcii.Postoecki, BazGr) AndAlso bf.Tek_GodMes_Pres <> "" Then
            txtGodMes.Text = bf.Tek_GodMes_Pres

        End If


    End Sub

    Private Sub txtSif_Zadr_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSif_Zadr.Validated

        Dim sDadZadr As String
        Dim NacObr As String
        Dim nnp As BazaNacinPresmZ
        txtSif_Zadr.Text.Trim()

        ' Resetting to amount mode before the lookup means an unknown code, or a method other than
        ' the two percentage ones, shows the gross/net controls again.
        procent = False
        sDadZadr = txtSif_Zadr.Text


        txtBrutoNeto.Visible = True
        lblBrutoNeto.Visible = True
        lblDodBrutoNeto.Visible = True
        txtBrutoNeto.Focus()


        If sDadZadr <> "" Then
            Dim GrGreski As New Greski
            Dim bzz As New BazaZadrski


            If bzz.Podigni(txtSif_Zadr.Text, PodigniOpcii.Postoecki, GrGreski) Then
                NacObr = bzz.NacinObr
                ' The percentage methods hide the gross/net choice, because a percentage ignores
                ' it when the parameters are built.
                If NacObr = "0090" OrElse NacObr = "0095" Then
                    procent = True
                    txtBrutoNeto.Visible = False
                    lblBrutoNeto.Visible = False
                    lblDodBrutoNeto.Visible = False
                End If

                If NacObr <> "" Then
                    nnp = New BazaNacinPresmZ
                    ' The amount label is replaced with the method's name only when the lookup
                    ' succeeds with a non-empty name; otherwise the previous text stays.
                    If nnp.Podigni(NacObr, PodigniOpcii.Postoecki, GrGreski) AndAlso nnp.Ime_NacPresZ <> "" Then
                        lblOpisIznos.Text = nnp.Ime_NacPresZ
                    End If
                End If

            End If
        End If


    End Sub


    Private Sub txtIznos_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIznos.Validated

        ' Both sides are evaluated because of And. In percentage mode 120 shows the message and
        ' returns focus, while in amount mode 120 passes.
        If procent And Konv.ObjVoDec(txtIznos.Text) > 100 Then
            Msg.Por("vnavansi-procent")
            txtIznos.Focus()
        End If

    End Sub

    Private Sub txtBrutoNeto_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txtBrutoNeto.Validated
        ' This is the only place pBrutoneto is set.
        pBrutoneto = txtBrutoNeto.Text
    End Sub

    Private Sub BlanPolinja()

        ' Only the amount is cleared here; IzvrsiObrabotka clears the code and unit itself.
        txtIznos.Text = ""

    End Sub

    Protected Overrides Function DefMeniLevo() As String()
        ' The three entries feed the inherited left menu, and the first one is empty.
        Dim Opc(2) As String

        Opc(0) = ""
        Opc(1) = "a-komint"
        Opc(2) = "a-zadrski"


        Return Opc
    End Function

#End Region


End Class
