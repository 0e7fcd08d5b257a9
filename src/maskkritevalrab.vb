' Edits one evaluation criterion from a BazaKritEvalRab object: a code, a name, a type, a short
' name and its allowed values, given either as text or as a numeric from/to range. The type
' decides which allowed-value boxes are visible: VidliviDetali shows the text box for "C", the two
' range boxes for "I" or "D", and hides all of them otherwise. Values flow from the object into
' the boxes on DodeliOdObj and after OdPocetok, and back field by field in Validated handlers. The
' numeric range is converted through Konv in both directions. DrugoLoad rearranges the layout that
' NacrtajEkran built.
Option Strict On
Imports System.Windows.Forms
Imports wPlata5.LorriBex
Public Class MaskKritEvalRab

    Private WithEvents MojKritEvalRab As BazaKritEvalRab

    Dim sPoraka As String = ""

    Public Sub New(ByVal LokObj As BazaKritEvalRab, ByVal AktMoznost As String)
        MyBase.New(LokObj, AktMoznost)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        MojKritEvalRab = LokObj
        ' The length 6 matches the length DodPole gives the code box, and the Kluc needs the
        ' object and navigation buttons already set.
        txtSifra = New Kluc("KritEvalRab", 6, MojKritEvalRab, cmdNazad, cmdNapred, cmdPrv, cmdPosleden)
    End Sub
    'Iscrtaj go ekranot
    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("", 550, LorriBex.fontTekNum, 9)
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)

        NovGroup(grboxOsn)
        DodPole("m-sifkriteval", 6, lblSifra, txtSifra)
        DodPole("m-imekrietval", 20, lblIme, txtIme)
        DodPole("m-tip", 2, lblTip, txtTip, lblOpis, "m-opiskrit")
        DodPole("m-skrimekriteval", 20, lblSkrImeKritEval, txtSkrImeKritEval)
        DodPole("m-dozvVredC", 30, lblDozvVredC, txtDozvVredC)
        DodPole("m-dozvVredNOd", 7, lblDozvVredNOd, txtDozvVredNOd)
        DodPole("m-dozvVredNDo", 7, lblDozvVredNDo, txtDozvVredNDo)
        ' Adds a caption row with no input length; DrugoLoad widens it and moves it below the
        ' range boxes.
        DodPole("m-dozvVred", 0, lbltemp, lblA)
        ZavrsiGroup(624)

    End Sub

    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = txtSifra
        lblOpis.Width = 380
        txtDozvVredC.TabStop = True
        ' The text allowed-values box is made 50 pixels tall, so the from and to boxes are stacked
        ' under it by hand instead of keeping their DodPole positions.
        txtDozvVredC.Height = 50
        ' The from box starts at the text box's bottom edge and the to box at the from box's
        ' bottom edge, with each label aligned to its box's top.
        txtDozvVredNOd.Top = txtDozvVredC.Bottom
        lblDozvVredNOd.Top = txtDozvVredNOd.Top
        txtDozvVredNDo.Top = txtDozvVredNOd.Bottom
        lblDozvVredNDo.Top = txtDozvVredNDo.Top
        ' The group grows by 100 to hold the taller box and the moved caption row.
        grboxOsn.Height += 100
        ' All allowed-value controls start hidden until a type is known.
        VidliviDetali(False, "")
        lbltemp.Width += 250
        lbltemp.Top = lblDozvVredNDo.Bottom + 15

    End Sub
    Protected Overrides Function TocnaVisina() As Integer
        Return 550
    End Function
    Protected Overrides Sub OdPocetok()
        MojKritEvalRab.Odnovo()
        ' Hides the details first because the handler re-shows them only for a non-empty type;
        ' with Tip "" after Odnovo, everything stays hidden.
        VidliviDetali(False, "")
        MojkritEvalRab_DodeliOdObj()
        If txtSifra.Visible And txtSifra.Enabled Then
            Me.ActiveControl = txtSifra
        End If
    End Sub
    ''' <summary>
    ''' With Vidlivi False, or with a type other than "C", "I" or "D", all six allowed-value
    ''' controls are hidden; hiding never clears their text.
    ''' </summary>
    Private Sub VidliviDetali(ByVal Vidlivi As Boolean, ByVal Tip As String)
        If Vidlivi Then
            If Tip = "C" Then
                txtDozvVredNOd.Hide()
                txtDozvVredNDo.Hide()
                lblDozvVredNOd.Hide()
                lblDozvVredNDo.Hide()
                txtDozvVredC.Show()
                lblDozvVredC.Show()
            ElseIf Tip = "I" Then
                txtDozvVredC.Hide()
                lblDozvVredC.Hide()
                txtDozvVredNOd.Show()
                lblDozvVredNOd.Show()
                txtDozvVredNDo.Show()
                lblDozvVredNDo.Show()
            ElseIf Tip = "D" Then
                txtDozvVredC.Hide()
                lblDozvVredC.Hide()
                txtDozvVredNOd.Show()
                lblDozvVredNOd.Show()
                txtDozvVredNDo.Show()
                lblDozvVredNDo.Show()
            Else
                txtDozvVredNOd.Hide()
                lblDozvVredNOd.Hide()
                txtDozvVredNDo.Hide()
                lblDozvVredNDo.Hide()
                txtDozvVredC.Hide()
                lblDozvVredC.Hide()
            End If

        Else
            txtDozvVredNOd.Hide()
            lblDozvVredNOd.Hide()
            txtDozvVredNDo.Hide()
            lblDozvVredNDo.Hide()
            txtDozvVredC.Hide()
            lblDozvVredC.Hide()

        End If

    End Sub
    Private Sub MojkritEvalRab_DodeliOdObj() Handles MojKritEvalRab.DodeliOdObj
        With MojKritEvalRab
            txtSifra.Text = .Sif_KritEval
            txtIme.Text = .ImeKritEval
            txtTip.Text = .Tip
            txtSkrImeKritEval.Text = .SkrImeKritEval
            txtDozvVredC.Text = .DozvVredC
            ' The numeric limits are turned into text for display through Konv.ObjVoStr.
            txtDozvVredNOd.Text = Konv.ObjVoStr(.DozvVredNOd)
            txtDozvVredNDo.Text = Konv.ObjVoStr(.DozvVredNDo)

            ' For example, Tip "D" shows the range boxes and hides the text box, while an empty
            ' Tip skips this call.
            If txtTip.Text <> "" Then VidliviDetali(True, txtTip.Text)

        End With

    End Sub


    Private Sub txtIme_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIme.Validated
        MojKritEvalRab.ImeKritEval = txtIme.Text
    End Sub
    Private Sub txtTip_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTip.Validated
        MojKritEvalRab.Tip = txtTip.Text
        ' Re-runs the visibility check so that leaving the type box with "C" switches to the text
        ' box at once; values in the boxes now hidden stay in the object.
        VidliviDetali(True, txtTip.Text)
    End Sub
    Private Sub txtSkrImeKritEval_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSkrImeKritEval.Validated
        MojKritEvalRab.SkrImeKritEval = txtSkrImeKritEval.Text
    End Sub
    Private Sub txtDozvVredC_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDozvVredC.Validated
        MojKritEvalRab.DozvVredC = txtDozvVredC.Text
    End Sub
    Private Sub txtDozvVredNOd_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDozvVredNOd.Validated
        ' The typed text is converted to decimal through Konv.ObjVoDec before it is stored, and
        ' the to limit below is handled the same way.
        MojKritEvalRab.DozvVredNOd = Konv.ObjVoDec(txtDozvVredNOd.Text)
    End Sub
    Private Sub txtDozvVredNDo_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDozvVredNDo.Validated
        MojKritEvalRab.DozvVredNDo = Konv.ObjVoDec(txtDozvVredNDo.Text)
    End Sub
    Protected Overrides Function DefMeniLevo() As String()
        Return New String() {"a-pregpgr", "a-grupi", "a-pregpgr", "h-F8p", "h-F11", "h-F12"}
    End Function
End Class
