' Lets the user add or change a named field through the pl_Konfig stored procedure. When the field
' name is validated, PodigniKonfig reads the field's current value from pl_KonfigPole and shows
' it. An empty result shows the data-type combo so a type can be chosen, while a returned value
' hides the type and size controls. The validation handlers fill the shared fields bTip and
' bVredn, and IzvrsiObrabotka sends them along with the size and action text. The name, type and
' value controls must therefore be validated before IzvrsiObrabotka runs.
Imports System.Data.SqlClient

Public Class ObrKonfigIzm

    Public bPole As String
    Public bVredn As String
    Public bTip As String

    Public Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)

        'This call is required by the Windows Form Designer.
        'Add any initialization after the InitializeComponent() call
        InitializeComponent()
    End Sub
    Protected Overrides Function ImeObrabotka() As String
        ' The screen title depends only on whether the current country parameter equals "KS".
        If TekParam.Drzava = "KS" Then
            Return "RISHIKIMI I ZBRITJEVE TË PAZGJIDHURA"
        Else
            Return "DODAVAWE I IZMENA NA POLE VO KONFIG"
        End If
    End Function
    Protected Overrides Function ImaDodOpc() As Boolean
        ImaDodOpc = False
    End Function
    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me
        '****************** Opsti podatoci za formata  ********************
        OpstiPodatociForma("meni-azurdok", TocnaVisina(), LorriBex.fontTekNum, 9, 880)
        '******************* Specifikacii Tekst Maski *********************
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)
        '***************************** Panel Levo ************************
        NovContainer(pnlLev)
        DodPoleMe("m-pole", 15, lblPole, txtPole)
        DodPoleMe("m-tip", 10, lblDataType, cboDataType)
        DodPoleMeDesnoTxt(1, 4, lblGolemina, txtGolemina)
        DodPoleMe("sto", 12, lblVrednost, txtVrednost)
        DodPoleMe("m-zapocni", 2, lblAkcija, txtAkcija)
        '***************************** Panel Desno ************************
        NovContainer(pnlDesen)
        '***************************** Panel Dole *************************
        DefContainer()
    End Sub
    Protected Overrides Sub DrugoLoad()
        TekstPoraki.Top += 40
        '********************* FONTOVI ARIAL NAROD ********************
        TekstPoraki.Font = New Font(LorriBex.fontTekNum, 10)
        cboDataType.Font = New Font(LorriBex.fontTekNum, 10)
        txtPole.Font = New Font(LorriBex.fontTekNum, 10)
        txtVrednost.Font = New Font(LorriBex.fontTekNum, 10)
        '*********** Polnenje na Combo Data Type **************
        cboDataType.Items.Add("char")
        cboDataType.Items.Add("varchar")
        cboDataType.Items.Add("int")
        cboDataType.Items.Add("smallint")
        cboDataType.Items.Add("decimal")
        cboDataType.Items.Add("smalldatetime")
        '******************* Goleminana polinja ************
        txtGolemina.Left += 60
        ' Hidden at load and shown by cboDataType_Validating only for types that take a size.
        txtGolemina.Visible = False
        ActiveControl = txtPole
    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        TocnaVisina = 420
    End Function
    Protected Overrides Sub IzvrsiObrabotka()
        Dim SqlKom As New SqlClient.SqlCommand
        Dim SqlTran As SqlClient.SqlTransaction
        Try
            With SqlKom
                .Connection = cn
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_Konfig"
                .CommandTimeout = 180
                .Transaction = SqlTran
                .Parameters.Clear()
                .Parameters.Add("@Pole", txtPole.Text)
                .Parameters.Add("@DataType", bTip)
                ' An empty size or value is sent as SQL NULL rather than as an empty string.
                If txtGolemina.Text = "" Then
                    .Parameters.Add("@Golemina", DBNull.Value)
                Else
                    .Parameters.Add("@Golemina", txtGolemina.Text)
                End If
                If bVredn = "" Then
                    .Parameters.Add("@Vrednost", DBNull.Value)
                Else
                    .Parameters.Add("@Vrednost", bVredn)
                End If
                .Parameters.Add("@Akcija", txtAkcija.Text)
                .ExecuteNonQuery()
            End With

            'Message For snesuvane
            TekstPoraki.Text = resTek.GetStrRob("uspesno")
        Catch ex As Exception
            ' On any failure the message area turns red and the exception text is also shown in a
            ' message box.
            TekstPoraki.Text = resTek.GetStrRob("neuspesno")
            TekstPoraki.BackColor = Color.Red
            TekstPoraki.ForeColor = Color.Black
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Clears the type, size, value and action after confirmation but keeps the field name, and
    ''' puts focus back on it for the next change.
    ''' </summary>
    Protected Overrides Sub NaknPoPotv()
        ActiveControl = txtPole
        cboDataType.SelectedIndex = -1
        txtGolemina.Text = ""
        txtVrednost.Text = ""
        txtAkcija.Text = ""
    End Sub
    Protected Function PodigniKonfig() As String
        Dim SqlKom As New SqlClient.SqlCommand
        With SqlKom
            .Connection = cn
            .CommandType = CommandType.StoredProcedure
            .CommandText = "pl_KonfigPole"
            .Parameters.Clear()
            .Parameters.Add(New SqlClient.SqlParameter("@Pole", IIf(txtPole.Text = "", DBNull.Value, txtPole.Text)))
            .Parameters.Add(New SqlClient.SqlParameter("@Vred", SqlDbType.VarChar))
            .Parameters("@Vred").Direction = ParameterDirection.Output
            .Parameters("@Vred").Size = 50
            .ExecuteNonQuery()
            bVredn = ObjVoStr(.Parameters("@Vred").Value)
        End With

        PodigniKonfig = bVredn

    End Function
    Private Sub cboDataType_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cboDataType.Validating
        ' Only char, varchar and decimal show and focus the size box. For other types the size is
        ' cleared, so @Golemina goes out as NULL.
        If cboDataType.Text = "char" Or cboDataType.Text = "varchar" Or cboDataType.Text = "decimal" Then
            txtGolemina.Visible = True
            txtGolemina.Focus()
        Else
            txtGolemina.Text = ""
            txtGolemina.Visible = False
        End If
        bTip = cboDataType.Text
    End Sub
    Private Sub txtPole_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPole.Validated
        Dim Vred As String = PodigniKonfig()
        txtVrednost.Text = Vred
        ' With no stored value, the combo is preset to its first item ("char") and shown only if a
        ' name was typed. With a stored value, the type and size controls are cleared and hidden,
        ' so bTip keeps whatever it last held.
        If Vred = "" Then
            cboDataType.SelectedIndex = 0
            If txtPole.Text <> "" Then
                cboDataType.Visible = True
            Else
                cboDataType.Visible = False
            End If
            txtGolemina.Text = ""
            If Not txtPole.Text = "" Then
                cboDataType.Focus()
            End If
        Else
            txtGolemina.Text = ""
            cboDataType.SelectedIndex = -1
            cboDataType.Visible = False
            txtGolemina.Visible = False
        End If
        ' Clears any earlier success or failure message once a new field name is looked up.
        TekstPoraki.Text = ""
    End Sub
    Private Sub txtVrednost_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtVrednost.Validating
        ''NOVO ******************
        Dim GrPros As Integer = 0
        Dim i As Integer
        ' Counts every character that is not a digit. For example, "12.5" has one such character
        ' (the dot), so bVredn becomes '12.5' wrapped in single quotes, while "100" stays as 100.
        ' An empty box skips the loop and leaves bVredn empty, which IzvrsiObrabotka sends as
        ' NULL.
        For i = 0 To Len(txtVrednost.Text) - 1
            If Not Char.IsDigit(txtVrednost.Text.Chars(i)) Or txtVrednost.Text.Substring(i, 1) = " " Then
                GrPros += 1
            End If
        Next
        If GrPros > 0 Then
            'VO SLUCAJ DA IMA I BROJ I BUKVA 
            bVredn = "'" & txtVrednost.Text & "'"
        Else
            bVredn = txtVrednost.Text
        End If
    End Sub

End Class
