''' <summary>
''' Data-entry form for one advance record, bound to a BazaAvansi object. Each input's Validated
''' handler writes its text back into that object. Validating the employee also fills in the company
''' and may set year-month from the company's current period. Validating the deduction decides
''' whether the amount is a percentage (calculation code "0090" or "0095"), and in that case hides
''' the B/N field. MojVnAvansi_DodeliOdObj copies the object into the controls after a privilege
''' check. It runs on the object's DodeliOdObj event and is also called directly after a reset and
''' after the B/N choice changes.
''' </summary>
Public Class MaskVnAvansi

    ''' <summary>
    ''' A single error provider is shared by all input controls; NacrtajEkran makes the form its
    ''' container before the fields are added.
    ''' </summary>
    Dim GreskaProv As New ErrorProvider
    Private WithEvents MojVnAvansi As BazaAvansi
    'deklaracii
    Dim lblSif_Firma, lblIme_Firma, lblSifra_Firma As New Label
    Dim lblSif_Rabot, lblSif_Zadr, lblGodMes, lblIznos, lblOpisIznos As New Label
    Dim lblBrutoNeto, lblDodBrutoNeto As New Label
    Dim lblImeRab, lblImeZadr As New Label
    Dim WithEvents txtSif_Rabot As New BridanoSifra("Rabotnik", 6, lblImeRab, GreskaProv)
    Dim WithEvents txtSif_Zadr As New BridanoSifra("Zadrski", 6, lblImeZadr, GreskaProv)
    Dim WithEvents txtIznos As New StrTextBox(10, "", False, GreskaProv)
    Dim WithEvents txtGodMes As New txtGodinaMesec(GreskaProv)
    ''' <summary>
    ''' One-character gross/net field; the handlers treat "N" as net and any other text as gross.
    ''' </summary>
    Dim WithEvents txtBrutoNeto As New StrTextBox(1, "NB", True, GreskaProv)
    Dim lblPoraka As New Label
    Dim picOK, picNOK As New PictureBox
    Dim grboxOsn As New GroupBox

    ''' <summary>
    ''' Set only when the deduction's calculation code is "0090" or "0095"; txtIznos_Validated uses
    ''' it to decide whether the amount is stored as Procent or as a net/gross amount.
    ''' </summary>
    Dim procent As Boolean

    Sub New(ByVal LokObj As BazaAvansi, ByVal AktMoznost As String)
        MyBase.new(LokObj, AktMoznost)
        InitializeComponent()

        ' The object is assigned after InitializeComponent, so its DodeliOdObj event reaches this
        ' form only from here on.
        MojVnAvansi = LokObj
    End Sub

    Protected Overrides Sub NacrtajEkran()
        'reset na contex - zosto?
        GreskaProv.ContainerControl = Me
        OpstiPodatociForma("meni-obj", 550, LorriBex.fontTekNum, 9)

        SetirajParamForma(LorriBex.TipoviMaski.Gusta)

        'crtanje meniData

        NadoluTekMe(1)

        NovGroup(grboxOsn)
        DodPoleOpis("m-sifrabotnik", 6, lblSif_Rabot, txtSif_Rabot, lblImeRab, 30)
        DodPole("m-siffirma", 3, lblSif_Firma, lblSifra_Firma, lblIme_Firma, "")
        DodPole("m-godmes", 7, lblGodMes, txtGodMes)
        DodPoleOpis("m-sifzadr", 5, lblSif_Zadr, txtSif_Zadr, lblImeZadr, 25)
        DodPole("m-brutoneto", 2, lblBrutoNeto, txtBrutoNeto, lblDodBrutoNeto, "m-dodbrutoneto")
        DodPoleOpis("m-iznos", 10, lblIznos, txtIznos, lblOpisIznos, 25)

        'crtanje meniData
        NadoluTekMe(3)

        ZavrsiGroup(620)

        txtSif_Rabot.DelOdKluc = True
        txtSif_Zadr.DelOdKluc = True
        txtGodMes.DelOdKluc = True

    End Sub


    Protected Overrides Function TocnaVisina() As Integer
        Return 600
    End Function

    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = txtSif_Rabot
        txtGodMes.Font = New Font(LorriBex.fontTekNum, LorriBex.fontGol)
        lblIme_Firma.Font = New Font(LorriBex.fontTek, LorriBex.fontGol)
        lblIme_Firma.Width = 300
        lblImeRab.Width = 200
        lblDodBrutoNeto.Width = 150
        ' A new entry starts as gross; the object's own Bruto_Neto replaces this only when it is
        ' non-empty.
        Me.txtBrutoNeto.Text = "B"
        txtSif_Rabot.VoForma = Me
    End Sub

    Protected Overrides Sub OdPocetok()
        ' After the object is reset, the refresh handler is called directly, so the controls show
        ' the cleared values whether or not the reset raises DodeliOdObj.
        MojVnAvansi.Odnovo()
        MojVnAvansi_DodeliOdObj()
        If txtSif_Rabot.Visible And txtSif_Rabot.Enabled Then
            Me.ActiveControl = txtSif_Rabot
        End If
    End Sub

    ''' <summary>
    ''' Used as the event handler and as a plain method; both paths must leave the controls
    ''' consistent with the object, including the amount chosen by deduction type.
    ''' </summary>
    Private Sub MojVnAvansi_DodeliOdObj() Handles MojVnAvansi.DodeliOdObj
        Dim greskaLoc As Greski
        Dim greskaBib As Greski
        Dim PrRabot As BazaRabotnik
        Dim PrZadr As New BazaZadrski

        greskaBib = New Greski()
        PrRabot = New BazaRabotnik
        With MojVnAvansi
            ' If the object's employee is found (passed as a copy: writing it back would load the record again)
            ' and the object is in a defined state, the user must be allowed for that employee's org unit and
            ' company. Otherwise the action is cancelled.
            If PrRabot.Podigni((.Sif_Rabot), PodigniOpcii.Postoecki, greskaLoc) AndAlso .SostObj <> SostDataObj.Nedefiniran AndAlso Not modPrv.TekKorisnik.ProvDozvOrgTip(PrRabot.Sifra_Oe, PrRabot.Sifra_Firma, .SostObj, False) Then
                Korisnik.NemaPriv()
                Ponisti_Akc(True)
            End If
        End With
        With MojVnAvansi
            ' Assigning Text here does not raise Validated, so these assignments do not write back
            ' into the object.
            txtSif_Rabot.Text = .Sif_Rabot
            txtSif_Zadr.Text = .Sif_Zadr
            txtGodMes.Text = .GodMes

            ' Deduction types with calculation code "0090" or "0095" show the stored percentage.
            ' Other types show net or gross per the B/N field, which shows the choice of a loaded
            ' advance. An unknown or empty deduction code falls back to gross.
            If .Bruto_Neto <> "" Then txtBrutoNeto.Text = .Bruto_Neto
            If PrZadr.Podigni(txtSif_Zadr.Text, PodigniOpcii.Postoecki, greskaBib) Then
                If PrZadr.NacinObr = "0090" OrElse PrZadr.NacinObr = "0095" Then
                    txtIznos.Text = .Procent.ToString
                Else
                    If txtBrutoNeto.Text = "N" Then
                        txtIznos.Text = .IznosNeto.ToString
                    Else
                        txtIznos.Text = .IznosBruto.ToString
                    End If
                End If
            Else
                txtIznos.Text = .IznosBruto.ToString
            End If
        End With
    End Sub


    Private Sub txtSif_Rabot_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSif_Rabot.Validated
        Dim greskaBib As Greski
        Dim PrRabot As BazaRabotnik
        Dim PrFirma As BazaFirmi

        ' The code is stored even when empty, so clearing the field also clears it in the object.
        MojVnAvansi.Sif_Rabot = txtSif_Rabot.Text
        Select Case txtSif_Rabot.Text
            Case ""
                'ne pravime nisto

            Case Else
                greskaBib = New Greski
                PrRabot = New BazaRabotnik
                PrFirma = New BazaFirmi

                PrRabot.ImeBridanoSifra = True
                If PrRabot.Podigni(txtSif_Rabot.Text, PodigniOpcii.Postoecki, greskaBib) Then
                    lblSifra_Firma.Text = PrRabot.Sifra_Firma
                    lblIme_Firma.Text = PrRabot.ImeFirma
                    MojVnAvansi.Sifra_Firma = lblSifra_Firma.Text
                End If

                If PrFirma.Podigni(PrRabot.Sifra_Firma, PodigniOpcii.Postoecki, greskaBib) Then
                    ' The year-month box is only overwritten when the company has a current
                    ' period. Because setting Text does not raise Validated, MojVnAvansi.GodMes
                    ' changes only when the user leaves that field.
                    If PrFirma.Tek_GodMes_Pres <> "" Then
                        txtGodMes.Text = PrFirma.Tek_GodMes_Pres
                    End If
                End If
        End Select
    End Sub

    Private Sub txtSif_Zadr_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSif_Zadr.Validated
        Dim greskaBib As Greski
        Dim PrZadr As BazaZadrski
        Dim ImeNacPresZ As String
        Dim prNacinPresmZ As BazaNacinPresmZ

        MojVnAvansi.Sif_Zadr = txtSif_Zadr.Text

        ' State is reset to non-percent with B/N visible before the lookup, so an empty or unknown
        ' deduction code restores the gross/net layout.
        procent = False
        'vrakjame vo prvobitna sostojba 
        txtBrutoNeto.Visible = True
        lblBrutoNeto.Visible = True
        lblDodBrutoNeto.Visible = True
        txtBrutoNeto.Focus()

        Select Case txtSif_Zadr.Text
            Case ""
                'ne pravime nisto
            Case Else
                greskaBib = New Greski
                PrZadr = New BazaZadrski

                If PrZadr.Podigni(txtSif_Zadr.Text, PodigniOpcii.Postoecki, greskaBib) Then
                    ImeNacPresZ = PrZadr.NacinObr
                    Select Case ImeNacPresZ
                        ' For percentage deductions gross/net has no meaning, so its field and
                        ' labels are hidden; the stored Bruto_Neto is left unchanged.
                        Case "0090", "0095"
                            procent = True
                            txtBrutoNeto.Visible = False
                            lblBrutoNeto.Visible = False
                            lblDodBrutoNeto.Visible = False
                    End Select
                    Select Case ImeNacPresZ
                        Case "" 'ne pravime nisto
                        Case Else
                            prNacinPresmZ = New BazaNacinPresmZ
                            If prNacinPresmZ.Podigni(ImeNacPresZ, PodigniOpcii.Postoecki, greskaBib) Then
                                Select Case prNacinPresmZ.Ime_NacPresZ
                                    Case "" 'ne pravime nisto
                                    Case Else
                                        ' The amount's description label changes only when a
                                        ' non-empty calculation name is found; otherwise it keeps
                                        ' its previous text.
                                        lblOpisIznos.Text = prNacinPresmZ.Ime_NacPresZ
                                End Select
                            End If
                    End Select
                End If
        End Select
    End Sub

    Private Sub txtGodMes_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGodMes.Validated
        MojVnAvansi.GodMes = txtGodMes.Text
    End Sub

    Private Sub txtIznos_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIznos.Validated
        If procent = True Then
            ' An entry above 100 shows a message and returns focus to the field, but the value is
            ' still written to Procent on the next line.
            If Konv.ObjVoDec(txtIznos.Text) > 100 Then
                Msg.Por("vnavansi-procent")
                txtIznos.Focus()
            End If
            MojVnAvansi.Procent = Konv.TxtVoDec(txtIznos.Text)
        Else
            ' The target is chosen by the B/N text at the time the amount is validated: with "N",
            ' 1500 goes to IznosNeto; with "B" or anything else, it goes to IznosBruto.
            If txtBrutoNeto.Text = "N" Then
                MojVnAvansi.IznosNeto = Konv.TxtVoDec(txtIznos.Text)
            Else
                MojVnAvansi.IznosBruto = Konv.TxtVoDec(txtIznos.Text)
            End If
        End If
    End Sub


    Private Sub txtBrutoNeto_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBrutoNeto.Validated
        MojVnAvansi.Bruto_Neto = txtBrutoNeto.Text
        ' Refreshing from the object makes the amount box show the stored value for the new
        ' choice. For example, switching from B to N replaces the displayed IznosBruto with
        ' IznosNeto.
        MojVnAvansi_DodeliOdObj()
    End Sub

End Class
