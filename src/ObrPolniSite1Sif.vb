' Runs the parameterless stored procedure sp_tlk_polni_Site1Sif on the shared connection, with no
' transaction, once the user types "D" into a one-character confirmation field. NacrtajEkran lays
' out that single field, DrugoLoad focuses it, and IzvrsiObrabotka checks the answer, runs the
' command and reports the outcome in TekstPoraki in the language chosen by TekParam.Drzava.
Imports System
Imports System.Data
Imports System.Drawing
Imports Microsoft.VisualBasic

Public Class ObrPolniSite1Sif
    Private GreskaProv As New ErrorProvider

    Dim bZapocni As String
    Private lblZapocni As New Label
    ''' <summary>
    ''' Its text is compared with "D" in IzvrsiObrabotka to decide whether to run the procedure.
    ''' </summary>
    Private WithEvents txtZapocni As New StrTextBox(1, "ND", False, GreskaProv)

    Public Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)
        InitializeComponent()
    End Sub

    Protected Overrides Function ImaDodOpc() As Boolean
        Return False
    End Function

    Protected Overrides Sub NacrtajEkran()

        'Set Parent Form for the ErrorProvider
        GreskaProv.ContainerControl = Me

        'Osnovni ovde imaat se mislat vo fajlot ObrOsn.vb
        OpstiPodatociForma("meni-findok", 380, LorriBex.fontTekNum, 9, 880)
        SetirajParamForma(LorriBex.TipoviMaski.Mala)
        NovContainer(Me.pnlLev)
        NovBezGroup()
        NadoluTekMe(0.5)

        DodPoleMe("m-zapocni", 2, lblZapocni, txtZapocni)

        NadoluTekMe(0.3)
        ZavrsiNovBezGroup()

    End Sub

    Protected Overrides Sub DrugoLoad()

        Dim fntText As New Font(LorriBex.fontTekNum, 11)

        TekstPoraki.Height = 50

        Me.ActiveControl = Me.txtZapocni

    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        TocnaVisina = 420
    End Function

    Protected Overrides Sub IzvrsiObrabotka()
        bZapocni = txtZapocni.Text
        ' Any answer other than exactly "D", including empty, returns silently with no message.
        If bZapocni <> "D" Then Exit Sub

        Dim cmAzur As SqlClient.SqlCommand

        Try
            cmAzur = New SqlClient.SqlCommand
            With cmAzur
                .Connection = cn
                .CommandType = CommandType.StoredProcedure
                .CommandText = "sp_tlk_polni_Site1Sif"
                .Parameters.Clear()
                .ExecuteNonQuery()
                ' The success text is Albanian for "KS" and "Gotovo" otherwise.
                If TekParam.Drzava <> "KS" Then
                    TekstPoraki.Text = "Gotovo"
                Else
                    TekstPoraki.Text = "I përfunduar"
                End If
            End With

        Catch exc As Exception

            ' On failure only the exception text is shown, and TekstPoraki keeps whatever it held
            ' before.
            MessageBox.Show(exc.Message)
        End Try

    End Sub
End Class
