' Runs a single database maintenance call, guarded by a one-character text field. IzvrsiObrabotka
' calls the stored procedure sp_tlk_Truncate_Log on the inherited connection cn only when that
' field holds "D". The procedure receives the database name from ImeNaBazata. The other overrides
' only lay out the field and give it focus.
Imports System.Data.SqlClient

Public Class ObrTruncateLog : Inherits ObrOpst

    Private GreskaProv As New ErrorProvider
    Private bZapocni As String
    ''' <summary>
    ''' The text typed here is copied into bZapocni and is the only gate on the procedure call.
    ''' </summary>
    Private WithEvents txtZapocni As New StrTextBox(1, "ND", False, GreskaProv)
    Private lblZapocni As New Label

    Public Sub New(ByVal AktMoznost As String)
        'ova e vaka bidejki forma1 e MdiChildren
        MyBase.new("", AktMoznost)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Protected Overrides Function ImaDodOpc() As Boolean
        Return False
    End Function


    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("meni-findok", 380, LorriBex.fontTekNum, FormToolBar.KopA, 880)
        SetirajParamForma(LorriBex.TipoviMaski.Mala)

        NovContainer(pnlLev)

        NovBezGroup()
        NadoluTekMe(0.5!)
        DodPoleMe("m-zapocni", 2, lblZapocni, txtZapocni)
        NadoluTekMe(0.3!)
        ZavrsiNovBezGroup()

    End Sub

    Protected Overrides Sub DrugoLoad()
        TekstPoraki.Height = 50
        Me.ActiveControl = txtZapocni
    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return 420
    End Function

    Protected Overrides Sub IzvrsiObrabotka()
        bZapocni = txtZapocni.Text

        ' Any other text returns at once without a database call, and that includes an empty field
        ' or any value other than exactly "D".
        If bZapocni <> "D" Then Exit Sub

        Try

            Dim kmSt As New SqlCommand
            With kmSt
                .Connection = cn
                .CommandType = CommandType.StoredProcedure
                .CommandText = "sp_tlk_Truncate_Log"
                .Parameters.Clear()
                .Parameters.Add("@Baza", ImeNaBazata)
                .ExecuteNonQuery()
            End With

            TekstPoraki.Text = "Gotovo"
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub

End Class
