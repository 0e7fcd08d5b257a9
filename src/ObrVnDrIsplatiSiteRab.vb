' Form that posts a payment of a chosen type for a firm and year-month through stored procedures
' inside one SQL transaction. The user picks a firm, an optional org unit, a period, a date, a
' payment type, an amount and whether that amount is gross (B) or net (N). In the normal mode,
' IzvrsiObrabotka checks privileges and required fields, derives the missing net or gross amount
' and the PD amount, and calls pl_VnDrIsplatiSiteRab. It then runs PresmAvans.ObrabotiDrIsplati on
' the same transaction. When the previous-month box is ticked, it calls pl_VnDrIsplatiPrethMes
' alone. Validating the firm fills the period from the firm's record.
Option Strict Off
Option Explicit On 

Imports System.Windows.Forms
Imports System.Data.SqlClient
Public Class ObrVnDrIsplatiSiteRab
    Inherits ObrOpst

    Private GreskaProv As New ErrorProvider
    Private lblSifra_Firma As Label
    Private lblImeFirma As Label
    Private WithEvents lstSifra_Firma As OpstBridanoComboBox
    Private lblSif_Isplata As Label
    Private lblVid_Isplata As Label
    Private WithEvents lstSif_Isplata As OpstBridanoComboBox
    Private lblGodMes As Label
    Private WithEvents txtGodMes As txtGodinaMesec

    Private lblDatum As Label
    Private WithEvents txtDatum As DatumTextBox
    Private lblBrutoNeto As Label
    Private lblDodBrutoNeto As Label
    Private WithEvents txtBrutoNeto As StrTextBox
    Private lblOrgEd As Label
    Private lblImeOrgEd As Label
    Private WithEvents txtOrgEd As BridanoSifra
    Private lblIznos As Label
    Private txtIznos As NumTextBox
    Private lblDanOsl As Label
    Private txtDanOsl As NumTextBox
    Private lblPrevzBruto As Label
    Private WithEvents chPrevzBruto As OpstCheckBox
    Private lblPrevzPrethMes As Label
    Private WithEvents chPrevzPrethMes As OpstCheckBox

    Private bDaliPrisuten As String = TekParam.ZemiStr("daliprisuten")

    Public Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)

        lblSifra_Firma = New Label
        lblImeFirma = New Label
        lstSifra_Firma = New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)

        lblSif_Isplata = New Label
        lblVid_Isplata = New Label
        lstSif_Isplata = New OpstBridanoComboBox("Isplati", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)

        lblGodMes = New Label
        txtGodMes = New txtGodinaMesec(GreskaProv)

        lblDatum = New Label
        txtDatum = New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)

        lblBrutoNeto = New Label
        lblDodBrutoNeto = New Label
        txtBrutoNeto = New StrTextBox(1, "BN", True, GreskaProv)

        lblOrgEd = New Label
        lblImeOrgEd = New Label
        txtOrgEd = New BridanoSifra("OrgEd", 6, lblImeOrgEd, Nothing)

        lblIznos = New Label
        txtIznos = New NumTextBox

        lblDanOsl = New Label
        txtDanOsl = New NumTextBox

        lblPrevzBruto = New Label
        chPrevzBruto = New OpstCheckBox

        lblPrevzPrethMes = New Label
        chPrevzPrethMes = New OpstCheckBox

        InitializeComponent()
    End Sub

    Protected Overrides Function ImeObrabotka() As String
        ImeObrabotka = ""
    End Function

    Protected Overrides Function ImaDodOpc() As Boolean
        ImaDodOpc = True
    End Function

    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("meni-promcena", 380, LorriBex.fontTekNum, 9, 880)

        SetirajParamForma(LorriBex.TipoviMaski.Gusta)
        NovBezGroup()

        DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblImeFirma, 20)
        DodPoleOpisMe("m-orged", 3, lblOrgEd, txtOrgEd, lblImeOrgEd, 10)

        DodPoleMe("m-godmes", 7, lblGodMes, txtGodMes)
        DodPoleMe("m-datum", 8, lblDatum, txtDatum)

        DodPoleOpisMe("m-sifispl", 20, lblSif_Isplata, lstSif_Isplata, lblVid_Isplata, 20)

        DodPoleMe("m-brutoneto", 2, lblBrutoNeto, txtBrutoNeto, lblDodBrutoNeto, "m-dodbrutoneto")

        DodPoleMe("m-iznos", 6, lblIznos, txtIznos)
        DodPoleMe("m-danosl", 6, lblDanOsl, txtDanOsl)
        DodPoleMe("m-prevzbruto", 10, lblPrevzBruto, chPrevzBruto)
        DodPoleMe("m-prevzprethmes", 10, lblPrevzPrethMes, chPrevzPrethMes)

        ZavrsiNovBezGroup()
    End Sub

    Protected Overrides Sub DrugoLoad()
        lblIznos.Font = New System.Drawing.Font(LorriBex.fontTekNum, LorriBex.fontGol)

        ' Preselects the configured default firm. An empty DefFirma leaves the combo blank.
        If TekParam.DefFirma <> "" Then
            lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
        End If
        ' Starts in gross mode, so a run that never touches this field takes the "B" branch of the
        ' amount calculation.
        txtBrutoNeto.Text = "B"
    End Sub

    Protected Overrides Sub IzvrsiObrabotka()
        Dim RTrans As SqlTransaction

        'AKTIVNA TRANSAKCIJA StoredProc
        Dim RKom As New SqlCommand
        Dim rBrutoNovo As Decimal
        Dim rNetoNovo As Decimal
        Dim rPD As Decimal

        ' The privilege check runs first, against the org unit and firm as currently entered. On
        ' refusal nothing is reset and no message is written by this method.
        If ProveriPrivil(txtOrgEd.Text, lstSifra_Firma.SelektiranaSifra()) = False Then Return

        TekstPoraki.Text = ""
        ' Required fields depend on the mode (see Proveri). On failure every field keeps its
        ' value, so the user can complete the entry.
        If Not Proveri() Then MsgBox("Nedefiniran") : Exit Sub

        Try
            RTrans = cn.BeginTransaction

            ' Unticked runs the full calculation with amounts and the PresmAvans follow-up step.
            ' Ticked runs only the previous-month procedure, which takes the firm, org unit,
            ' period and date.
            If Not chPrevzPrethMes.Checked Then
                With RKom
                    .Connection = cn
                    .CommandType = CommandType.StoredProcedure
                    .CommandText = "pl_VnDrIsplatiSiteRab"
                    .Transaction = RTrans

                    .Parameters.Clear()
                    .Parameters.Add(New SqlParameter("@Sifra_Firma", lstSifra_Firma.SelektiranaSifra))
                    ' An empty org unit is sent as DBNull; otherwise the code is converted to an
                    ' integer.
                    .Parameters.Add(New SqlParameter("@Sifra_Oe", IIf(txtOrgEd.Text = "", DBNull.Value, Konv.ObjVoInt(txtOrgEd.Text))))

                    .Parameters.Add(New SqlParameter("@GodMes", txtGodMes.Text))
                    .Parameters.Add(New SqlParameter("@Datum", txtDatum.Value))

                    .Parameters.Add(New SqlParameter("@Sif_Isplata", lstSif_Isplata.SelektiranaSifra()))
                    .Parameters.Add(New SqlParameter("@Dan_Osl", Konv.ObjVoDec(txtDanOsl.Text)))

                    ' Any value other than "N" in the gross/net field falls into the gross branch.
                    If txtBrutoNeto.Text = "N" Then
                        ' Net entered: PD is (amount − Dan_Osl)·10/90 and gross is net plus PD,
                        ' and both are rounded only when sent. For example, amount 10000 and
                        ' Dan_Osl 1000 give PD 9000·10/90 = 1000 and gross 11000.
                        rPD = ((Konv.ObjVoDec(txtIznos.Text) - Konv.ObjVoDec(txtDanOsl.Text)) * 10) / 90
                        rBrutoNovo = Konv.ObjVoDec(txtIznos.Text) + rPD
                        .Parameters.Add(New SqlParameter("@Iznos_Neto", Konv.ObjVoDec(txtIznos.Text)))
                        .Parameters.Add(New SqlParameter("@Izn_PD", Math.Round(rPD, 0)))
                        .Parameters.Add(New SqlParameter("@Iznos_Bruto", Math.Round(rBrutoNovo, 0)))
                    Else
                        ' Gross entered: PD is rounded first, to (amount − Dan_Osl)·10/100, and
                        ' net is gross minus that rounded PD. For example, 10000 and 1000 give PD
                        ' 900 and net 9100, while the gross goes out unrounded as typed.
                        rPD = Math.Round(((Konv.ObjVoDec(txtIznos.Text) - Konv.ObjVoDec(txtDanOsl.Text)) * 10) / 100, 0)
                        rNetoNovo = Konv.ObjVoDec(txtIznos.Text) - rPD
                        .Parameters.Add(New SqlParameter("@Iznos_Neto", Math.Round(rNetoNovo, 0)))
                        .Parameters.Add(New SqlParameter("@Iznos_Bruto", Konv.ObjVoDec(txtIznos.Text)))
                        .Parameters.Add(New SqlParameter("@Izn_PD", Math.Round(rPD, 0)))
                    End If

                    If bDaliPrisuten = "D" Then
                        .Parameters.Add(New SqlParameter("@PrisutenTekMesec", "D"))
                    End If
                    .Parameters.Add(New SqlParameter("@PrevzDogBruto", IIf(chPrevzBruto.Checked, "D", "N")))

                    .ExecuteNonQuery()

                    ' The follow-up calculation runs on the same transaction, so its Boolean
                    ' result decides whether the procedure's rows are committed or rolled back
                    ' together with its own work.
                    If PresmAvans.ObrabotiDrIsplati(lstSifra_Firma.SelektiranaSifra(), "", txtGodMes.Text, lstSif_Isplata.SelektiranaSifra(), txtDatum.Value, RTrans) Then
                        RTrans.Commit()
                        TekstPoraki.Text &= "Gotovo "
                    Else
                        RTrans.Rollback()
                        TekstPoraki.Text &= "Greshka vo Presmetkata "
                        TekstPoraki.BackColor = Color.Red
                        TekstPoraki.ForeColor = Color.Black
                    End If
                End With
            Else
                With RKom
                    .Connection = cn
                    .CommandType = CommandType.StoredProcedure
                    .CommandText = "pl_VnDrIsplatiPrethMes"
                    .Transaction = RTrans

                    .Parameters.Clear()
                    .Parameters.Add(New SqlParameter("@Sifra_Firma", lstSifra_Firma.SelektiranaSifra))
                    .Parameters.Add(New SqlParameter("@Sifra_Oe", IIf(txtOrgEd.Text = "", DBNull.Value, Konv.ObjVoInt(txtOrgEd.Text))))

                    .Parameters.Add(New SqlParameter("@GodMes", txtGodMes.Text))
                    .Parameters.Add(New SqlParameter("@Datum", txtDatum.Value))

                    .ExecuteNonQuery()
                    ' This branch commits straight after the procedure, with no follow-up
                    ' calculation.
                    RTrans.Commit()
                    TekstPoraki.Text &= "Gotovo "
                End With

            End If
        Catch Ex As Exception
            ' A SqlTransaction's Connection is Nothing once it has been committed or rolled back,
            ' so this rolls back only a transaction still open, for example when ExecuteNonQuery
            ' or the follow-up throws. RTrans stays Nothing if BeginTransaction itself failed.
            If RTrans IsNot Nothing AndAlso RTrans.Connection IsNot Nothing Then RTrans.Rollback()
            TekstPoraki.Text = "NeuspesenVnesSiteRab"
            TekstPoraki.BackColor = Color.Red
            TekstPoraki.ForeColor = Color.Black

            MessageBox.Show(Ex.Message)
        End Try


        ' Reached after success, failure or exception alike. The payment type, org unit and amount
        ' are cleared, while the firm, period, date and mode stay for the next entry, and focus
        ' returns to the firm.
        lstSif_Isplata.Text = ""
        txtOrgEd.Text = ""
        BlanPolinja()
        Me.ActiveControl = lstSifra_Firma
    End Sub
    ''' <summary>
    ''' Previous-month mode needs only a firm. Otherwise a firm and a non-blank payment type are
    ''' both required. No other field is checked here.
    ''' </summary>
    Private Function Proveri() As Boolean
        If chPrevzPrethMes.Checked Then
            If lstSifra_Firma.Text = "" Then
                Proveri = False : Exit Function
            End If
        Else
            If lstSifra_Firma.Text = "" OrElse lstSif_Isplata.Text.Trim = "" Then
                Proveri = False : Exit Function
            End If
        End If

        Proveri = True
    End Function

    Protected Overrides Sub NaknPoPotv()
        Me.ActiveControl = lstSifra_Firma
    End Sub

    ''' <summary>
    ''' Each time the firm combo validates, the firm record is loaded and a non-empty current
    ''' year-month replaces whatever is in the period field. A failed load or an empty value leaves
    ''' the field as it is.
    ''' </summary>
    Private Sub lstSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifra_Firma.Validated
        Dim BFirmi As New BazaFirmi
        Dim GGre As Greski
        Dim sSif As String

        sSif = lstSifra_Firma.SelektiranaSifra
        If BFirmi.Podigni(sSif, PodigniOpcii.Postoecki, GGre) Then
            If BFirmi.Tek_GodMes_Pres <> "" Then
                txtGodMes.Text = BFirmi.Tek_GodMes_Pres
            End If
        End If
    End Sub

    Private Sub txtSif_Isplata_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSif_Isplata.Validated
        Dim ss As String

        ss = lstSif_Isplata.SelektiranaSifra

    End Sub

    Private Sub BlanPolinja()
        txtIznos.Text = ""
    End Sub

    ''' <summary>
    ''' Three entries, the first one empty. The keys are returned to the base form as they stand.
    ''' </summary>
    Protected Overrides Function DefMeniLevo() As String()
        Dim RVr(2) As String

        RVr(0) = ""
        RVr(1) = "a-komint"
        RVr(2) = "a-zadrski"

        Return RVr
    End Function

    Protected Overrides Function TocnaVisina() As Integer
        Return 550
    End Function

End Class
