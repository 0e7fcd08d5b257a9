' Form that stores a percentage for a firm, a year-month and an optional range of org units by
' calling pl_VnProcOstv inside one SQL transaction. The firm defaults from settings, and on its
' first validation only it fills the year-month from the firm's record. The screen title depends
' on the country code in TekParam. IzvrsiObrabotka sends the fields as entered, with no
' required-field check, and reports success or failure in TekstPoraki.
Option Strict Off
Option Explicit On 

Imports System.Windows.Forms
Imports System.Data.SqlClient

Public Class ObrVnProcOstv
    Inherits ObrOpst

    Private GreskaProv As New ErrorProvider

    Private lblSifra_Firma As Label
    Private lblImeFirma As Label
    Private WithEvents lstSifra_Firma As OpstBridanoComboBox

    Private lblMesec As Label
    Private WithEvents txtMesec As txtGodinaMesec

    Private lblSifra_OeOd As Label
    Private lblImeOeOd As Label
    Private txtSifra_OeOd As BridanoSifra

    Private lblSifra_OeDo As Label
    Private lblImeOeDo As Label
    Private txtSifra_OeDo As BridanoSifra

    Private lblProcOstv As Label
    Private WithEvents txtProcOstv As NumTextBox

    ''' <summary>
    ''' Set to False after the first firm validation. As a result the period is auto-filled only
    ''' once per form, and later firm changes keep whatever the user typed.
    ''' </summary>
    Private wPrvoVl As Boolean = True

    Private grboxOsn As New GroupBox

    Public Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)

        lblSifra_Firma = New Label
        lblImeFirma = New Label
        lstSifra_Firma = New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)

        lblMesec = New Label
        txtMesec = New txtGodinaMesec(GreskaProv)

        lblSifra_OeOd = New Label
        lblImeOeOd = New Label
        txtSifra_OeOd = New BridanoSifra("OrgEd", 6, lblImeOeOd, GreskaProv, True)

        lblSifra_OeDo = New Label
        lblImeOeDo = New Label
        txtSifra_OeDo = New BridanoSifra("OrgEd", 6, lblImeOeDo, GreskaProv, True)

        lblProcOstv = New Label
        txtProcOstv = New NumTextBox

        InitializeComponent()
    End Sub

    Protected Overrides Function ImeObrabotka() As String
        If TekParam.Drzava = "MK" Then
            Return "VNES NA % NA OSTVARUVAWE"
        ElseIf TekParam.Drzava = "KS" Then
            Return "PȄRQINDJA TȄ DHȄNA ARRITJEN"
        ElseIf TekParam.Drzava = "SR" Then
            Return "ULAZ POSTIZANJE %"
        End If
    End Function

    Protected Overrides Function ImaDodOpc() As Boolean
        ImaDodOpc = True
    End Function

    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("meni-promcena", 380, LorriBex.fontTekNum, 9, 880)
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)
        NovBezGroup()
        NadoluTekMe(0.7!)

        DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblImeFirma, 20)
        DodPoleMe("m-godmes", 7, lblMesec, txtMesec)

        DodPoleOpisMe("m-orgedod", 4, lblSifra_OeOd, txtSifra_OeOd, lblImeOeOd, 20)
        DodPoleOpisMe("m-orgeddo", 4, lblSifra_OeDo, txtSifra_OeDo, lblImeOeDo, 20)
        DodPoleMe("a-procostv", 7, lblProcOstv, txtProcOstv)

        ZavrsiNovBezGroup()
    End Sub

    Protected Overrides Sub DrugoLoad()
        If TekParam.DefFirma <> "" Then
            lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
        End If
    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return 550
    End Function

    Protected Overrides Sub IzvrsiObrabotka()
        'AKTIVNA TRANSAKCIJA StoredProc
        Dim RKom As New SqlCommand
        TekstPoraki.Text = ""
        ' Clears the red background that a previous failed run may have left.
        TekstPoraki.BackColor = Color.White
        Dim RTrans As SqlTransaction
        Try
            RTrans = cn.BeginTransaction
            With RKom
                .Connection = cn
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_VnProcOstv"
                .Transaction = RTrans

                .Parameters.Clear()
                .Parameters.Add(New SqlParameter("@Sifra_Firma", lstSifra_Firma.SelektiranaSifra))
                .Parameters.Add(New SqlParameter("@GodMes", txtMesec.Text))
                ' Empty bounds go as DBNull. Non-empty codes are passed as the entered text,
                ' without conversion to numbers.
                .Parameters.Add(New SqlParameter("@Sifra_Oe_OD", IIf(txtSifra_OeOd.Text = "", DBNull.Value, txtSifra_OeOd.Text)))
                .Parameters.Add(New SqlParameter("@SIfra_Oe_Do", IIf(txtSifra_OeDo.Text = "", DBNull.Value, txtSifra_OeDo.Text)))
                ' The percentage is passed as raw text, so any numeric conversion happens on the
                ' SQL Server side.
                .Parameters.Add(New SqlParameter("@Proc_Ostv", txtProcOstv.Text))

                .ExecuteNonQuery()
                ' The fields are left as entered after both success and failure.
                RTrans.Commit()
                TekstPoraki.Text &= "Gotovo "
            End With
        Catch Ex As Exception
            ' Connection is Nothing once the transaction has been committed or rolled back, so
            ' this rolls back only one still open. RTrans is Nothing if BeginTransaction itself
            ' failed.
            If RTrans IsNot Nothing AndAlso RTrans.Connection IsNot Nothing Then RTrans.Rollback()
            TekstPoraki.Text = "Neuspe{no"
            TekstPoraki.BackColor = Color.Red
            TekstPoraki.ForeColor = Color.Black
            MessageBox.Show(Ex.Message, "GRESKA", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Protected Overrides Sub NaknPoPotv()
        Me.ActiveControl = lstSifra_Firma
    End Sub

    Protected Overrides Function DefMeniLevo() As String()
        Dim RVr(2) As String

        RVr(0) = ""
        RVr(1) = "a-zarabeden"
        RVr(2) = "a-ispllisti"

        Return RVr
    End Function

    ''' <summary>
    ''' Loads the firm record and copies its current year-month when that value is non-empty. A
    ''' failed load still clears wPrvoVl, so no later validation tries again.
    ''' </summary>
    Private Sub lstSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifra_Firma.Validated
        Dim BFirmi As BazaFirmi
        Dim GGre As Greski
        Dim sSif As String

        If wPrvoVl Then
            BFirmi = New BazaFirmi

            sSif = lstSifra_Firma.SelektiranaSifra
            If BFirmi.Podigni(sSif, PodigniOpcii.Postoecki, GGre) Then
                If BFirmi.Tek_GodMes_Pres <> "" Then
                    txtMesec.Text = BFirmi.Tek_GodMes_Pres
                End If
            End If

            wPrvoVl = False
        End If

    End Sub
End Class
