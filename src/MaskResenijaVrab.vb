' Edits one BazaResenijaVrab record and writes Word documents from it. The record reaches the
' controls through the DodeliOdObj handler, and each control's Validated handler writes its value
' back, so the object holds what was last validated. The selected type is loaded as a
' BazaTipResenijaVrab whose one-letter Tip goes to VidliviDetali, which shows that type's group of
' fields with its document button. Each button sets the three path fields, then calls a Generiraj
' function that hands name and value pairs to PopolniSablon through GenerirajRes. In
' DrugoProveriAkc and DrugoProveriPredBrs, ProveriPredIzmeni compares the number with one returned
' by pl_ProveriResenijaVrab.
Option Strict Off
Option Explicit On 
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Supplies the overridden hooks NacrtajEkran, TocnaVisina, DrugoLoad, OdPocetok, DrugoProveriAkc
''' and DrugoProveriPredBrs to its base form, and handles its own controls' Validated and Click
''' events. Everything it edits lives in MojResenijaVrab; the only other fields declared here are
''' the three path fields, PrethVrednostDatum and bMozeVnesPlata.
''' </summary>
Public Class MaskResenijaVrab

    ''' <summary>
    ''' LokObj goes both to the base constructor and into MojResenijaVrab, so the form and its base
    ''' work on the same object; AktMoznost goes only to the base.
    ''' </summary>
    Public Sub New(ByVal LokObj As BazaResenijaVrab, ByVal AktMoznost As String)
        MyBase.New(LokObj, AktMoznost)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        MojResenijaVrab = LokObj

        ' txtBroj_Resenie is assigned a Kluc built for "ResenijaVrab" with 6, the object and the
        ' four navigation buttons. It has to follow the MojResenijaVrab assignment, because before
        ' it the field is Nothing and Kluc would receive no object.
        txtBroj_Resenie = New Kluc("ResenijaVrab", 6, MojResenijaVrab, Me.cmdNazad, Me.cmdNapred, Me.cmdPrv, Me.cmdPosleden)

        ' Where the VnesPlata privilege reads "N", grPlata gets no fields: NacrtajEkran tests
        ' bMozeVnesPlata, so the flag only has an effect if it is set before that layout runs. Any
        ' other value keeps the default True.
        If TekKorisnik.ProvPrivKoncept(Korisnik.PrivKoncept.VnesPlata) = "N" Then
            bMozeVnesPlata = False
        End If
    End Sub

    ''' <summary>
    ''' The record under edit. WithEvents lets MojResenijaVrab_DodeliOdObj handle its DodeliOdObj
    ''' event; OdPocetok also calls that handler directly.
    ''' </summary>
    Private WithEvents MojResenijaVrab As BazaResenijaVrab

    ''' <summary>
    ''' File name from txtFile_Resenie without folder or extension; each document button reloads it
    ''' from the box before building the path.
    ''' </summary>
    Private strFileNameResenie As String
    ''' <summary>
    ''' Full template path for the last clicked button: the type's Tem_Resenie folder plus a fixed
    ''' file name. Declared as Object, but only Nothing or a string is assigned to it here.
    ''' </summary>
    Private strFilePathTemplate As Object
    ''' <summary>
    ''' Output folder taken from the type's File_Resenie; created when missing and joined as folder,
    ''' backslash, strFileNameResenie and ".doc".
    ''' </summary>
    Private strFilePathResenie As String

    ''' <summary>
    ''' End date seen just before chDatPraz was ticked, or the loaded end date when a record is
    ''' loaded with the box unticked; restored when it is unticked. Before any tick or load it
    ''' holds the Date default. When loading a record ticks the box, it holds 1900-01-01
    ''' itself.
    ''' </summary>
    Private PrethVrednostDatum As Date
    ''' <summary>
    ''' Read only by NacrtajEkran; the constructor clears it when the privilege check returns "N".
    ''' </summary>
    Private bMozeVnesPlata As Boolean = True

    ''' <summary>
    ''' Builds the layout: general fields, the period, then one group per type with its fields.
    ''' DrugoLoad later moves most groups onto grOdmor's position, and VidliviDetali shows only the
    ''' one the type needs.
    ''' </summary>
    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me
        OpstiPodatociForma("meni-obj", 550, LorriBex.fontTekNum, 9)
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)


        NadoluTekMe(1.0!)

        NovGroup(grboxOsn)
        ' DodPole places a caption from the resource key with a width and a label and control
        ' pair; DodPoleOpis adds a description label such as lblIme, which GenerirajRes later
        ' sends as ImeRab.
        DodPole("m-brojresenie", 5, lblBroj_Resenie, txtBroj_Resenie)
        DodPole("m-datvre", 8, lblDatum, txtDatum)
        DodPoleOpis("m-sifrabotnik", 6, lblSif_Rabot, txtSif_Rabot, lblIme, 30)
        ' lstTip's Validated handler loads the type and decides which group appears.
        DodPole("m-tip", 30, lblTip, lstTip)
        ' Only the file name is typed here; the folder comes from the type record when a document
        ' is made.
        DodPole("m-fileresenie", 30, lblFile_Resenije, txtFile_Resenie)
        DodPole("m-zabeleska", 30, lblZabeleska, txtZabeleska)
        NadoluTekMe(1.0!)
        ZavrsiGroup(620)

        ' The period group; VidliviDetali hides txtDatum_Do for types that use only a start date
        ' and shows chDatPraz only for type G.
        NovGroup(grDatumi)
        DodPole("m-datumod", 8, lblDatum_Od, txtDatum_Od)
        DodPoleDesno("m-datumdo", 8, lblDatum_Do, txtDatum_Do)
        ' chDatPraz gets an empty caption key; DrugoLoad sets its text from "m-prazdat" and lines
        ' it up under txtDatum_Do.
        DodPole("", 10, lblDatPraz, chDatPraz)
        ZavrsiGroup(620)

        NovGroup(grOdmor)
        ' txtZa_Godina here and txtZa_GodinaPres in grPrestanok both write the one field
        ' Za_Godina.
        DodPole("m-zagodina", 4, lblZa_Godina, txtZa_Godina)
        ZavrsiGroup(620)

        ' Without the privilege these calls are skipped, but DrugoLoad still positions grPlata,
        ' cmdResDogBrPlata is still added to it below, and VidliviDetali still shows it for type
        ' B.
        If bMozeVnesPlata Then
            NovGroup(grPlata)
            ' The current amount is a label filled by txtSif_Rabot_Validated, with lblDenari
            ' beside it; only the new amount is typed.
            DodPole("m-dogbplata", 8, lblDog_Brutoplata, lblDog_BrutoplataIznos, lblDenari, "m-denari")
            DodPole("m-dogbplatanov", 8, lblDog_BrutoplataNov, txtDog_BrutoplataNov)
            ZavrsiGroup(620)
        End If

        ' grOE, grRM, grProgr and grStatus follow one pattern: a label for the current value and a
        ' code box with description for the new one, which writes the matching Nov field of the
        ' object.
        NovGroup(grOE)
        DodPole("m-oe", 25, lblSifra_Oe, lblIme_Oe)
        DodPoleOpis("m-sifoenov", 8, lblSifra_OeNov, txtSifra_OeNov, lblIme_OeNov, 25)
        ZavrsiGroup(620)

        NovGroup(grRM)
        DodPole("m-imestsrabmesto", 25, lblSif_RabMes, lblRabMesto)
        DodPoleOpis("m-sifrabmestonov", 6, lblSif_RabMesNov, txtSif_RabMesNov, lblSif_RabMesOpis, 25)
        ZavrsiGroup(620)

        NovGroup(grProgr)
        DodPole("m-imeprogr", 25, lblSif_Progr, lblImeProgram)
        DodPoleOpis("m-sifprogrnov", 8, lblSif_ProgrNov, txtSif_ProgrNov, lblImeProgramNov, 25)
        ZavrsiGroup(620)


        ' This group shows the current lblImeOe, lblImeRabMes, lblImeStsRabMes and
        ' lblDogPlataIznos, all filled by txtSif_Rabot_Validated; txtBrojDogovor is its only box.
        NovGroup(grDogRab)
        DodPole("m-oe", 25, lblOe, lblImeOe)
        DodPole("m-rabmest", 25, lblRabMes, lblImeRabMes)
        DodPole("m-stsrabmesto", 30, lblStsRabMesto, lblImeStsRabMes)
        DodPole("m-dogbplata", 25, lblDogPlata, lblDogPlataIznos)
        DodPole("m-dogovorbr", 10, lblBrojDogovor, txtBrojDogovor)
        ZavrsiGroup(620)

        NovGroup(grStatus)
        DodPole("m-stsrabmesto", 25, lblSif_StsRabMes, lblIme_StsRabMesto)
        DodPoleOpis("m-sifstsnov", 8, lblSif_StsRabMesNov, txtSif_StsRabMesNov, lblIme_StsRabMesNov, 25)
        ZavrsiGroup(620)

        ' grPrestanok repeats the label pattern with lblImeRabMesPres and has its own year box,
        ' txtZa_GodinaPres.
        NovGroup(grPrestanok)
        DodPole("m-rabmest", 25, lblRabMesPres, lblImeRabMesPres)
        DodPole("m-zagodina", 4, lblza_godinaPres, txtZa_GodinaPres)
        ZavrsiGroup(620)

        ' grOpomena gets no fields; it only carries cmdopomena.
        NovGroup(grOpomena)
        ZavrsiGroup(620)

        ' Each document button becomes a child of its group, so it shows and hides with the group,
        ' and the Top and Left set in DrugoLoad are measured inside the group.
        grOdmor.Controls.Add(cmdResGodOdmor)
        grRM.Controls.Add(cmdResRabMes)
        grOE.Controls.Add(cmdResOE)
        grProgr.Controls.Add(cmdResProgram)
        grPlata.Controls.Add(cmdResDogBrPlata)
        grDogRab.Controls.Add(cmdDogRab)
        grStatus.Controls.Add(cmdResStatus)
        grPrestanok.Controls.Add(cmdResPrestanok)
        grOpomena.Controls.Add(cmdopomena)

        txtBroj_Resenie.DelOdKluc = True
    End Sub

    ''' <summary>
    ''' Returns a fixed 600 rather than a computed height; the type groups share one area, so their
    ''' number does not add to it.
    ''' </summary>
    Protected Overrides Function TocnaVisina() As Integer
        Return 600
    End Function

    ''' <summary>
    ''' Runs after the layout to set what the helpers do not: captions, sizes, the stacking of the
    ''' type groups and the place of each document button next to a field of its group.
    ''' </summary>
    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = txtBroj_Resenie

        lblOpisTip.Text = resTek.GetStrRob("m-opistip")

        ' The note box is made 50 high and limited to 500 typed characters.
        txtZabeleska.Height = 50
        txtZabeleska.TabStop = True
        txtZabeleska.MaxLength = 500

        ' chDatPraz is aligned with txtDatum_Do. Unticking raises CheckedChanged only if the box
        ' was ticked, in which case its handler writes PrethVrednostDatum into the end date.
        chDatPraz.Left = txtDatum_Do.Left
        chDatPraz.Checked = False

        ' The type groups take grOdmor's Top and so occupy one area; they never collide because
        ' VidliviDetali shows at most one of them.
        grOE.Top = grOdmor.Top
        grPlata.Top = grOdmor.Top
        grProgr.Top = grOdmor.Top
        grStatus.Top = grOdmor.Top
        grRM.Top = grOdmor.Top
        grDogRab.Top = grOdmor.Top
        ' grPrestanok alone goes below grOdmor instead of on top of it.
        grPrestanok.Top = grOdmor.Bottom + 5

        ' grDogRab has five rows and gets 170; the other type groups get 100.
        grDogRab.Height = 170
        grRM.Height = 100
        grOE.Height = 100
        grProgr.Height = 100
        grPlata.Height = 100
        grStatus.Height = 100
        grPrestanok.Height = 100

        grOpomena.Top = grOdmor.Top
        grOpomena.Height = 100

        ' Every button gets the same colour and width 150; its Top and Left come from a field of
        ' its own group, so it sits beside that field or just under it.
        With cmdResGodOdmor
            .BackColor = Color.FromKnownColor(KnownColor.Control)
            .Width = 150
            .Text = resTek.GetStrRob("m-resgododmor")
            .Top = txtZa_Godina.Top
            .Left = txtZa_Godina.Right + 10
            .TabStop = True
        End With

        With cmdResRabMes
            .BackColor = Color.FromKnownColor(KnownColor.Control)
            .Width = 150
            .Text = resTek.GetStrRob("m-resrabmes")
            .Top = txtSif_RabMesNov.Bottom + 5
            .Left = txtSif_RabMesNov.Left
            .TabStop = True
        End With

        With cmdResOE
            .BackColor = Color.FromKnownColor(KnownColor.Control)
            .Width = 150
            .Text = resTek.GetStrRob("m-resoe")
            .Top = txtSifra_OeNov.Bottom + 5
            .Left = txtSifra_OeNov.Left
            .TabStop = True
        End With

        With cmdResProgram
            .BackColor = Color.FromKnownColor(KnownColor.Control)
            .Width = 150
            .Text = resTek.GetStrRob("m-resprogram")
            .Top = txtSif_ProgrNov.Bottom + 5
            .Left = txtSif_ProgrNov.Left
            .TabStop = True
        End With

        With cmdResDogBrPlata
            .BackColor = Color.FromKnownColor(KnownColor.Control)
            .Width = 150
            .Text = resTek.GetStrRob("m-resplata")
            .Top = txtDog_BrutoplataNov.Top
            .Left = txtDog_BrutoplataNov.Right + 10
            .TabStop = True
        End With

        With cmdDogRab
            .BackColor = Color.FromKnownColor(KnownColor.Control)
            .Width = 150
            .Text = resTek.GetStrRob("m-resdogovor")
            .Top = txtBrojDogovor.Top
            .Left = txtBrojDogovor.Right + 10
            .TabStop = True
        End With

        With cmdResStatus
            .BackColor = Color.FromKnownColor(KnownColor.Control)
            .Width = 150
            .Text = resTek.GetStrRob("m-resstatus")
            .Top = txtSif_StsRabMesNov.Bottom + 5
            .Left = txtSif_StsRabMesNov.Left
            .TabStop = True
        End With

        With cmdResPrestanok
            .BackColor = Color.FromKnownColor(KnownColor.Control)
            .Width = 150
            .Text = resTek.GetStrRob("m-resprestanok")
            .Top = txtZa_GodinaPres.Bottom + 5
            .Left = txtZa_GodinaPres.Left
            .TabStop = True
        End With

        ' cmdopomena lives in grOpomena, which has no fields, so it takes txtZa_GodinaPres's
        ' coordinates from grPrestanok; as Top and Left are relative to the parent, it lands at
        ' the same offset inside grOpomena.
        With cmdopomena
            .BackColor = Color.FromKnownColor(KnownColor.Control)
            .Width = 150
            .Text = resTek.GetStrRob("m-opomena")
            .Top = txtZa_GodinaPres.Bottom + 5
            .Left = txtZa_GodinaPres.Left
            .TabStop = True
        End With

        ' All type groups start hidden until a record or type is chosen.
        VidliviDetali(False, "")
        txtZabeleska.Font = New System.Drawing.Font("tahoma", 9)
        txtFile_Resenie.Font = New System.Drawing.Font("tahoma", 9)

        ' The three labels fed from BazaOrgEd's ImeOE are widened to 400.
        lblIme_Oe.Width = 400
        lblIme_OeNov.Width = 400
        lblImeOe.Width = 400
        txtSif_Rabot.VoForma = Me

        chDatPraz.Text = resTek.GetStrRob("m-prazdat")
    End Sub

    ''' <summary>
    ''' Starts a fresh entry: the object is reset, every group hidden and the reset values copied to
    ''' the controls.
    ''' </summary>
    Protected Overrides Sub OdPocetok()
        MojResenijaVrab.Odnovo()
        VidliviDetali(False, "")
        ' Calling the handler directly refreshes the controls whether or not Odnovo raises
        ' DodeliOdObj; if the reset object still names a type, the handler shows its group again.
        MojResenijaVrab_DodeliOdObj()

        ' Focus moves to the number box only when it is both visible and enabled.
        If txtBroj_Resenie.Visible And txtBroj_Resenie.Enabled Then
            Me.ActiveControl = txtBroj_Resenie
        End If
    End Sub

    ''' <summary>
    ''' Shows the groups for one type letter. Every group is hidden first, then at most one type
    ''' group, with grDatumi for some types. Vidlivi False or an unknown letter leaves all hidden.
    ''' B, P, E, R and S use only a start date: they hide txtDatum_Do and write 1900-01-01 into the
    ''' object's Datum_Do, leaving the control as it was. D and M show no dates, and only G shows
    ''' chDatPraz.
    ''' </summary>
    Private Sub VidliviDetali(ByVal Vidlivi As Boolean, ByVal Tip As String)

        ' Hiding everything first means a change of type never leaves the previous type's group on
        ' screen.
        grDatumi.Visible = False
        grOdmor.Visible = False
        grRM.Visible = False
        grOE.Visible = False
        grProgr.Visible = False
        grPlata.Visible = False
        grDogRab.Visible = False
        grStatus.Visible = False
        grPrestanok.Visible = False
        chDatPraz.Visible = False
        grOpomena.Visible = False

        If Vidlivi Then
            ' O shows both dates and grOdmor; the end date is shown again because an earlier B, P,
            ' E, R or S may have hidden it.
            If Tip = "O" Then
                grDatumi.Visible = True
                txtDatum_Do.Show()
                lblDatum_Do.Show()
                grOdmor.Visible = True
            ElseIf Tip = "B" Then
                grDatumi.Visible = True
                grPlata.Visible = True
                txtDatum_Do.Hide()
                lblDatum_Do.Hide()
                ' Only the object changes; the hidden txtDatum_Do keeps its previous value, and
                ' GenerirajRes still reads DatumDo from that control.
                MojResenijaVrab.Datum_Do = Convert.ToDateTime("1900-01-01")
            ElseIf Tip = "P" Then
                grDatumi.Visible = True
                grProgr.Visible = True
                txtDatum_Do.Hide()
                lblDatum_Do.Hide()
                MojResenijaVrab.Datum_Do = Convert.ToDateTime("1900-01-01")
            ElseIf Tip = "E" Then
                grDatumi.Visible = True
                grOE.Visible = True
                txtDatum_Do.Hide()
                lblDatum_Do.Hide()
                MojResenijaVrab.Datum_Do = Convert.ToDateTime("1900-01-01")
            ElseIf Tip = "R" Then
                grDatumi.Visible = True
                grRM.Visible = True
                txtDatum_Do.Hide()
                lblDatum_Do.Hide()
                MojResenijaVrab.Datum_Do = Convert.ToDateTime("1900-01-01")
            ElseIf Tip = "G" Then
                grDatumi.Visible = True
                grDogRab.Visible = True
                txtDatum_Do.Visible = True
                lblDatum_Do.Visible = True
                chDatPraz.Visible = True
            ElseIf Tip = "S" Then
                grDatumi.Visible = True
                grStatus.Visible = True
                txtDatum_Do.Hide()
                lblDatum_Do.Hide()
                MojResenijaVrab.Datum_Do = Convert.ToDateTime("1900-01-01")
            ElseIf Tip = "D" Then
                grPrestanok.Visible = True
            ElseIf Tip = "M" Then
                grOpomena.Visible = True
            Else
                grDatumi.Visible = False
                grOdmor.Visible = False
                grRM.Visible = False
                grOE.Visible = False
                grProgr.Visible = False
                grPlata.Visible = False
                grDogRab.Visible = False
                grStatus.Visible = False
                grPrestanok.Visible = False
            End If
        Else
            grDatumi.Visible = False
            grOdmor.Visible = False
            grRM.Visible = False
            grOE.Visible = False
            grProgr.Visible = False
            grPlata.Visible = False
            grDogRab.Visible = False
            grStatus.Visible = False
            grPrestanok.Visible = False
            grOpomena.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Copies every field of the object to the controls, then shows the groups for the object's
    ''' type, then sets chDatPraz from the end date. The order matters: the type step looks up the
    ''' lstTip selection made by the copy, and the chDatPraz step tests chDatPraz.Visible, which
    ''' VidliviDetali turns on only for type G.
    ''' </summary>
    Private Sub MojResenijaVrab_DodeliOdObj() Handles MojResenijaVrab.DodeliOdObj
        With MojResenijaVrab
            ' Numeric fields, the number and the new amount, go through ObjVoStr; codes and texts
            ' are copied as they are.
            txtBroj_Resenie.Text = ObjVoStr(.Broj_Resenie)
            txtDatum.Value = .Datum
            txtSif_Rabot.Text = .Sif_Rabot
            ' NajdiPrikazi selects the entry from the stored code and name; lstTip.Text is tested
            ' below to decide whether a type lookup is made.
            lstTip.NajdiPrikazi(.Sif_TipResVrab, .Ime_TipResVrab)
            txtZabeleska.Text = .Zabeleska
            txtDog_BrutoplataNov.Text = ObjVoStr(.Dog_brutoplataNov)
            txtFile_Resenie.Text = .File_Resenije
            ' Both dates are copied before VidliviDetali runs, so for B, P, E, R and S the control
            ' keeps the stored end date while the object's Datum_Do becomes 1900-01-01.
            txtDatum_Od.Value = .Datum_Od
            txtDatum_Do.Value = .Datum_Do
            txtZa_Godina.Text = .Za_Godina
            ' Both year boxes show the single field Za_Godina, whichever group is visible.
            txtZa_GodinaPres.Text = .Za_Godina
            txtSif_RabMesNov.Text = .Sif_RabMestoNov
            txtSifra_OeNov.Text = .Sifra_OeNov
            txtSif_ProgrNov.Text = .Sif_ProgrNov
            lblIme_OeNov.Text = .Ime_OeNov
            lblSif_RabMesOpis.Text = .Ime_RabMestoNov
            lblImeProgramNov.Text = .Ime_ProgrNov
            txtSif_StsRabMesNov.Text = .Sif_StsRabMesNov
            lblIme_StsRabMesNov.Text = .Ime_StsRabMesNov
            txtBrojDogovor.Text = .BrojDogovor

            ' With an empty type text the groups stay as they were; OdPocetok hides them before
            ' calling here.
            If lstTip.Text <> "" Then
                Dim TekTipResenija As New BazaTipResenijaVrab
                Dim rezg As Greski
                Dim strTipRes As String
                ' A failed lookup leaves the groups unchanged; the current-value labels are not
                ' filled here but by txtSif_Rabot_Validated.
                If TekTipResenija.Podigni(lstTip.SelektiranaSifra, PodigniOpcii.Postoecki, rezg) Then
                    strTipRes = TekTipResenija.Tip
                    VidliviDetali(True, strTipRes)
                End If
            End If

            ' 1900-01-01 is the value the code treats as no end date, the same one chDatPraz and
            ' VidliviDetali write. Example: a type G record stored with 1900-01-01 loads ticked;
            ' the same date on a type R record leaves the box unticked, since it is hidden.
            If txtDatum_Do.Value = Convert.ToDateTime("1900-01-01") And chDatPraz.Visible Then
                chDatPraz.Checked = True
            Else
                ' The loaded date is saved so a later untick can restore it. If the box was
                ' ticked, setting Checked to False here raises CheckedChanged, whose handler
                ' writes this same date back to the control and into the object's Datum_Do.
                PrethVrednostDatum = txtDatum_Do.Value
                chDatPraz.Checked = False
            End If
        End With
    End Sub

    ''' <summary>
    ''' Fills the current-value labels of the groups from the BazaRabotnik record and copies its
    ''' codes into the object where the object has none. Sif_RabMesto, Sifra_Oe, Sif_Progr and
    ''' Sif_StsRabMesto follow one rule: an empty code is taken from the BazaRabotnik record when it
    ''' has one and that code loads; a filled code is kept and only its name is shown.
    ''' Dog_brutoplata follows the same rule with 0 as empty. When Sif_Rabot does not load, only
    ''' Sif_Rabot is stored.
    ''' </summary>
    Private Sub txtSif_Rabot_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSif_Rabot.Validated
        ' Stored before the lookup, so a code that does not load still reaches the object.
        MojResenijaVrab.Sif_Rabot = txtSif_Rabot.Text
        Dim rezg As Greski
        Dim TekRabotnik As New BazaRabotnik
        Dim TekRabMesto As New BazaRabMesto
        Dim TekOrgEd As New BazaOrgEd
        Dim TekProgram As New BazaProgrami
        Dim TekStatusRabMesto As New BazaStsRabMesto

        If TekRabotnik.Podigni(txtSif_Rabot.Text, PodigniOpcii.Postoecki, rezg) Then
            ' Because a filled code is kept, entering another Sif_Rabot on the same record shows
            ' names for the codes already stored, not those of the new BazaRabotnik record.
            If MojResenijaVrab.Sif_RabMesto = "" Then
                If TekRabotnik.Sif_RabMesto <> "" Then
                    If TekRabMesto.Podigni(TekRabotnik.Sif_RabMesto, PodigniOpcii.Postoecki, rezg) Then
                        lblRabMesto.Text = TekRabMesto.Ime_RabMesto
                        lblImeRabMes.Text = TekRabMesto.Ime_RabMesto
                        lblImeRabMesPres.Text = TekRabMesto.Ime_RabMesto
                        MojResenijaVrab.Sif_RabMesto = TekRabotnik.Sif_RabMesto
                    End If
                End If
            Else
                ' Podigni's result is not tested here; the labels show TekRabMesto.Ime_RabMesto
                ' whether or not the stored code loaded.
                TekRabMesto.Podigni(MojResenijaVrab.Sif_RabMesto, PodigniOpcii.Postoecki, rezg)
                lblRabMesto.Text = TekRabMesto.Ime_RabMesto
                lblImeRabMes.Text = TekRabMesto.Ime_RabMesto
            End If
            ' Same rule for Sifra_Oe; both grOE's lblIme_Oe and grDogRab's lblImeOe show the name.
            If MojResenijaVrab.Sifra_Oe = "" Then
                If TekRabotnik.Sifra_Oe <> "" Then
                    If TekOrgEd.Podigni(TekRabotnik.Sifra_Oe, PodigniOpcii.Postoecki, rezg) Then
                        lblIme_Oe.Text = TekOrgEd.ImeOE
                        lblImeOe.Text = TekOrgEd.ImeOE
                        MojResenijaVrab.Sifra_Oe = TekRabotnik.Sifra_Oe
                    End If
                End If
            Else
                TekOrgEd.Podigni(MojResenijaVrab.Sifra_Oe, PodigniOpcii.Postoecki, rezg)
                lblIme_Oe.Text = TekOrgEd.ImeOE
                lblImeOe.Text = TekOrgEd.ImeOE
            End If

            ' Same rule for Sif_Progr, shown only in grProgr.
            If MojResenijaVrab.Sif_Progr = "" Then
                If TekRabotnik.Sif_Progr <> "" Then
                    If TekProgram.Podigni(TekRabotnik.Sif_Progr, PodigniOpcii.Postoecki, rezg) Then
                        lblImeProgram.Text = TekProgram.Ime_Progr
                        MojResenijaVrab.Sif_Progr = TekRabotnik.Sif_Progr
                    End If
                End If
            Else
                TekProgram.Podigni(MojResenijaVrab.Sif_Progr, PodigniOpcii.Postoecki, rezg)
                lblImeProgram.Text = TekProgram.Ime_Progr
            End If

            ' Zero counts as no amount yet. Example: object 0 and BazaRabotnik 30000 gives 30000
            ' in both labels and in the object; object 25000 gives 25000 in both labels and the
            ' BazaRabotnik amount is ignored.
            If MojResenijaVrab.Dog_brutoplata = 0 Then
                lblDog_BrutoplataIznos.Text = ObjVoStr(TekRabotnik.Dog_brutoplata)
                lblDogPlataIznos.Text = ObjVoStr(TekRabotnik.Dog_brutoplata)
                MojResenijaVrab.Dog_brutoplata = TekRabotnik.Dog_brutoplata

            Else
                lblDog_BrutoplataIznos.Text = ObjVoStr(MojResenijaVrab.Dog_brutoplata)
                lblDogPlataIznos.Text = ObjVoStr(MojResenijaVrab.Dog_brutoplata)
            End If


            ' Same rule for Sif_StsRabMesto; the name goes to grStatus and grDogRab.
            If MojResenijaVrab.Sif_StsRabMesto = "" Then
                If TekRabotnik.Sif_StsRabMesto <> "" Then
                    If TekStatusRabMesto.Podigni(TekRabotnik.Sif_StsRabMesto, PodigniOpcii.Postoecki, rezg) Then
                        lblIme_StsRabMesto.Text = TekStatusRabMesto.Ime_StsRabMesto
                        lblImeStsRabMes.Text = TekStatusRabMesto.Ime_StsRabMesto
                        MojResenijaVrab.Sif_StsRabMesto = TekRabotnik.Sif_StsRabMesto
                    End If
                End If
            Else
                TekStatusRabMesto.Podigni(MojResenijaVrab.Sif_StsRabMesto, PodigniOpcii.Postoecki, rezg)
                lblIme_StsRabMesto.Text = TekStatusRabMesto.Ime_StsRabMesto
                lblImeStsRabMes.Text = TekStatusRabMesto.Ime_StsRabMesto
            End If

        End If
    End Sub


    ''' <summary>
    ''' Shows the group for the chosen type, then stores its code. VidliviDetali runs first, so for
    ''' B, P, E, R and S Datum_Do is already 1900-01-01 when the code is written. If the type does
    ''' not load, the groups stay as they were but the code is still stored.
    ''' </summary>
    Private Sub lstTip_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstTip.Validated
        Dim rezg As Greski
        Dim Strtipp As String
        Dim tipres As New BazaTipResenijaVrab
        If tipres.Podigni(lstTip.SelektiranaSifra, PodigniOpcii.Postoecki, rezg) Then
            Strtipp = tipres.Tip
            VidliviDetali(True, Strtipp)
        End If
        MojResenijaVrab.Sif_TipResVrab = lstTip.SelektiranaSifra
    End Sub

    ''' <summary>
    ''' The note is copied as typed, within the 500-character limit set in DrugoLoad.
    ''' </summary>
    Private Sub txtZabeleska_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtZabeleska.Validated
        MojResenijaVrab.Zabeleska = txtZabeleska.Text
    End Sub


    Private Sub txtDatum_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDatum.Validated
        MojResenijaVrab.Datum = txtDatum.Value
    End Sub

    Private Sub txtDatum_Od_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDatum_Od.Validated
        MojResenijaVrab.Datum_Od = txtDatum_Od.Value
    End Sub

    ''' <summary>
    ''' Also called directly by chDatPraz's handler, since setting Value in code does not raise
    ''' Validated.
    ''' </summary>
    Private Sub txtDatum_Do_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDatum_Do.Validated
        MojResenijaVrab.Datum_Do = txtDatum_Do.Value
    End Sub

    ''' <summary>
    ''' The name is kept in strFileNameResenie too, although each document button reads it from the
    ''' box again.
    ''' </summary>
    Private Sub txtFile_Resenije_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFile_Resenie.Validated
        strFileNameResenie = txtFile_Resenie.Text
        MojResenijaVrab.File_Resenije = strFileNameResenie
    End Sub

    ''' <summary>
    ''' Accepts only years from 1991 to 2049, both bounds strict. Any other value puts the current
    ''' year in the box but leaves Za_Godina as it was, so box and object differ until the box is
    ''' validated again. Example: 2030 is stored; 1990 or 2050 is replaced in the box only.
    ''' </summary>
    Private Sub txtZa_Godina_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtZa_Godina.Validated
        If TxtVoInt(txtZa_Godina.Text) > 1990 And TxtVoInt(txtZa_Godina.Text) < 2050 Then
            MojResenijaVrab.Za_Godina = txtZa_Godina.Text
        Else
            txtZa_Godina.Text = ObjVoStr(Today.Year)
        End If
    End Sub

    ''' <summary>
    ''' Same range and same field Za_Godina as txtZa_Godina, so whichever box validates last sets
    ''' the value.
    ''' </summary>
    Private Sub txtZa_GodinaPres_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtZa_GodinaPres.Validated
        If TxtVoInt(txtZa_GodinaPres.Text) > 1990 And TxtVoInt(txtZa_GodinaPres.Text) < 2050 Then
            MojResenijaVrab.Za_Godina = txtZa_GodinaPres.Text
        Else
            txtZa_GodinaPres.Text = ObjVoStr(Today.Year)
        End If
    End Sub


    ''' <summary>
    ''' ObjVoDec converts the text before it is stored; GenerirajResDogBrPlata still sends the box
    ''' text as typed.
    ''' </summary>
    Private Sub txtDog_brutoplatanov_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDog_BrutoplataNov.Validated
        MojResenijaVrab.Dog_brutoplataNov = ObjVoDec(txtDog_BrutoplataNov.Text)
    End Sub

    ''' <summary>
    ''' TxtVoInt converts the number for the object; ProveriPredIzmeni reads the box itself, not
    ''' this field.
    ''' </summary>
    Private Sub txtBroj_Resenie_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBroj_Resenie.Validated
        MojResenijaVrab.Broj_Resenie = TxtVoInt(txtBroj_Resenie.Text)
    End Sub

    ''' <summary>
    ''' The new code is stored as typed; this handler does not refresh the description label beside
    ''' it.
    ''' </summary>
    Private Sub txtSifra_OeNov_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSifra_OeNov.Validated
        MojResenijaVrab.Sifra_OeNov = txtSifra_OeNov.Text
    End Sub

    Private Sub txtSif_RabMesNov_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSif_RabMesNov.Validated
        MojResenijaVrab.Sif_RabMestoNov = txtSif_RabMesNov.Text
    End Sub

    Private Sub txtSif_ProgrNov_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSif_ProgrNov.Validated
        MojResenijaVrab.Sif_ProgrNov = txtSif_ProgrNov.Text
    End Sub

    Private Sub txtSif_StsRabMesNov_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSif_StsRabMesNov.Validated
        MojResenijaVrab.Sif_StsRabMesNov = txtSif_StsRabMesNov.Text
    End Sub

    Private Sub txtBrojDogovor_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBrojDogovor.Validated
        MojResenijaVrab.BrojDogovor = txtBrojDogovor.Text
    End Sub

    ''' <summary>
    ''' Ticking saves the current end date and writes 1900-01-01; unticking writes the saved date
    ''' back. Both branches call txtDatum_Do_Validated so the object follows the control. Example:
    ''' end date D, tick, and control and Datum_Do become 1900-01-01 while PrethVrednostDatum holds
    ''' D; untick, and both return to D.
    ''' </summary>
    Private Sub chDatPraz_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chDatPraz.CheckedChanged
        If chDatPraz.Checked Then
            PrethVrednostDatum = txtDatum_Do.Value
            txtDatum_Do.Value = Convert.ToDateTime("1900-01-01")
            Call txtDatum_Do_Validated(sender, e)
        Else
            txtDatum_Do.Value = PrethVrednostDatum
            Call txtDatum_Do_Validated(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Runs ProveriPredIzmeni and shows "resvrabstoppotvrdi" when it fails; the result goes back to
    ''' the base unchanged.
    ''' </summary>
    Protected Overrides Function DrugoProveriAkc() As Boolean
        Dim vo_red As Boolean = False

        vo_red = ProveriPredIzmeni()
        If Not vo_red Then
            Msg.Por("resvrabstoppotvrdi")
        End If
        Return vo_red
    End Function
    ''' <summary>
    ''' Same check, with the "resvrabstopbrisi" message.
    ''' </summary>
    Protected Overrides Function DrugoProveriPredBrs() As Boolean
        Dim vo_red As Boolean = False

        vo_red = ProveriPredIzmeni()
        If Not vo_red Then
            Msg.Por("resvrabstopbrisi")
        End If
        Return vo_red
    End Function

    ''' <summary>
    ''' Calls pl_ProveriResenijaVrab with Sif_Rabot and the type code and compares the number in the
    ''' box with Broj_Resenie of the first row returned; it fails only when the box is lower. Equal
    ''' or higher passes, and with no row the comparison value stays 0, so any number from 0 up
    ''' passes. Example: the row holds 15, so 12 fails while 15 and 16 pass. Any exception shows its
    ''' text and fails.
    ''' </summary>
    Private Function ProveriPredIzmeni() As Boolean

        Dim cmd As New SqlClient.SqlCommand
        Dim Dr As SqlClient.SqlDataReader
        Dim Max_broj_Resenie As Integer
        Dim AktBrResenie As Integer

        ' Taken from the box, not from Broj_Resenie of the object, so a number typed but not yet
        ' validated already counts.
        AktBrResenie = TxtVoInt(txtBroj_Resenie.Text)


        Try
            With cmd
                ' Uses the shared connection cn as it stands; this method neither opens nor closes
                ' it.
                .Connection = cn
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_ProveriResenijaVrab"
                .Parameters.Clear()
                ' Both codes pass through TxtVoInt, so the procedure receives integers from both
                ' boxes.
                .Parameters.Add(New SqlClient.SqlParameter("@Sif_Rabot", TxtVoInt(txtSif_Rabot.Text)))
                .Parameters.Add(New SqlClient.SqlParameter("@Sif_TipResVrab", TxtVoInt(lstTip.SelektiranaSifra)))

            End With

            Dr = cmd.ExecuteReader(CommandBehavior.Default)
            ' Only the first row is read; further rows are ignored.
            If Dr.Read Then
                ' With no row this line is skipped and Max_broj_Resenie keeps its default 0.
                Max_broj_Resenie = ObjVoInt(Dr("Broj_Resenie"))
            End If

            ' The reader is closed on every path, the early return included, so cn can run the
            ' next command.
            If AktBrResenie < Max_broj_Resenie Then
                Dr.Close()
                Return False

            End If
            Dr.Close()

        Catch excSql As Exception
            ' Shows GetBaseException's full text followed by the outer message.
            MessageBox.Show(excSql.GetBaseException.ToString & " " & excSql.Message)
            ' Dr is still Nothing when the failure came before ExecuteReader returned.
            If Not Dr Is Nothing Then
                If Not Dr.IsClosed Then
                    Dr.Close()
                End If
            End If
            ' An error counts as a failed check, so the caller shows its stop message as well.
            Return False
        End Try
        Return True

    End Function

    ''' <summary>
    ''' Makes the document for grOdmor. A new Word instance starts hidden at once and is quit when
    ''' the type does not load, when the user declines and when opening fails. The type record gives
    ''' both folders; the button gives the template file name. A new record writes the file, asking
    ''' before overwriting one; a record loaded from the database opens an existing file rather than
    ''' regenerating it, and generates only when the file is missing. After a generation, the file
    ''' is opened only when Msg.Pras returns True.
    ''' </summary>
    Private Sub cmdResGodOdmor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdResGodOdmor.Click

        Dim wApp As Word.Application
        wApp = New Word.Application
        Dim rezg As Greski
        Dim TekTipRes As New BazaTipResenijaVrab
        Dim doc As Word.Document


        ' The path fields are reset on every click because GenerirajRes reads them from the form
        ' instead of taking parameters.
        strFilePathTemplate = Nothing
        strFilePathResenie = ""
        ' Example: with File_Resenie folder F and 12 in the box, the document is F\12.doc; an
        ' empty box gives F\.doc.
        strFileNameResenie = txtFile_Resenie.Text

        ' If the selected type does not load, Word is quit and nothing is written.
        If TekTipRes.Podigni(lstTip.SelektiranaSifra(), PodigniOpcii.Postoecki, rezg) Then
            strFilePathTemplate = TekTipRes.Tem_Resenie & "\R_GodOdmor.doc"
            strFilePathResenie = TekTipRes.File_Resenie
        Else
            wApp.Quit()
            Exit Sub
        End If

        ' Directory.CreateDirectory also creates any missing parent folders.
        If System.IO.Directory.Exists(strFilePathResenie) = False Then
            System.IO.Directory.CreateDirectory(strFilePathResenie)
        End If

        ' Any SostObj other than DefiniranNov and DefiniranOdBaza matches neither branch, and
        ' nothing is written or opened.
        If MojResenijaVrab.SostObj = SostDataObj.DefiniranNov Then
            If System.IO.File.Exists(strFilePathResenie & "\" & strFileNameResenie & ".doc") = False Then
                If GenerirajResGodOdmor(wApp) = True Then
                    ' Msg.Pras returning True leads to opening the file; otherwise Word is quit.
                    If Msg.Pras("zacuvano", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "otvori", "izlez") Then
                        doc = Nothing

                        ' Word becomes visible only when the file is to be opened.
                        wApp.Visible = True

                        Try
                            ' The saved file is opened from disk in the same Word instance that
                            ' produced it; if opening fails, a message is shown and Word is quit.
                            doc = wApp.Documents.Open(strFilePathResenie & "\" & strFileNameResenie & ".doc")
                            wApp.Activate()
                        Catch excCom As System.Runtime.InteropServices.COMException
                            MessageBox.Show("Greska vo otvoranje na resenieto")
                            wApp.Quit()
                        End Try
                    Else
                        wApp.Quit()
                    End If
                End If
            Else
                ' On a new record an existing file is overwritten only after confirmation;
                ' declining quits Word.
                If Msg.Pras("postoi", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "prezapisi", "izlez") Then
                    If GenerirajResGodOdmor(wApp) = True Then
                        If Msg.Pras("zacuvano", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "otvori", "izlez") Then
                            doc = Nothing

                            wApp.Visible = True

                            Try
                                doc = wApp.Documents.Open(strFilePathResenie & "\" & strFileNameResenie & ".doc")
                                wApp.Activate()
                            Catch excCom As System.Runtime.InteropServices.COMException
                                MessageBox.Show("Greska vo otvoranje na resenieto")
                                wApp.Quit()
                            End Try
                        Else
                            wApp.Quit()
                        End If
                    End If
                Else
                    wApp.Quit()
                End If
            End If
        ElseIf MojResenijaVrab.SostObj = SostDataObj.DefiniranOdBaza Then
            ' For a record loaded from the database an existing file is offered as it is, without
            ' regenerating, so later edits on screen reach it only if the file is missing.
            If System.IO.File.Exists(strFilePathResenie & "\" & strFileNameResenie & ".doc") = True Then
                If Msg.Pras("postoi", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "otvori", "izlez") Then
                    doc = Nothing

                    wApp.Visible = True

                    Try
                        doc = wApp.Documents.Open(strFilePathResenie & "\" & strFileNameResenie & ".doc")
                        wApp.Activate()
                    Catch excCom As System.Runtime.InteropServices.COMException
                        MessageBox.Show("Greska vo otvoranje na resenieto")
                        wApp.Quit()
                    End Try
                Else
                    wApp.Quit()
                End If
            Else
                ' The file is missing, so it is generated without asking first.
                If GenerirajResGodOdmor(wApp) = True Then
                    If Msg.Pras("zacuvano", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "otvori", "izlez") Then
                        doc = Nothing

                        wApp.Visible = True

                        Try
                            doc = wApp.Documents.Open(strFilePathResenie & "\" & strFileNameResenie & ".doc")
                            wApp.Activate()
                        Catch excCom As System.Runtime.InteropServices.COMException
                            MessageBox.Show("Greska vo otvoranje na resenieto")
                            wApp.Quit()
                        End Try
                    Else
                        wApp.Quit()
                    End If
                End If
            End If

        End If

    End Sub
    ''' <summary>
    ''' Same flow as cmdResGodOdmor_Click with template R_RabMes.doc and GenerirajResRabMes; the
    ''' button sits in grRM, shown for type R.
    ''' </summary>
    Private Sub cmdResRabMes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdResRabMes.Click
        Dim wApp As Word.Application
        wApp = New Word.Application
        Dim rezg As Greski
        Dim TekTipRes As New BazaTipResenijaVrab
        Dim doc As Word.Document

        strFilePathTemplate = Nothing
        strFilePathResenie = ""
        strFileNameResenie = txtFile_Resenie.Text

        If TekTipRes.Podigni(lstTip.SelektiranaSifra(), PodigniOpcii.Postoecki, rezg) Then
            strFilePathTemplate = TekTipRes.Tem_Resenie & "\R_RabMes.doc"
            strFilePathResenie = TekTipRes.File_Resenie
        Else
            wApp.Quit()
            Exit Sub
        End If

        If System.IO.Directory.Exists(strFilePathResenie) = False Then
            System.IO.Directory.CreateDirectory(strFilePathResenie)
        End If

        If MojResenijaVrab.SostObj = SostDataObj.DefiniranNov Then
            If System.IO.File.Exists(strFilePathResenie & "\" & strFileNameResenie & ".doc") = False Then
                If GenerirajResRabMes(wApp) = True Then
                    If Msg.Pras("zacuvano", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "otvori", "izlez") Then
                        doc = Nothing

                        wApp.Visible = True

                        Try
                            doc = wApp.Documents.Open(strFilePathResenie & "\" & strFileNameResenie & ".doc")
                            wApp.Activate()
                        Catch excCom As System.Runtime.InteropServices.COMException
                            MessageBox.Show("Greska vo otvoranje na resenieto")
                            wApp.Quit()
                        End Try
                    Else
                        wApp.Quit()
                    End If
                End If
            Else
                If Msg.Pras("postoi", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "prezapisi", "izlez") Then
                    If GenerirajResRabMes(wApp) = True Then
                        If Msg.Pras("zacuvano", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "otvori", "izlez") Then
                            doc = Nothing

                            wApp.Visible = True

                            Try
                                doc = wApp.Documents.Open(strFilePathResenie & "\" & strFileNameResenie & ".doc")
                                wApp.Activate()
                            Catch excCom As System.Runtime.InteropServices.COMException
                                MessageBox.Show("Greska vo otvoranje na resenieto")
                                wApp.Quit()
                            End Try
                        Else
                            wApp.Quit()
                        End If
                    End If
                Else
                    wApp.Quit()
                End If
            End If
        ElseIf MojResenijaVrab.SostObj = SostDataObj.DefiniranOdBaza Then
            If System.IO.File.Exists(strFilePathResenie & "\" & strFileNameResenie & ".doc") = True Then
                If Msg.Pras("postoi", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "otvori", "izlez") Then
                    doc = Nothing

                    wApp.Visible = True

                    Try
                        doc = wApp.Documents.Open(strFilePathResenie & "\" & strFileNameResenie & ".doc")
                        wApp.Activate()
                    Catch excCom As System.Runtime.InteropServices.COMException
                        MessageBox.Show("Greska vo otvoranje na resenieto")
                        wApp.Quit()
                    End Try
                Else
                    wApp.Quit()
                End If
            Else
                If GenerirajResRabMes(wApp) = True Then
                    If Msg.Pras("zacuvano", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "otvori", "izlez") Then
                        doc = Nothing

                        wApp.Visible = True

                        Try
                            doc = wApp.Documents.Open(strFilePathResenie & "\" & strFileNameResenie & ".doc")
                            wApp.Activate()
                        Catch excCom As System.Runtime.InteropServices.COMException
                            MessageBox.Show("Greska vo otvoranje na resenieto")
                            wApp.Quit()
                        End Try
                    Else
                        wApp.Quit()
                    End If
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Same flow as cmdResGodOdmor_Click with template R_OE.doc and GenerirajResOE; the button sits
    ''' in grOE, shown for type E.
    ''' </summary>
    Private Sub cmdResOE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdResOE.Click
        Dim wApp As Word.Application
        wApp = New Word.Application
        Dim rezg As Greski
        Dim TekTipRes As New BazaTipResenijaVrab
        Dim doc As Word.Document

        strFilePathTemplate = Nothing
        strFilePathResenie = ""
        strFileNameResenie = txtFile_Resenie.Text

        If TekTipRes.Podigni(lstTip.SelektiranaSifra(), PodigniOpcii.Postoecki, rezg) Then
            strFilePathTemplate = TekTipRes.Tem_Resenie & "\R_OE.doc"
            strFilePathResenie = TekTipRes.File_Resenie
        Else
            wApp.Quit()
            Exit Sub
        End If

        If System.IO.Directory.Exists(strFilePathResenie) = False Then
            System.IO.Directory.CreateDirectory(strFilePathResenie)
        End If

        If MojResenijaVrab.SostObj = SostDataObj.DefiniranNov Then
            If System.IO.File.Exists(strFilePathResenie & "\" & strFileNameResenie & ".doc") = False Then
                If GenerirajResOE(wApp) = True Then
                    If Msg.Pras("zacuvano", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "otvori", "izlez") Then
                        doc = Nothing

                        wApp.Visible = True

                        Try
                            doc = wApp.Documents.Open(strFilePathResenie & "\" & strFileNameResenie & ".doc")
                            wApp.Activate()
                        Catch excCom As System.Runtime.InteropServices.COMException
                            MessageBox.Show("Greska vo otvoranje na resenieto")
                            wApp.Quit()
                        End Try
                    Else
                        wApp.Quit()
                    End If
                End If
            Else
                If Msg.Pras("postoi", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "prezapisi", "izlez") Then
                    If GenerirajResOE(wApp) = True Then
                        If Msg.Pras("zacuvano", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "otvori", "izlez") Then
                            doc = Nothing

                            wApp.Visible = True

                            Try
                                doc = wApp.Documents.Open(strFilePathResenie & "\" & strFileNameResenie & ".doc")
                                wApp.Activate()
                            Catch excCom As System.Runtime.InteropServices.COMException
                                MessageBox.Show("Greska vo otvoranje na resenieto")
                                wApp.Quit()
                            End Try
                        Else
                            wApp.Quit()
                        End If
                    End If
                Else
                    wApp.Quit()
                End If
            End If
        ElseIf MojResenijaVrab.SostObj = SostDataObj.DefiniranOdBaza Then
            If System.IO.File.Exists(strFilePathResenie & "\" & strFileNameResenie & ".doc") = True Then
                If Msg.Pras("postoi", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "otvori", "izlez") Then
                    doc = Nothing

                    wApp.Visible = True

                    Try
                        doc = wApp.Documents.Open(strFilePathResenie & "\" & strFileNameResenie & ".doc")
                        wApp.Activate()
                    Catch excCom As System.Runtime.InteropServices.COMException
                        MessageBox.Show("Greska vo otvoranje na resenieto")
                        wApp.Quit()
                    End Try
                Else
                    wApp.Quit()
                End If
            Else
                If GenerirajResOE(wApp) = True Then
                    If Msg.Pras("zacuvano", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "otvori", "izlez") Then
                        doc = Nothing

                        wApp.Visible = True

                        Try
                            doc = wApp.Documents.Open(strFilePathResenie & "\" & strFileNameResenie & ".doc")
                            wApp.Activate()
                        Catch excCom As System.Runtime.InteropServices.COMException
                            MessageBox.Show("Greska vo otvoranje na resenieto")
                            wApp.Quit()
                        End Try
                    Else
                        wApp.Quit()
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same flow as cmdResGodOdmor_Click with template R_Program.doc and GenerirajResProgram; the
    ''' button sits in grProgr, shown for type P.
    ''' </summary>
    Private Sub cmdResProgram_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdResProgram.Click

        Dim wApp As Word.Application
        wApp = New Word.Application
        Dim rezg As Greski
        Dim TekTipRes As New BazaTipResenijaVrab
        Dim doc As Word.Document

        strFilePathTemplate = Nothing
        strFilePathResenie = ""
        strFileNameResenie = txtFile_Resenie.Text

        If TekTipRes.Podigni(lstTip.SelektiranaSifra(), PodigniOpcii.Postoecki, rezg) Then
            strFilePathTemplate = TekTipRes.Tem_Resenie & "\R_Program.doc"
            strFilePathResenie = TekTipRes.File_Resenie
        Else
            wApp.Quit()
            Exit Sub
        End If

        If System.IO.Directory.Exists(strFilePathResenie) = False Then
            System.IO.Directory.CreateDirectory(strFilePathResenie)
        End If

        If MojResenijaVrab.SostObj = SostDataObj.DefiniranNov Then
            If System.IO.File.Exists(strFilePathResenie & "\" & strFileNameResenie & ".doc") = False Then
                If GenerirajResProgram(wApp) = True Then
                    If Msg.Pras("zacuvano", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "otvori", "izlez") Then
                        doc = Nothing

                        wApp.Visible = True

                        Try
                            doc = wApp.Documents.Open(strFilePathResenie & "\" & strFileNameResenie & ".doc")
                            wApp.Activate()
                        Catch excCom As System.Runtime.InteropServices.COMException
                            MessageBox.Show("Greska vo otvoranje na resenieto")
                            wApp.Quit()
                        End Try
                    Else
                        wApp.Quit()
                    End If
                End If
            Else
                If Msg.Pras("postoi", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "prezapisi", "izlez") Then
                    If GenerirajResProgram(wApp) = True Then
                        If Msg.Pras("zacuvano", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "otvori", "izlez") Then
                            doc = Nothing

                            wApp.Visible = True

                            Try
                                doc = wApp.Documents.Open(strFilePathResenie & "\" & strFileNameResenie & ".doc")
                                wApp.Activate()
                            Catch excCom As System.Runtime.InteropServices.COMException
                                MessageBox.Show("Greska vo otvoranje na resenieto")
                                wApp.Quit()
                            End Try
                        Else
                            wApp.Quit()
                        End If
                    End If
                Else
                    wApp.Quit()
                End If
            End If
        ElseIf MojResenijaVrab.SostObj = SostDataObj.DefiniranOdBaza Then
            If System.IO.File.Exists(strFilePathResenie & "\" & strFileNameResenie & ".doc") = True Then
                If Msg.Pras("postoi", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "otvori", "izlez") Then
                    doc = Nothing

                    wApp.Visible = True

                    Try
                        doc = wApp.Documents.Open(strFilePathResenie & "\" & strFileNameResenie & ".doc")
                        wApp.Activate()
                    Catch excCom As System.Runtime.InteropServices.COMException
                        MessageBox.Show("Greska vo otvoranje na resenieto")
                        wApp.Quit()
                    End Try
                Else
                    wApp.Quit()
                End If
            Else
                If GenerirajResProgram(wApp) = True Then
                    If Msg.Pras("zacuvano", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "otvori", "izlez") Then
                        doc = Nothing

                        wApp.Visible = True

                        Try
                            doc = wApp.Documents.Open(strFilePathResenie & "\" & strFileNameResenie & ".doc")
                            wApp.Activate()
                        Catch excCom As System.Runtime.InteropServices.COMException
                            MessageBox.Show("Greska vo otvoranje na resenieto")
                            wApp.Quit()
                        End Try
                    Else
                        wApp.Quit()
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same flow as cmdResGodOdmor_Click with template R_DogBrPlata.doc and GenerirajResDogBrPlata;
    ''' the button sits in grPlata, shown for type B.
    ''' </summary>
    Private Sub cmdResDogBrPlata_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdResDogBrPlata.Click

        Dim wApp As Word.Application
        wApp = New Word.Application
        Dim rezg As Greski
        Dim TekTipRes As New BazaTipResenijaVrab
        Dim doc As Word.Document

        strFilePathTemplate = Nothing
        strFilePathResenie = ""
        strFileNameResenie = txtFile_Resenie.Text

        If TekTipRes.Podigni(lstTip.SelektiranaSifra(), PodigniOpcii.Postoecki, rezg) Then
            strFilePathTemplate = TekTipRes.Tem_Resenie & "\R_DogBrPlata.doc"
            strFilePathResenie = TekTipRes.File_Resenie
        Else
            wApp.Quit()
            Exit Sub
        End If

        If System.IO.Directory.Exists(strFilePathResenie) = False Then
            System.IO.Directory.CreateDirectory(strFilePathResenie)
        End If

        If MojResenijaVrab.SostObj = SostDataObj.DefiniranNov Then
            If System.IO.File.Exists(strFilePathResenie & "\" & strFileNameResenie & ".doc") = False Then
                If GenerirajResDogBrPlata(wApp) = True Then
                    If Msg.Pras("zacuvano", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "otvori", "izlez") Then
                        doc = Nothing

                        wApp.Visible = True

                        Try
                            doc = wApp.Documents.Open(strFilePathResenie & "\" & strFileNameResenie & ".doc")
                            wApp.Activate()
                        Catch excCom As System.Runtime.InteropServices.COMException
                            MessageBox.Show("Greska vo otvoranje na resenieto")
                            wApp.Quit()
                        End Try
                    Else
                        wApp.Quit()
                    End If

                End If
            Else
                If Msg.Pras("postoi", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "prezapisi", "izlez") Then
                    If GenerirajResDogBrPlata(wApp) = True Then
                        If Msg.Pras("zacuvano", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "otvori", "izlez") Then
                            doc = Nothing

                            wApp.Visible = True

                            Try
                                doc = wApp.Documents.Open(strFilePathResenie & "\" & strFileNameResenie & ".doc")
                                wApp.Activate()
                            Catch excCom As System.Runtime.InteropServices.COMException
                                MessageBox.Show("Greska vo otvoranje na resenieto")
                                wApp.Quit()
                            End Try
                        Else
                            wApp.Quit()
                        End If
                    End If
                Else
                    wApp.Quit()
                End If
            End If
        ElseIf MojResenijaVrab.SostObj = SostDataObj.DefiniranOdBaza Then
            If System.IO.File.Exists(strFilePathResenie & "\" & strFileNameResenie & ".doc") = True Then
                If Msg.Pras("postoi", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "otvori", "izlez") Then
                    doc = Nothing

                    wApp.Visible = True

                    Try
                        doc = wApp.Documents.Open(strFilePathResenie & "\" & strFileNameResenie & ".doc")
                        wApp.Activate()
                    Catch excCom As System.Runtime.InteropServices.COMException
                        MessageBox.Show("Greska vo otvoranje na resenieto")
                        wApp.Quit()
                    End Try
                Else
                    wApp.Quit()
                End If
            Else
                If GenerirajResDogBrPlata(wApp) = True Then
                    If Msg.Pras("zacuvano", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "otvori", "izlez") Then
                        doc = Nothing

                        wApp.Visible = True

                        Try
                            doc = wApp.Documents.Open(strFilePathResenie & "\" & strFileNameResenie & ".doc")
                            wApp.Activate()
                        Catch excCom As System.Runtime.InteropServices.COMException
                            MessageBox.Show("Greska vo otvoranje na resenieto")
                            wApp.Quit()
                        End Try
                    Else
                        wApp.Quit()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as cmdResGodOdmor_Click, with template R_DogVrab.doc and GenerirajResDogVrab. The
    ''' button sits in grDogRab, which is shown only for type G.
    ''' </summary>
    Private Sub cmdDogRab_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDogRab.Click

        Dim wApp As Word.Application
        wApp = New Word.Application
        Dim rezg As Greski
        Dim TekTipRes As New BazaTipResenijaVrab
        Dim doc As Word.Document

        strFilePathTemplate = Nothing
        strFilePathResenie = ""
        strFileNameResenie = txtFile_Resenie.Text

        If TekTipRes.Podigni(lstTip.SelektiranaSifra(), PodigniOpcii.Postoecki, rezg) Then
            ' Only the template name differs between the buttons; the type record supplies the
            ' same two folders to each.
            strFilePathTemplate = TekTipRes.Tem_Resenie & "\R_DogVrab.doc"
            strFilePathResenie = TekTipRes.File_Resenie
        Else
            wApp.Quit()
            Exit Sub
        End If

        If System.IO.Directory.Exists(strFilePathResenie) = False Then
            System.IO.Directory.CreateDirectory(strFilePathResenie)
        End If

        If MojResenijaVrab.SostObj = SostDataObj.DefiniranNov Then
            If System.IO.File.Exists(strFilePathResenie & "\" & strFileNameResenie & ".doc") = False Then
                If GenerirajResDogVrab(wApp) = True Then
                    If Msg.Pras("zacuvano", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "otvori", "izlez") Then
                        doc = Nothing

                        wApp.Visible = True

                        Try
                            doc = wApp.Documents.Open(strFilePathResenie & "\" & strFileNameResenie & ".doc")
                            wApp.Activate()
                        Catch excCom As System.Runtime.InteropServices.COMException
                            MessageBox.Show("Greska vo otvoranje na resenieto")
                            wApp.Quit()
                        End Try
                    Else
                        wApp.Quit()
                    End If


                End If

            Else
                If Msg.Pras("postoi", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "prezapisi", "izlez") Then
                    If GenerirajResDogVrab(wApp) = True Then
                        If Msg.Pras("zacuvano", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "otvori", "izlez") Then
                            doc = Nothing

                            wApp.Visible = True

                            Try
                                doc = wApp.Documents.Open(strFilePathResenie & "\" & strFileNameResenie & ".doc")
                                wApp.Activate()
                            Catch excCom As System.Runtime.InteropServices.COMException
                                MessageBox.Show("Greska vo otvoranje na resenieto")
                                wApp.Quit()
                            End Try
                        Else
                            wApp.Quit()
                        End If
                    End If

                Else
                    wApp.Quit()
                End If
            End If
        ElseIf MojResenijaVrab.SostObj = SostDataObj.DefiniranOdBaza Then
            If System.IO.File.Exists(strFilePathResenie & "\" & strFileNameResenie & ".doc") = True Then
                If Msg.Pras("postoi", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "otvori", "izlez") Then
                    doc = Nothing

                    wApp.Visible = True

                    Try
                        doc = wApp.Documents.Open(strFilePathResenie & "\" & strFileNameResenie & ".doc")
                        wApp.Activate()
                    Catch excCom As System.Runtime.InteropServices.COMException
                        MessageBox.Show("Greska vo otvoranje na resenieto")
                        wApp.Quit()
                    End Try
                Else
                    wApp.Quit()
                End If
            Else
                If GenerirajResDogVrab(wApp) = True Then
                    If Msg.Pras("zacuvano", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "otvori", "izlez") Then
                        doc = Nothing

                        wApp.Visible = True

                        Try
                            doc = wApp.Documents.Open(strFilePathResenie & "\" & strFileNameResenie & ".doc")
                            wApp.Activate()
                        Catch excCom As System.Runtime.InteropServices.COMException
                            MessageBox.Show("Greska vo otvoranje na resenieto")
                            wApp.Quit()
                        End Try
                    Else
                        wApp.Quit()
                    End If
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Same flow as cmdResGodOdmor_Click with template R_Status.doc and GenerirajResStatus; the
    ''' button sits in grStatus, shown for type S.
    ''' </summary>
    Private Sub cmdResStatus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdResStatus.Click
        Dim wApp As Word.Application
        wApp = New Word.Application
        Dim rezg As Greski
        Dim TekTipRes As New BazaTipResenijaVrab
        Dim doc As Word.Document

        strFilePathTemplate = Nothing
        strFilePathResenie = ""
        strFileNameResenie = txtFile_Resenie.Text

        If TekTipRes.Podigni(lstTip.SelektiranaSifra(), PodigniOpcii.Postoecki, rezg) Then
            strFilePathTemplate = TekTipRes.Tem_Resenie & "\R_Status.doc"
            strFilePathResenie = TekTipRes.File_Resenie
        Else
            wApp.Quit()
            Exit Sub
        End If

        If System.IO.Directory.Exists(strFilePathResenie) = False Then
            System.IO.Directory.CreateDirectory(strFilePathResenie)
        End If

        If MojResenijaVrab.SostObj = SostDataObj.DefiniranNov Then
            If System.IO.File.Exists(strFilePathResenie & "\" & strFileNameResenie & ".doc") = False Then
                If GenerirajResStatus(wApp) = True Then
                    If Msg.Pras("zacuvano", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "otvori", "izlez") Then
                        doc = Nothing

                        wApp.Visible = True

                        Try
                            doc = wApp.Documents.Open(strFilePathResenie & "\" & strFileNameResenie & ".doc")
                            wApp.Activate()
                        Catch excCom As System.Runtime.InteropServices.COMException
                            MessageBox.Show("Greska vo otvoranje na resenieto")
                            wApp.Quit()
                        End Try
                    Else
                        wApp.Quit()
                    End If
                End If
            Else
                If Msg.Pras("postoi", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "prezapisi", "izlez") Then
                    If GenerirajResStatus(wApp) = True Then
                        If Msg.Pras("zacuvano", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "otvori", "izlez") Then
                            doc = Nothing

                            wApp.Visible = True

                            Try
                                doc = wApp.Documents.Open(strFilePathResenie & "\" & strFileNameResenie & ".doc")
                                wApp.Activate()
                            Catch excCom As System.Runtime.InteropServices.COMException
                                MessageBox.Show("Greska vo otvoranje na resenieto")
                                wApp.Quit()
                            End Try
                        Else
                            wApp.Quit()
                        End If
                    End If
                Else
                    wApp.Quit()
                End If
            End If
        ElseIf MojResenijaVrab.SostObj = SostDataObj.DefiniranOdBaza Then
            If System.IO.File.Exists(strFilePathResenie & "\" & strFileNameResenie & ".doc") = True Then
                If Msg.Pras("postoi", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "otvori", "izlez") Then
                    doc = Nothing

                    wApp.Visible = True

                    Try
                        doc = wApp.Documents.Open(strFilePathResenie & "\" & strFileNameResenie & ".doc")
                        wApp.Activate()
                    Catch excCom As System.Runtime.InteropServices.COMException
                        MessageBox.Show("Greska vo otvoranje na resenieto")
                        wApp.Quit()
                    End Try
                Else
                    wApp.Quit()
                End If
            Else
                If GenerirajResStatus(wApp) = True Then
                    If Msg.Pras("zacuvano", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "otvori", "izlez") Then
                        doc = Nothing

                        wApp.Visible = True

                        Try
                            doc = wApp.Documents.Open(strFilePathResenie & "\" & strFileNameResenie & ".doc")
                            wApp.Activate()
                        Catch excCom As System.Runtime.InteropServices.COMException
                            MessageBox.Show("Greska vo otvoranje na resenieto")
                            wApp.Quit()
                        End Try
                    Else
                        wApp.Quit()
                    End If
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Same flow as cmdResGodOdmor_Click with template R_Prestanok.doc and GenerirajResPrestanok;
    ''' the button sits in grPrestanok, shown for type D.
    ''' </summary>
    Private Sub cmdResPrestanok_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdResPrestanok.Click
        Dim wApp As Word.Application
        wApp = New Word.Application
        Dim rezg As Greski
        Dim TekTipRes As New BazaTipResenijaVrab
        Dim doc As Word.Document

        strFilePathTemplate = Nothing
        strFilePathResenie = ""
        strFileNameResenie = txtFile_Resenie.Text

        If TekTipRes.Podigni(lstTip.SelektiranaSifra(), PodigniOpcii.Postoecki, rezg) Then
            strFilePathTemplate = TekTipRes.Tem_Resenie & "\R_Prestanok.doc"
            strFilePathResenie = TekTipRes.File_Resenie
        Else
            wApp.Quit()
            Exit Sub
        End If

        If System.IO.Directory.Exists(strFilePathResenie) = False Then
            System.IO.Directory.CreateDirectory(strFilePathResenie)
        End If

        If MojResenijaVrab.SostObj = SostDataObj.DefiniranNov Then
            If System.IO.File.Exists(strFilePathResenie & "\" & strFileNameResenie & ".doc") = False Then
                If GenerirajResPrestanok(wApp) = True Then
                    If Msg.Pras("zacuvano", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "otvori", "izlez") Then
                        doc = Nothing

                        wApp.Visible = True

                        Try
                            doc = wApp.Documents.Open(strFilePathResenie & "\" & strFileNameResenie & ".doc")
                            wApp.Activate()
                        Catch excCom As System.Runtime.InteropServices.COMException
                            MessageBox.Show("Greska vo otvoranje na resenieto")
                            wApp.Quit()
                        End Try
                    Else
                        wApp.Quit()
                    End If
                End If
            Else
                If Msg.Pras("postoi", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "prezapisi", "izlez") Then
                    If GenerirajResPrestanok(wApp) = True Then
                        If Msg.Pras("zacuvano", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "otvori", "izlez") Then
                            doc = Nothing

                            wApp.Visible = True

                            Try
                                doc = wApp.Documents.Open(strFilePathResenie & "\" & strFileNameResenie & ".doc")
                                wApp.Activate()
                            Catch excCom As System.Runtime.InteropServices.COMException
                                MessageBox.Show("Greska vo otvoranje na resenieto")
                                wApp.Quit()
                            End Try
                        Else
                            wApp.Quit()
                        End If
                    End If
                Else
                    wApp.Quit()
                End If
            End If
        ElseIf MojResenijaVrab.SostObj = SostDataObj.DefiniranOdBaza Then
            If System.IO.File.Exists(strFilePathResenie & "\" & strFileNameResenie & ".doc") = True Then
                If Msg.Pras("postoi", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "otvori", "izlez") Then
                    doc = Nothing

                    wApp.Visible = True

                    Try
                        doc = wApp.Documents.Open(strFilePathResenie & "\" & strFileNameResenie & ".doc")
                        wApp.Activate()
                    Catch excCom As System.Runtime.InteropServices.COMException
                        MessageBox.Show("Greska vo otvoranje na resenieto")
                        wApp.Quit()
                    End Try
                Else
                    wApp.Quit()
                End If
            Else
                If GenerirajResPrestanok(wApp) = True Then
                    If Msg.Pras("zacuvano", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "otvori", "izlez") Then
                        doc = Nothing

                        wApp.Visible = True

                        Try
                            doc = wApp.Documents.Open(strFilePathResenie & "\" & strFileNameResenie & ".doc")
                            wApp.Activate()
                        Catch excCom As System.Runtime.InteropServices.COMException
                            MessageBox.Show("Greska vo otvoranje na resenieto")
                            wApp.Quit()
                        End Try
                    Else
                        wApp.Quit()
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same flow as cmdResGodOdmor_Click with template R_Opomena.doc and GenerirajOpomena; the
    ''' button sits in grOpomena, shown for type M.
    ''' </summary>
    Private Sub cmdOpomena_Click(sender As Object, e As EventArgs) Handles cmdopomena.Click
        Dim wApp As Word.Application
        wApp = New Word.Application
        Dim rezg As Greski
        Dim TekTipRes As New BazaTipResenijaVrab
        Dim doc As Word.Document

        strFilePathTemplate = Nothing
        strFilePathResenie = ""
        strFileNameResenie = txtFile_Resenie.Text

        If TekTipRes.Podigni(lstTip.SelektiranaSifra(), PodigniOpcii.Postoecki, rezg) Then
            strFilePathTemplate = TekTipRes.Tem_Resenie & "\R_Opomena.doc"
            strFilePathResenie = TekTipRes.File_Resenie
        Else
            wApp.Quit()
            Exit Sub
        End If

        If System.IO.Directory.Exists(strFilePathResenie) = False Then
            System.IO.Directory.CreateDirectory(strFilePathResenie)
        End If

        If MojResenijaVrab.SostObj = SostDataObj.DefiniranNov Then
            If System.IO.File.Exists(strFilePathResenie & "\" & strFileNameResenie & ".doc") = False Then
                If GenerirajOpomena(wApp) = True Then
                    If Msg.Pras("zacuvano", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "otvori", "izlez") Then
                        doc = Nothing

                        wApp.Visible = True

                        Try
                            doc = wApp.Documents.Open(strFilePathResenie & "\" & strFileNameResenie & ".doc")
                            wApp.Activate()
                        Catch excCom As System.Runtime.InteropServices.COMException
                            MessageBox.Show("Greska vo otvoranje na resenieto")
                            wApp.Quit()
                        End Try
                    Else
                        wApp.Quit()
                    End If
                End If
            Else
                If Msg.Pras("postoi", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "prezapisi", "izlez") Then
                    If GenerirajOpomena(wApp) = True Then
                        If Msg.Pras("zacuvano", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "otvori", "izlez") Then
                            doc = Nothing

                            wApp.Visible = True

                            Try
                                doc = wApp.Documents.Open(strFilePathResenie & "\" & strFileNameResenie & ".doc")
                                wApp.Activate()
                            Catch excCom As System.Runtime.InteropServices.COMException
                                MessageBox.Show("Greska vo otvoranje na resenieto")
                                wApp.Quit()
                            End Try
                        Else
                            wApp.Quit()
                        End If
                    End If
                Else
                    wApp.Quit()
                End If
            End If
        ElseIf MojResenijaVrab.SostObj = SostDataObj.DefiniranOdBaza Then
            If System.IO.File.Exists(strFilePathResenie & "\" & strFileNameResenie & ".doc") = True Then
                If Msg.Pras("postoi", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "otvori", "izlez") Then
                    doc = Nothing

                    wApp.Visible = True

                    Try
                        doc = wApp.Documents.Open(strFilePathResenie & "\" & strFileNameResenie & ".doc")
                        wApp.Activate()
                    Catch excCom As System.Runtime.InteropServices.COMException
                        MessageBox.Show("Greska vo otvoranje na resenieto")
                        wApp.Quit()
                    End Try
                Else
                    wApp.Quit()
                End If
            Else
                If GenerirajOpomena(wApp) = True Then
                    If Msg.Pras("zacuvano", strFilePathResenie & "\" & strFileNameResenie, DaNe.Da, False, "otvori", "izlez") Then
                        doc = Nothing

                        wApp.Visible = True

                        Try
                            doc = wApp.Documents.Open(strFilePathResenie & "\" & strFileNameResenie & ".doc")
                            wApp.Activate()
                        Catch excCom As System.Runtime.InteropServices.COMException
                            MessageBox.Show("Greska vo otvoranje na resenieto")
                            wApp.Quit()
                        End Try
                    Else
                        wApp.Quit()
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Tells whether a date counts as a working day, using BazaRabKalendar. Sunday never counts. On
    ''' other days a calendar entry with Sto "P" makes the day non-working, and on a Saturday a
    ''' loaded entry whose Sto is anything but "R" does too. When Podigni returns False only the
    ''' Sunday test applies. Example: a Tuesday with Sto "P" gives False; a Saturday with Sto "R"
    ''' gives True.
    ''' </summary>
    Private Function ERabotenDen(ByVal datum As Date) As Boolean
        Dim rezg As Greski
        Dim TekRabKal As New BazaRabKalendar


        ' Starts as True; only the test below clears it.
        ERabotenDen = True
        ' Weekday with vbSunday numbers Sunday 1 and Saturday 7. VB's Or and And evaluate both
        ' sides, so the calendar is read even for a Sunday.
        If Weekday(datum, vbSunday) = 1 Or (TekRabKal.Podigni(datum, PodigniOpcii.PostoiNepostoi, rezg) And (TekRabKal.Sto = "P" Or (Weekday(datum, vbSunday) = 7 And Not TekRabKal.Sto = "R"))) Then
            ERabotenDen = False
        End If

    End Function

    ''' <summary>
    ''' Fills the template chosen by the clicked button (strFilePathTemplate) and saves it as
    ''' strFilePathResenie\strFileNameResenie.doc. Every decision gets the fields below, taken from
    ''' the screen; Polinja adds the type's own pairs of placeholder name and value.
    ''' </summary>
    Private Function GenerirajRes(ByVal wApp As Word.Application, ByVal ParamArray Polinja() As String) As Boolean
        ' Pairs alternate name and value: even positions hold placeholder names, odd positions
        ' their values. DatumDo comes from the control, so a ticked chDatPraz sends 1900-01-01
        ' through DatumVoTekst.
        Dim Site() As String = {"BrojResenie", txtBroj_Resenie.Text, "Datum", DatumVoTekst(txtDatum.Value), _
                                "SifRabot", txtSif_Rabot.Text, "ImeRab", lblIme.Text, _
                                "DatumOd", DatumVoTekst(txtDatum_Od.Value), "DatumDo", DatumVoTekst(txtDatum_Do.Value), _
                                "Zabeleska", txtZabeleska.Text}
        ' The common pairs come first, then the type's in the order given. strFilePathTemplate and
        ' the two other path fields must be set by the clicked button before this call. The
        ' Boolean from PopolniSablon decides whether the button goes on to offer opening the file.
        Return PopolniSablon(wApp, strFilePathTemplate, strFilePathResenie & "\" & strFileNameResenie & ".doc", _
                             Site.Concat(Polinja).ToArray())
    End Function

    ''' <summary>
    ''' Annual leave (type O): the year, the working days from Datum_Od to Datum_Do and the first
    ''' working day after the leave, both by ERabotenDen.
    ''' </summary>
    Private Function GenerirajResGodOdmor(ByVal wApp As Word.Application) As Boolean
        ' Counts working days from Datum_Od to Datum_Do, both included; .Date on both sides keeps
        ' a time part from excluding the last day.
        Dim Denovi As Integer = 0
        Dim Den As Date = txtDatum_Od.Value.Date
        ' Example: Monday to Wednesday with no "P" entries counts 3, and the loop ends with Den on
        ' Thursday.
        While Den <= txtDatum_Do.Value.Date
            If ERabotenDen(Den) Then Denovi += 1
            Den = Den.AddDays(1)
        End While
        ' Moves on to the first working day after the leave; in the example Thursday is working,
        ' so DatumVrakanje is Thursday. If Datum_Od is after Datum_Do, the count is 0 and the date
        ' is the first working day on or after Datum_Od.
        While Not ERabotenDen(Den)
            Den = Den.AddDays(1)
        End While
        ' RabotniDenovi is the count as text; ZaGodina is the box text, not the stored Za_Godina.
        Return GenerirajRes(wApp, "ZaGodina", txtZa_Godina.Text, "RabotniDenovi", ObjVoStr(Denovi), _
                            "DatumVrakanje", DatumVoTekst(Den))
    End Function

    Private Function GenerirajResRabMes(ByVal wApp As Word.Application) As Boolean
        ' Both values are names, not codes: the current one shown in grRM and the description of
        ' the new code.
        Return GenerirajRes(wApp, "RabMesto", lblRabMesto.Text, "RabMestoNov", lblSif_RabMesOpis.Text)
    End Function

    Private Function GenerirajResOE(ByVal wApp As Word.Application) As Boolean
        ' Current and new names from grOE's labels.
        Return GenerirajRes(wApp, "Oe", lblIme_Oe.Text, "OeNov", lblIme_OeNov.Text)
    End Function

    Private Function GenerirajResProgram(ByVal wApp As Word.Application) As Boolean
        ' Current and new names from grProgr's labels.
        Return GenerirajRes(wApp, "Program", lblImeProgram.Text, "ProgramNov", lblImeProgramNov.Text)
    End Function

    Private Function GenerirajResDogBrPlata(ByVal wApp As Word.Application) As Boolean
        ' The current amount comes from the label filled by txtSif_Rabot_Validated, the new one
        ' from the box text as typed, not from the converted Dog_brutoplataNov.
        Return GenerirajRes(wApp, "BrutoPlata", lblDog_BrutoplataIznos.Text, "BrutoPlataNov", txtDog_BrutoplataNov.Text)
    End Function

    ''' <summary>
    ''' Employment contract (type G). A ticked chDatPraz means no end date: the contract is for an
    ''' indefinite time.
    ''' </summary>
    Private Function GenerirajResDogVrab(ByVal wApp As Word.Application) As Boolean
        ' Default text, kept when chDatPraz is ticked; the line below replaces it when the box is
        ' clear.
        Dim Vremetraenje As String = "neopredeleno vreme"
        ' Example: box clear and end date D gives "opredeleno vreme do " followed by D as
        ' DatumVoTekst writes it.
        If Not chDatPraz.Checked Then Vremetraenje = "opredeleno vreme do " & DatumVoTekst(txtDatum_Do.Value)
        ' All grDogRab values come from labels except BrojDogovor, which comes from its box.
        Return GenerirajRes(wApp, "BrojDogovor", txtBrojDogovor.Text, "Oe", lblImeOe.Text, "RabMesto", lblImeRabMes.Text, _
                            "Status", lblImeStsRabMes.Text, "BrutoPlata", lblDogPlataIznos.Text, "Vremetraenje", Vremetraenje)
    End Function

    Private Function GenerirajResStatus(ByVal wApp As Word.Application) As Boolean
        ' Current and new names from grStatus's labels.
        Return GenerirajRes(wApp, "Status", lblIme_StsRabMesto.Text, "StatusNov", lblIme_StsRabMesNov.Text)
    End Function

    Private Function GenerirajResPrestanok(ByVal wApp As Word.Application) As Boolean
        ' Uses grPrestanok's own label and year box, not grRM's or grOdmor's.
        Return GenerirajRes(wApp, "RabMesto", lblImeRabMesPres.Text, "ZaGodina", txtZa_GodinaPres.Text)
    End Function

    ''' <summary>
    ''' Warning (type M): only the common fields; the reason is the note.
    ''' </summary>
    Private Function GenerirajOpomena(ByVal wApp As Word.Application) As Boolean
        ' With no extra arguments Polinja is empty, so only the seven common pairs are sent.
        Return GenerirajRes(wApp)
    End Function

End Class
