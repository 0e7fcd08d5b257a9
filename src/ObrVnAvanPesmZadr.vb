' Collects a firm, org unit, year-month, a code in txtSif_Zadr and a recipient, then writes them
' to the database in one transaction. IzvrsiObrabotka first checks through Proveri that the firm
' and code are filled. It then runs pl_VnAvansiPresmZadr inside a transaction on cn, committing on
' success and rolling back on failure. Leaving the firm combo loads that firm through BazaFirmi
' and copies its Tek_GodMes_Pres into the year-month field. After each run the code and org unit
' are cleared while the firm, year-month and recipient stay for the next entry.
Imports System.Data.SqlClient

Public Class ObrVnAvanPesmZadr : Inherits ObrOpst

    Private GreskaProv As New ErrorProvider

    Private lblSifra_Firma As New Label, lblImeFirma As New Label
    Private WithEvents lstSifra_Firma As OpstBridanoComboBox

    Private lblSif_Zadr As New Label, lblIme_Zadr As New Label
    Private WithEvents txtSif_Zadr As BridanoSifra
    Private lblImeKup As New Label

    Private lblSif_Primatel As New Label
    Private WithEvents txtSif_Primatel As BridanoSifra

    Private lblGodMes As New Label
    Private WithEvents txtGodMes As txtGodinaMesec

    Private lblOrgEd As New Label, lblImeOrgEd As New Label
    Private WithEvents txtOrgEd As BridanoSifra

    Private procent As Boolean

    Public Sub New(ByVal AktMoznost As String)
        'ova e vaka bidejki forma1 e MdiChildren
        MyBase.new("", AktMoznost)
        ' Field initializers have already run after MyBase.new, so the labels and GreskaProv
        ' passed to these constructors exist at this point.
        lstSifra_Firma = New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
        txtSif_Zadr = New BridanoSifra("Zadrski", 3, lblIme_Zadr, GreskaProv, False)
        txtSif_Primatel = New BridanoSifra("Komint", 6, lblImeKup, GreskaProv, False)
        txtGodMes = New txtGodinaMesec(GreskaProv)

        txtOrgEd = New BridanoSifra("OrgEd", 6, lblImeOrgEd, Nothing)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Protected Overrides Function ImeObrabotka() As String
        ' The title is chosen by TekParam.Drzava, and the codes "MK", "KS" and "SR" each get their
        ' own text.
        If TekParam.Drzava = "MK" Then
            Return "VNES NA AVANSI VO PLATA"
        ElseIf TekParam.Drzava = "KS" Then
            Return "PȄRPARIME TȄ DHȄNA NȄ PAGȄN"
        ElseIf TekParam.Drzava = "SR" Then
            Return "ULAZNI NAPREDAK U PLATU"
        End If
    End Function
    Protected Overrides Function ImaDodOpc() As Boolean
        Return True
    End Function

    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("meni-promcena", 380, LorriBex.fontTekNum, FormToolBar.KopA, 880)
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)
        NovBezGroup()
        NadoluTekMe(0.7!)
        DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblImeFirma, 20)
        DodPoleOpisMe("m-orged", 3, lblOrgEd, txtOrgEd, lblImeOrgEd, 10)
        DodPoleMe("m-godmes", 7, lblGodMes, txtGodMes)
        DodPoleOpisMe("m-sifzadr", 3, lblSif_Zadr, txtSif_Zadr, lblIme_Zadr, 20)
        DodPoleOpisMe("m-sifprim", 6, lblSif_Primatel, txtSif_Primatel, lblImeKup, 25)
        ZavrsiNovBezGroup()
    End Sub

    Protected Overrides Sub DrugoLoad()
        ' A firm is preselected only when a default firm code is configured.
        If TekParam.DefFirma <> "" Then
            lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
        End If

    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return 500
    End Function


    Protected Overrides Sub IzvrsiObrabotka()
        Dim kom As New SqlCommand


        ' The status is cleared first so that the later &= appends "Gotovo " to an empty text.
        TekstPoraki.Text = ""

        ' Proveri checks only the firm and the code. The org unit, year-month and recipient may be
        ' blank when the procedure is called.
        If Not Proveri() Then
            MsgBox("Nedefiniran")
            Exit Sub
        End If

        ' kmTran starts as Nothing so the Catch block can tell whether BeginTransaction ever
        ' succeeded.
        Dim kmTran As SqlTransaction = Nothing
        Try
            kmTran = cn.BeginTransaction()

            With kom
                .Connection = cn
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_VnAvansiPresmZadr"
                ' SqlClient rejects a command that runs on a connection with a pending transaction
                ' unless the command is enlisted in that transaction.
                .Transaction = kmTran
                .Parameters.Clear()
                .Parameters.Add(New SqlParameter("@Sifra_Firma", lstSifra_Firma.SelektiranaSifra()))
                ' Only an exactly empty org unit becomes NULL. Any other text is converted with
                ' ObjVoInt.
                .Parameters.Add(New SqlParameter("@Sifra_Oe", IIf(txtOrgEd.Text = "", DBNull.Value, ObjVoInt(txtOrgEd.Text))))
                .Parameters.Add(New SqlParameter("@GodMes", txtGodMes.Text))
                .Parameters.Add(New SqlParameter("@Sif_Zadr", txtSif_Zadr.Text))
                .Parameters.Add(New SqlParameter("@Sif_Primatel", txtSif_Primatel.Text))
                .ExecuteNonQuery()
                ' The commit happens only after ExecuteNonQuery returns without an exception.
                kmTran.Commit()
                TekstPoraki.Text &= "Gotovo "
            End With

        Catch ex As Exception
            ' SqlTransaction.Connection becomes Nothing once the transaction is committed or
            ' rolled back, so this test skips Rollback when the failure comes after Commit.
            If kmTran IsNot Nothing AndAlso kmTran.Connection IsNot Nothing Then kmTran.Rollback()
            TekstPoraki.Text = "NeuspesenVnesSiteRabVoPresmZadr"
            TekstPoraki.BackColor = Color.Red
            TekstPoraki.ForeColor = Color.Black
            MessageBox.Show(ex.Message)
        End Try

        ' This runs after both success and failure, so a failed entry must be re-typed. Focus goes
        ' back to the firm combo for the next entry.
        txtSif_Zadr.Text = ""
        txtOrgEd.Text = ""
        Me.ActiveControl = lstSifra_Firma

    End Sub

    Private Function Proveri() As Boolean
        If lstSifra_Firma.Text = "" OrElse txtSif_Zadr.Text = "" Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Focus returns to the firm combo here as well, the same place IzvrsiObrabotka leaves it.
    ''' </summary>
    Protected Overrides Sub NaknPoPotv()
        Me.ActiveControl = lstSifra_Firma
    End Sub


    ''' <summary>
    ''' The year-month is overwritten only when Podigni with PodigniOpcii.Postoecki returns True and
    ''' the firm's Tek_GodMes_Pres is non-empty. Otherwise any year-month already typed is kept.
    ''' </summary>
    Private Sub lstSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifra_Firma.Validated
        Dim Firmi As New BazaFirmi, Gr As Greski = Nothing

        lstSifra_Firma.SelektiranaSifra()
        If Firmi.Podigni(lstSifra_Firma.SelektiranaSifra(), PodigniOpcii.Postoecki, Gr) AndAlso Firmi.Tek_GodMes_Pres <> "" Then
            txtGodMes.Text = Firmi.Tek_GodMes_Pres

        End If


    End Sub

    Private Sub txtSif_Zadr_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSif_Zadr.Validated
        Dim Sifra As String = txtSif_Zadr.Text.Trim()
    End Sub

    Private Sub txtSif_Primatel_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSif_Primatel.Validated
        Dim Primatel As String = txtSif_Primatel.Text.Trim()
    End Sub

    Protected Overrides Function DefMeniLevo() As String()
        Dim sl() As String = {"", "a-komint", "a-zadrski"}
        Return sl
    End Function

End Class
