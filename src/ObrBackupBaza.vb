''' <summary>
''' Backs up the current SQL Server database to a .bak file. NacrtajEkran lays out a disabled field
''' for the database name and a label for the target path. DrugoLoad fills both and works out the
''' folder and file name. IzvrsiObrabotka then runs BACKUP DATABASE with that folder and name, so it
''' relies on DrugoLoad having set Pateka and ImeFile first. The outcome is written to TekstPoraki.
''' </summary>
Public Class ObrBackupBaza
    Inherits ObrOpst
    Dim GreskaProv As ErrorProvider = New ErrorProvider
    Dim lblBaza As New Label
    Dim WithEvents TxtBaza As New OpstTextBox
    Dim lblFilePath As Label = New Label
    Dim Pateka As String
    Dim ImeFile As String

    Public bBaza As String               'public promenliva za brojot na na{ata BAZA

    Public Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Protected Overrides Function ImeObrabotka() As String
        'Vrakja ja oznakata (ili sifra) na procedurata
        If TekParam.Drzava = "MK" Then
            Return "SNIMAWE NA BAZATA"
        ElseIf TekParam.Drzava = "KS" Then
            Return "BAZA E TȄ DHȄNAVE TȄ DHȄNAT"
        ElseIf TekParam.Drzava = "SR" Then
            Return "BAZA ZAPIS"
        End If
    End Function
    Protected Overrides Function ImaDodOpc() As Boolean
        Return False
    End Function

    Protected Overrides Sub NacrtajEkran()
        'Iscrtuvanje i obrabotka na ekranot
        GreskaProv.ContainerControl = Me
        OpstiPodatociForma("meni-azurdok", TocnaVisina, LorriBex.fontTekNum, 9, 880)
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)
        NovContainer(Me.pnlLev)
        DodPoleMe("m-ime_baza", 20, lblBaza, TxtBaza)
        DodPoleMe("prazen", 30, lblFilePath, lblFilePath)
        NovContainer(Me.pnlDesen)
        DefContainer()
    End Sub
    Protected Overrides Sub DrugoLoad()
        'Pol's koi ne mozat da se definiraat
        'vo leviot meni da se dodadat tuka
        With TekstPoraki
            .Top += 40
        End With
        TekstPoraki.Font = New System.Drawing.Font(LorriBex.fontTekNum, 10)
        lblFilePath.Font = New System.Drawing.Font(LorriBex.fontTekNum, 10, FontStyle.Bold)
        TxtBaza.Font = New System.Drawing.Font(LorriBex.fontTekLat, 10)

        TxtBaza.Text = ImeNaBazata
        TxtBaza.Enabled = False
        Pateka = Zemi.ZemiKonfig("PatekaBackup")
        ' A configured folder is joined to the file name as it is, so it needs its own trailing
        ' backslash; when the setting is empty the fixed folder is used.
        If Pateka = "" Then
            Pateka = "C:\BckP\"
        End If
        ' For a database named Plata with no configured folder, the label shows
        ' C:\BckP\pbckPlata.bak.
        ImeFile = "pbck" & ImeNaBazata & ".bak"
        lblFilePath.Text = Pateka & ImeFile
    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return 420
    End Function

    Protected Overrides Sub IzvrsiObrabotka()
        Dim cmd As New SqlClient.SqlCommand
        Try
            With cmd
                .Connection = cn
                .CommandType = CommandType.Text
                ' WITH INIT replaces any backup sets already in the file, so each run leaves only
                ' the latest backup there; STATS = 10 reports progress in 10 percent steps.
                .CommandText = "BACKUP DATABASE @ImeBaza TO  DISK = @PatekaFile WITH  INIT, NOUNLOAD, Name = @ImeBackup, NOSKIP, STATS = 10, NOFORMAT"
                .Parameters.Add(New SqlClient.SqlParameter("@ImeBaza", ImeNaBazata))
                .Parameters.Add(New SqlClient.SqlParameter("@PatekaFile", Pateka & ImeFile))
                .Parameters.Add(New SqlClient.SqlParameter("@ImeBackup", ImeNaBazata & " backup"))
                .ExecuteNonQuery()
            End With
            TekstPoraki.Text = resTek.GetStrRob("uspesno")
        Catch e As Exception
            TekstPoraki.Text = resTek.GetStrRob("neuspesno")
            TekstPoraki.BackColor = Color.Red
            TekstPoraki.ForeColor = Color.Black
            MessageBox.Show(e.Message)
        End Try
    End Sub

End Class
