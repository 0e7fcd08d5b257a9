''' <summary>
''' Stores a payout date for one company and month by calling pl_VnDatumIsp inside a transaction,
''' then commits and reports "Gotovo". Any exception rolls back and shows the error. The month is
''' pre-filled from the company's current calculation month, but only on the first validation of the
''' company list.
''' </summary>
Public Class ObrVnDatumIsp

    ''' <summary>
    ''' One-shot flag, so the month is pre-filled only on the first company validation. Later
    ''' company changes leave a typed or earlier month untouched.
    ''' </summary>
    Private wPrvoVl As Boolean = True
    Public Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region "OPSTI"
    ''' <summary>
    ''' For a country code other than MK, KS or SR, no branch returns, so the result is Nothing.
    ''' </summary>
    Protected Overrides Function ImeObrabotka() As String
        If TekParam.Drzava = "MK" Then
            Return "VNES NA DATUM NA ISPLATA"
        ElseIf TekParam.Drzava = "KS" Then
            Return "DATA E HYRJES E PAGESȄS"
        ElseIf TekParam.Drzava = "SR" Then
            Return "UNOS DATUM UPLATE"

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

        DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblImeFirma, 20)
        DodPoleMe("m-godmes", 7, lblMesec, txtMesec)
        DodPoleMe("m-datisp", 8, lblDatIsp, txtDatIsp)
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
        Dim cmd As New SqlClient.SqlCommand
        Dim trans As SqlClient.SqlTransaction

        TekstPoraki.Text = ""
        ' Clears the error colour from an earlier failed run; ForeColor is not reset.
        TekstPoraki.BackColor = Color.White

        Try
            ' No field is checked beforehand, so an empty company, month or date surfaces only as
            ' an exception from the database call, which lands in Catch.
            trans = cn.BeginTransaction()

            With cmd

                .Connection = cn
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_VnDatumIsp"
                .Transaction = trans


                .Parameters.Clear()

                .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", lstSifra_Firma.SelektiranaSifra()))

                .Parameters.Add(New SqlClient.SqlParameter("@GodMes", txtMesec.Text))

                ' The date control's Value is passed as it stands, and the parameter type is
                ' inferred from it.
                .Parameters.Add(New SqlClient.SqlParameter("@DatumIsp", txtDatIsp.Value))

                .ExecuteNonQuery()


                ' There is a single procedure call, so commit follows directly, with no
                ' recalculation step.
                trans.Commit()
                TekstPoraki.Text &= "Gotovo "

            End With

        Catch ex As Exception

            ' Any failure after the transaction starts rolls back, so no partial payout date is kept.
            If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then trans.Rollback()

            ' The failure text replaces the status instead of appending to it.
            TekstPoraki.Text = "Neuspe{no"
            TekstPoraki.BackColor = Color.Red
            TekstPoraki.ForeColor = Color.Black
            MessageBox.Show(ex.Message, "GRESKA", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try


    End Sub

    Protected Overrides Sub NaknPoPotv()
        Me.ActiveControl = lstSifra_Firma
    End Sub
    Protected Overrides Function DefMeniLevo() As String()
        Dim Opc(2) As String

        Opc(0) = ""
        ' These two entries appear in the inherited left menu after an empty first slot.
        Opc(1) = "a-zarabeden"
        Opc(2) = "a-ispllisti"

        Return Opc
    End Function

    Private Sub lstSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles lstSifra_Firma.Validated
        Dim Greski As New Greski

        If wPrvoVl Then
            Dim bf As New BazaFirmi
            ' Nothing changes if the lookup fails or the company has no current month; the flag is
            ' cleared either way.
            If bf.Podigni(lstSifra_Firma.SelektiranaSifra, PodigniOpcii.Postoecki, Greski) AndAlso bf.Tek_GodMes_Pres <> "" Then
                txtMesec.Text = bf.Tek_GodMes_Pres

            End If
            wPrvoVl = False

        End If

    End Sub

#End Region
End Class
