' Edits one BazaTipResenijaVrab record: its code, name, type and two folder paths, each shown in a
' text box. The object pushes its values into the boxes through DodeliOdObj, and the name, type
' and folder boxes write back on Validated. Each folder box has a "..." button that opens a folder
' picker. A typed or picked path reaches the object only if that folder exists; otherwise an empty
' string is stored.
Imports System.Xml.Serialization
Imports System.Security.Cryptography.CryptoStream

Public Class MaskTipResenijaVrab
    Inherits wPlata5.MaskOpst

    Private WithEvents MojTipResVrab As BazaTipResenijaVrab

    Public Sub New(ByVal LokObj As BazaTipResenijaVrab, ByVal AktMoznost As String)


        MyBase.New(LokObj, AktMoznost)

        InitializeComponent()

        MojTipResVrab = LokObj

        MojTipResVrab.ImeBridanoSifra = False
        ' Swaps the designer code box for a Kluc bound to this object and the navigation buttons,
        ' which exist only after InitializeComponent.
        txtSifra = New Kluc("TipResenijaVrab", MojTipResVrab, Me.cmdNazad, Me.cmdNapred, Me.cmdPrv, Me.cmdPosleden)
    End Sub


    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("meni-podgr", 500, LorriBex.fontTekNum, 9)
        SetirajParamForma(LorriBex.TipoviMaski.Mala)
        NovGroup(Me.grboxOsn)
        DodPole("m-sifresvrab", 3, lblSifra, txtSifra)
        DodPole("m-imeresvrab", 30, lblIme, txtIme)
        DodPole("m-tempresenie", 30, lblTemp, txtTemp_File)
        DodPole("m-fileresenie", 30, lblResenie, txtResenie_File)
        DodPole("m-tip", 3, lblTip, txtTip, lblTipRes, "m-opistip")
        ' Adding the browse buttons to the group box makes their Top and Left, set in DrugoLoad,
        ' relative to the same container as the text boxes.
        Me.grboxOsn.Controls.Add(Me.cmdBrowseTemp)
        Me.grboxOsn.Controls.Add(Me.cmdBrowseResenie)
        NadoluTekMe(0.8)
        ZavrsiGroup(624)
    End Sub

    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = txtSifra
        lblTipRes.Text = resTek.GetStrRob("m-opistip")
        txtTemp_File.Font = New Drawing.Font(LorriBex.fontTekNum, LorriBex.fontGol)
        txtResenie_File.Font = New Drawing.Font(LorriBex.fontTekNum, LorriBex.fontGol)

        'kopce
        lblTipRes.Height = 50
        lblTipRes.Width = 360

        'cmdBrowseTemp
        With Me.cmdBrowseTemp
            .BackColor = Color.FromKnownColor(KnownColor.Control)
            .Width = 30
            .Text = "..."
            .Top = Me.txtTemp_File.Top
            ' The button sits 5 pixels right of the text box, level with its top. With a box Right
            ' of 400, the 30-wide button spans 405 to 435, which depends on the text box already
            ' being laid out.
            .Left = Me.txtTemp_File.Right + 5
            ' Tab skips the button, so keyboard entry keeps moving between fields.
            .TabStop = False
        End With


        With Me.cmdBrowseResenie
            .BackColor = Color.FromKnownColor(KnownColor.Control)
            .Width = 30
            .Text = "..."
            .Top = Me.txtResenie_File.Top
            .Left = Me.txtResenie_File.Right + 5
            .TabStop = False
        End With


    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return 550
    End Function

    Protected Overrides Sub OdPocetok()
        MojTipResVrab.Odnovo()
        ' Called directly so the boxes match the object right after Odnovo.
        Call MojTipResVrab_DodeliOdObj()

        If txtSifra.Visible And txtSifra.Enabled Then Me.ActiveControl = Me.txtSifra
    End Sub

    'dodeli od objekt
    Private Sub MojTipResVrab_DodeliOdObj() Handles MojTipResVrab.DodeliOdObj
        With Me.MojTipResVrab
            Me.txtSifra.Text = .Sif_TipResVrab
            Me.txtIme.Text = .Ime_TipResVrab
            Me.txtTemp_File.Text = .Tem_Resenie
            Me.txtResenie_File.Text = .File_Resenie
            Me.txtTip.Text = .Tip


        End With
    End Sub

    Private Sub txtIme_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIme.Validated
        ' Name and type are stored as typed, with no trimming or checks.
        Me.MojTipResVrab.Ime_TipResVrab = Me.txtIme.Text
    End Sub

    Private Sub txtTip_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTip.Validated
        Me.MojTipResVrab.Tip = Me.txtTip.Text
    End Sub

    Private Sub txtTek_GodMes_Pres_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTek_GodMes_Pres.Validated

    End Sub

    Private Sub cmdBrowseTemp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBrowseTemp.Click
        Dim Dir As New FolderBrowserDialog
        With Dir
            .ShowNewFolderButton = True
            .Description = resTek.GetStrRob("por_por_izb_file")
            .RootFolder = Environment.SpecialFolder.MyComputer
        End With

        ' Cancel leaves the text box unchanged; only OK puts the chosen path in it.
        If Dir.ShowDialog() = DialogResult.OK Then Me.txtTemp_File.Text = Dir.SelectedPath

        ' Focusing the box means the new path is checked and stored by txtTemp_Validated only when
        ' focus leaves the box again.
        Me.ActiveControl = Me.txtTemp_File
        Me.txtTemp_File.SelectAll()
    End Sub
    Private Sub cmdBrowseResenie_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBrowseResenie.Click
        Dim Dir As New FolderBrowserDialog
        With Dir
            .ShowNewFolderButton = True
            .Description = resTek.GetStrRob("por_por_izb_file")
            .RootFolder = Environment.SpecialFolder.MyComputer
        End With

        If Dir.ShowDialog() = DialogResult.OK Then Me.txtResenie_File.Text = Dir.SelectedPath

        Me.ActiveControl = Me.txtResenie_File
        Me.txtResenie_File.SelectAll()
    End Sub

    Private Sub txtTemp_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txtTemp_File.Validated
        ' The trimmed path decides everything below; a blank one stores an empty string with no
        ' message.
        Dim tempString As String = Me.txtTemp_File.Text.Trim
        Dim ok As Boolean = False

        If tempString <> "" Then
            Try
                ' A well-formed path that is not an existing folder raises no exception: Exists
                ' just returns False, and the generic message below is shown.
                Dim t As New System.IO.DirectoryInfo(tempString)
                If t.Exists Then
                    ok = True
                End If
            Catch exs As System.IO.IOException
                ' A path the constructor rejects shows this message and then, because ok stays
                ' False, the generic one as well.
                MsgBox("Nevalidna pateka:" & vbCrLf & exs.Message, MsgBoxStyle.Critical, "IO EXCEPTION")
                ok = False
            Catch exs As Exception
                MsgBox("Nevalidna pateka:" & vbCrLf & exs.Message, MsgBoxStyle.Critical, "EXCEPTION")
                ok = False
            End Try

            If Not ok Then
                MsgBox(resTek.GetString("greskaresenija"))
            End If
        End If

        If Not ok Then
            tempString = ""
        End If

        ' The object gets either an existing folder path or an empty string, and the text box
        ' keeps what was typed either way.
        Me.MojTipResVrab.Tem_Resenie = tempString
    End Sub
    Private Sub txtResenie_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txtResenie_File.Validated
        ' Same checks as txtTemp_Validated, writing the result to File_Resenie instead.
        Dim tempString As String = Me.txtResenie_File.Text.Trim
        Dim ok As Boolean = False

        If tempString <> "" Then
            Try
                Dim t As New System.IO.DirectoryInfo(tempString)
                If t.Exists Then
                    ok = True
                End If
            Catch exs As System.IO.IOException
                MsgBox("Nevalidna pateka:" & vbCrLf & exs.Message, MsgBoxStyle.Critical, "IO EXCEPTION")
                ok = False
            Catch exs As Exception
                MsgBox("Nevalidna pateka:" & vbCrLf & exs.Message, MsgBoxStyle.Critical, "EXCEPTION")
                ok = False
            End Try

            If Not ok Then
                MsgBox(resTek.GetString("greskaresenija"))
            End If
        End If

        If Not ok Then
            tempString = ""
        End If

        Me.MojTipResVrab.File_Resenie = tempString
    End Sub

    Protected Overrides Function DefMeniLevo() As String()
        Return New String() {""}
    End Function
End Class
