''' <summary>
''' Routes a menu key such as "a-banki" to the window or dialog for it. All members are shared, so
''' the whole application has one dispatcher and one PoslForm.
''' </summary>
Public Class MeniAktSite

    ''' <summary>
    ''' Kraj is a shared event. A handler attaches with AddHandler MeniAktSite.Kraj and needs no
    ''' instance, and raising it would reach every such handler in the application at once.
    ''' </summary>
    Public Shared Event Kraj()

    ''' <summary>
    ''' The window opened by the latest MeniAkt call. It is cleared at the start of every call, so
    ''' it only describes the most recent selection. It is Nothing after a refused, modal,
    ''' windowless or unknown choice.
    ''' </summary>
    Private Shared PoslForm As Form

    ''' <summary>
    ''' Returns the display text for a menu key from the menu resources. "-" is passed through
    ''' untouched, so MeniMapIme("-") gives "-" without a resource lookup.
    ''' </summary>
    Public Shared Function MeniMapIme(ByVal AktMoznost As String) As String
        ' The separator test runs before the resource manager is fetched, so a separator item
        ' never touches the resources and can never come back as Nothing. Example: MeniMapIme("-")
        ' returns "-", while MeniMapIme("a-banki") returns whatever text the menu resources hold
        ' for that key.
        If AktMoznost = "-" Then
            Return "-"
        End If
        ' The manager is fetched through ResNasi.ResMeniDaj on every call. This class keeps no
        ' copy of it in a field.
        Dim RM As Resources.ResourceManager
        RM = ResNasi.ResMeniDaj

        ' Assigning to the function name sets the return value. GetString picks the text for the
        ' current UI culture and returns Nothing for a key that is not in the resources.
        MeniMapIme = RM.GetString(AktMoznost)
    End Function

    ''' <summary>
    ''' Same as the two-argument form, with NekojParam left as Nothing.
    ''' </summary>
    Public Shared Function MeniAkt(ByVal AktMoznost As String) As Form
        ' Both overloads share one body, so each clears PoslForm, checks rights and dispatches in
        ' the same order. The result of either one is the same PoslForm value.
        Return MeniAkt(AktMoznost, Nothing)
    End Function
    ''' <summary>
    ''' Checks the user's entry right for the key, then opens the matching window. Returns the new
    ''' MDI child, or Nothing when the right is missing, the key opens a modal dialog or no window,
    ''' the key is not listed, or opening failed. Example: "a-banki" with the right returns a new
    ''' MaskBanki inside oForm; the same key without the right shows the refusal and returns
    ''' Nothing.
    ''' </summary>
    Public Shared Function MeniAkt(ByVal AktMoznost As String, ByVal NekojParam As String) As Form

        ' PoslForm must be cleared before the rights check and the dispatch. Otherwise a refused
        ' or windowless choice would hand back the window from the previous call.
        PoslForm = Nothing

        ' The menu key doubles as the permission key, checked for the entry operation. This check
        ' sits outside the Try, so an exception thrown here reaches the caller instead of the
        ' message box below.
        If TekKorisnik.ImaDozvola(AktMoznost, Korisnik.TipOperacija.Vleguvanje) = False Then
            ' The refusal is shown and the method leaves right after it. No Select Case branch
            ' runs, no dialog opens and no window is created for a key the user may not enter.
            Korisnik.JaviNeMoze()

            ' Still Nothing here, because it was cleared just above.
            Return PoslForm
        End If


        ' Every helper assigns PoslForm as its very last step. So if creating, attaching or
        ' showing a window throws, PoslForm stays Nothing and the caller gets Nothing after the
        ' message.
        Try
            ' Keys are matched as written, including mixed-case ones such as "a-pregzadrOe" and
            ' "a-preglIzmRab". A key that matches no case passes the rights check, does nothing
            ' and returns Nothing. A new menu key therefore needs its own case here.
            Select Case AktMoznost
                ' "a-katart" matches a case with no statement. After passing the rights check it
                ' returns Nothing, as an unknown key would, and no later case is tried because
                ' Select Case stops at the first match.
                Case "a-katart"
                ' Closes the MDI parent itself. Closing an MDI parent first raises closing for
                ' each of its child windows, and any of them can cancel. No window is returned.
                Case "a-kraj"
                    ' Close runs inside the Try, so an exception from a closing handler on the
                    ' parent or on a child ends up in the message box instead of reaching the menu
                    ' code. The result is Nothing even when the parent does close, because nothing
                    ' here assigns PoslForm.
                    oForm.Close()
                Case "a-akt-levo"
                    ' PromeniAktivno takes no key and gives back nothing to record, so this choice
                    ' returns the Nothing set at the top. Any exception it raises is reported by
                    ' the message box below.
                    MeniLevo.PromeniAktivno()
                ' The about, options and password choices open modal dialogs. The call blocks
                ' until the dialog closes and then returns Nothing, because no MDI child is
                ' recorded.
                Case "a-about"
                    ' ZaNas opens a modal dialog, so MeniAkt does not return until the about box
                    ' has been closed and disposed.
                    ZaNas(AktMoznost)
                Case "a-tekopc"
                    ' TekOpc and SmeniPwd are the only helpers called without the key. For them,
                    ' the rights check above is the only use of AktMoznost.
                    TekOpc()

                Case "a-password"
                    ' The password dialog blocks just like the options dialog. The menu regains
                    ' control only when the dialog closes.
                    SmeniPwd()
                Case "a-privil"
                    ' PostaviPrivilegii shows two windows in sequence: a modal dialog first, then
                    ' the rights mask as an MDI child. This item therefore returns its window only
                    ' after the first dialog has been closed.
                    PostaviPrivilegii(AktMoznost)
                Case "a-privorgtip"
                    ' The org-type rights mask opens straight away, without the modal step used by
                    ' "a-privil".
                    PostaviPrivOrgTip(AktMoznost)
                Case "a-banki"
                    ' Banki is the plain Baza-plus-Mask helper. Most mask entries below follow it
                    ' with only the type names changed, so a new mask entry can copy it.
                    Banki(AktMoznost)
                ' Handled by modPrv. No window is opened, so Nothing is returned.
                Case "a-logoff-on"
                    LogOffOn(AktMoznost)
                Case "a-rabotnici"
                    ' "a-rabotnici" and "a-rabotnicikr" both end in a MaskRabotnik. Only the
                    ' second assigns SledSifRabDoKraj before building it.
                    Rabotnici(AktMoznost)
                Case "a-rabotnicikr"
                    RabotniciKR(AktMoznost)

                Case "a-zadrski"
                    ' Zadrski opens the editing mask, while "a-pregzadrski" further down opens the
                    ' shared list form named "Zadrski". This pairing of a mask key with a "preg"
                    ' list key repeats for many entries.
                    Zadrski(AktMoznost)
                Case "a-opstini"
                    Opstini(AktMoznost)
                Case "a-programi"
                    Programi(AktMoznost)
                Case "a-primateli"
                    Primateli(AktMoznost)
                Case "a-podmes"
                    PodMes(AktMoznost)
                Case "a-podgod"
                    PodGod(AktMoznost)
                Case "a-zarab"
                    Zarabotki(AktMoznost)
                Case "a-firmi"
                    Firmi(AktMoznost)
                Case "a-nacpresz"
                    NacinPresmZ(AktMoznost)
                ' The "preg" keys from here through "a-pregkomint" all open PodgBezParam. They
                ' differ only in the list name the helper passes as the first argument.
                Case "a-pregpodgod"
                    PregPodGod(AktMoznost)
                Case "a-pregfirmi"
                    PregFirmi(AktMoznost)
                Case "a-pregpodmes"
                    PregPodMes(AktMoznost)
                Case "a-pregprimateli"
                    PregPrimateli(AktMoznost)
                Case "a-pregbanki"
                    PregBanki(AktMoznost)
                Case "a-pregopstini"
                    PregOpstini(AktMoznost)
                Case "a-pregprogrami"
                    PregProgrami(AktMoznost)
                Case "a-pregnacpresz"
                    PregNacPresmZ(AktMoznost)
                Case "a-pregzadrski"
                    PregZadrski(AktMoznost)
                Case "a-pregzarab"
                    PregZarab(AktMoznost)
                Case "a-pregorged"
                    PregOrged(AktMoznost)
                Case "a-pregkomint"
                    PregKomint(AktMoznost)
                ' "a-zarabeden" builds a mask with its own BazaVnZarab. "a-zarabsite" and
                ' "a-zadrzsite" instead open Obr forms that are built from the key alone.
                Case "a-zarabeden"
                    VnZarabEden(AktMoznost)
                Case "a-zarabsite"
                    VnZarabSite(AktMoznost)
                Case "a-zadrzsite"
                    VnZadrzSite(AktMoznost)
                ' "a-rekappddmp" goes to RekapPersDan, which opens PodgKartPlata, while
                ' "a-preglpersdanok" goes to RekapPersDanok, which opens PodgRekapPersDan. The
                ' helper names are close, but they open different form types.
                Case "a-rekappddmp"
                    RekapPersDan(AktMoznost)
                Case "a-prisutnost"
                    EvPrisutnost(AktMoznost)
                Case "a-vlizl"
                    VlIzl(AktMoznost)
                Case "a-popravivlizl"
                    PopraviVlIzl(AktMoznost)
                Case "a-rabkalendar"
                    RabKalendar(AktMoznost)
                ' "a-edenkod" and "a-pregvlzil" open the same PodgPreglKod type. Only the KojIzv
                ' value assigned in each helper separates them.
                Case "a-edenkod"
                    PreglKod(AktMoznost)
                Case "a-pregvlzil"
                    PreglVlIzl(AktMoznost)
                ' "a-plata" and "a-mppp" open preparation forms that take only the key. No Baza
                ' object is created for either.
                Case "a-plata"
                    Plata(AktMoznost)
                Case "a-mppp"
                    mppp(AktMoznost)
                Case "a-promstaz"
                    EvidStaz(AktMoznost)
                ' From here the staff-record entries alternate between a "pregl" key, which opens
                ' a list, and a key that builds a Baza-plus-Mask editor for the same data.
                Case "a-preglstssprema"
                    PregStrSprema(AktMoznost)
                Case "a-strsprema"
                    StrSprema(AktMoznost)
                Case "a-preglrabmesta"
                    PregRabMesta(AktMoznost)
                Case "a-rabmesta"
                    RabMesta(AktMoznost)
                Case "a-preglobraz"
                    PregObrazovanie(AktMoznost)
                Case "a-obrazovanie"
                    Obrazovanie(AktMoznost)
                Case "a-preglstsrabmesta"
                    PregStsRabMesto(AktMoznost)
                Case "a-stsrabmesto"
                    StsRabMesto(AktMoznost)

                ' Not every "pregl" key in this block uses the shared list form. "a-pregltipres"
                ' does, but "a-preglzdravpregl", "a-preglobukivrab" and "a-preglresvrab" each open
                ' their own Podg form.
                Case "a-pregltipres"
                    PregTipResenijaVrab(AktMoznost)
                Case "a-tipreseniavrab"
                    TipResVrab(AktMoznost)
                Case "a-preglzdravpregl"
                    PregZdravPreglVrab(AktMoznost)
                Case "a-zdravpreglvrab"
                    ZdravPreglVrab(AktMoznost)
                Case "a-preglobukivrab"
                    PregObukiVrab(AktMoznost)
                Case "a-obukivrab"
                    ObukiVrab(AktMoznost)
                Case "a-preglresvrab"
                    PregResenijaVrab(AktMoznost)
                Case "a-resenijavrab"
                    ResenijaVrab(AktMoznost)
                ' "a-mesparam" opens the key-only ObrPodMes form. This is unlike "a-podmes", which
                ' pairs a BazaPodMes with a MaskPodMes.
                Case "a-mesparam"
                    MesParam(AktMoznost)
                ' The "vnzadr3" parameter is read on every selection and picks the mask. Exactly
                ' "D" opens VnZadr3; any other value opens VnZadr. A changed parameter takes
                ' effect the next time this item is chosen, without restarting.
                Case "a-zardzeden"
                    ' The parameter is read inside the Try. If reading it throws, the message box
                    ' shows the error and neither mask opens, so the call returns Nothing.
                    If TekParam.ZemiStr("vnzadr3") = "D" Then
                        VnZadr3(AktMoznost)
                    Else
                        VnZadr(AktMoznost)
                    End If
                ' "a-orged" opens the editing mask, while "a-pregorged" above opens the list form
                ' with the name "OrgEd".
                Case "a-orged"
                    OrgEd(AktMoznost)
                Case "a-preglpersdanok"
                    RekapPersDanok(AktMoznost)
                Case "a-spisbanka"
                    SpisokBanka(AktMoznost)
                Case "a-potvrdav"
                    PodgPotvrda(AktMoznost)
                Case "a-ispllisti"
                    PregIsplatnaLista(AktMoznost)
                Case "a-komint"
                    Komint(AktMoznost)
                ' The configuration, backup, fill and log entries each open an Obr form as an MDI
                ' child. MeniAkt returns as soon as the window is shown, so any work starts from
                ' that window rather than from this dispatcher.
                Case "a-konfigizm"
                    ObrKonfigIzm(AktMoznost)
                Case "a-backupbaza"
                    BackupBaza(AktMoznost)
                Case "a-site1sif"
                    PolniSite1Sif(AktMoznost)
                Case "a-truncatelog"
                    TruncateLog(AktMoznost)
                Case "a-pregrabotnik"
                    PreglRabotnik(AktMoznost)
                ' "a-avansisite" opens a key-only Obr form and "a-avansieden" a Baza-plus-Mask
                ' pair. This is the same split as between "a-zarabsite" and "a-zarabeden".
                Case "a-avansisite"
                    VnAvansiSite(AktMoznost)
                Case "a-avansieden"
                    VnAvansiEden(AktMoznost)
                Case "a-mpinavans"
                    mpinAvans(AktMoznost)
                ' Each "rekap" key here has its own Podg form type. None of them uses PodgBezParam
                ' or a KojIzv value.
                Case "a-rekapzadrs"
                    PreglRekapZadrski(AktMoznost)
                Case "a-rekapplata"
                    PreglRekapPlata(AktMoznost)
                Case "a-spisokfzo"
                    PreglSpisokFZO(AktMoznost)
                Case "a-vndrisplati"
                    VnDrIsplati(AktMoznost)
                Case "a-isplati"
                    Isplati(AktMoznost)
                Case "a-rekapavansi"
                    PreglRekapAvansi(AktMoznost)
                Case "a-rekapdrisplati"
                    PreglRekapDrIsplati(AktMoznost)
                Case "a-vndrisplatisite"
                    VnDrIsplatiSite(AktMoznost)
                Case "a-vnavansipresmzadr"
                    VnAvansiPresmZadr(AktMoznost)
                Case "a-izvkadrovo"
                    PreglKadrovo(AktMoznost)
                Case "a-preglvnzadr"
                    PreglVnZadr(AktMoznost)
                ' The equipment and family-member entries come as editor masks, report forms and
                ' lists. "a-pregoprema" is the only one among them that uses the shared
                ' PodgBezParam list.
                Case "a-oprema"
                    Oprema(AktMoznost)
                Case "a-rabzadolzoprema"
                    RabZadolzOprema(AktMoznost)
                Case "a-clensemejstvo"
                    ClenSemejstvo(AktMoznost)
                Case "a-podgrabzadolzoprema"
                    PodgRabZadolzOprema(AktMoznost)
                Case "a-pregoprema"
                    PregOprema(AktMoznost)
                Case "a-pregclenovi"
                    PregClenSemejstvo(AktMoznost)
                Case "a-dosievrab"
                    PodgDosieVrab(AktMoznost)
                Case "a-spiszarab"
                    PodgSpisokZarab(AktMoznost)
                Case "a-kartzadrs"
                    PodgKartZadr(AktMoznost)
                ' "a-primrab" goes to the helper named PogdPrimVrab, spelled as it stands. A
                ' search for PodgPrimVrab will not find it.
                Case "a-primrab"
                    PogdPrimVrab(AktMoznost)
                Case "a-konfkolkartvrab"
                    konfKolKartVrab(AktMoznost)
                Case "a-kartvrab"
                    KartVrab(AktMoznost)
                Case "a-statizv"
                    StatIzv(AktMoznost)
                Case "a-prijavapddgi"
                    GodPrijava(AktMoznost)
                ' "a-kritevalrab" and "a-pregkritevalrab" form a mask and list pair. "a-evalrabot"
                ' and "a-podgevalrabot" form a mask and report pair with their own Podg form.
                Case "a-kritevalrab"
                    KritEvalRab(AktMoznost)
                Case "a-pregkritevalrab"
                    PregKritEvalRab(AktMoznost)
                Case "a-evalrabot"
                    EvalRabot(AktMoznost)
                Case "a-podgevalrabot"
                    PreglEvalRabot(AktMoznost)
                ' "a-pddgi" opens obrPriprPodPDDGI, while "a-prijavapddgi" above opens
                ' PodgGodPrijava. These are two different form types.
                Case "a-pddgi"
                    PDDGI(AktMoznost)
                Case "a-obrazecnp"
                    ObrazecNP(AktMoznost)
                Case "a-vndatisp"
                    DatumIsplata(AktMoznost)
                Case "a-evpotrabot"
                    EvPotRabot(AktMoznost)
                Case "a-pregdogvrab"
                    PreglDogVrab(AktMoznost)
                Case "a-pregevpotrabot"
                    PreglEvPotRabot(AktMoznost)
                Case "a-virman"
                    PecVirman(AktMoznost)
                ' The Call keyword changes nothing here. PregGrKor is a Sub, and VB runs it the
                ' same way with or without Call.
                Case "a-kor_po_grupi"
                    Call PregGrKor(AktMoznost)
                Case "a-pregzadrOe"
                    PreglRekapZadrskiOe(AktMoznost)
                Case "a-preglvnzarab"
                    PreglVnZarab(AktMoznost)
                Case "a-expzadr"
                    ExportZadr(AktMoznost)
                Case "a-koreksati"
                    KorekSati(AktMoznost)
                Case "a-podgrekapobrasci"
                    PodgRekapObrasci(AktMoznost)
                Case "a-isplataobvrznik"
                    PregIsplataObvrznik(AktMoznost)
                ' "a-priv-koncept" opens a Baza-plus-Mask pair, although its key sits among report
                ' entries. A key's position in this list does not tell which pattern its helper
                ' uses.
                Case "a-priv-koncept"
                    PrivKoncept(AktMoznost)
                Case "a-danociknizi"
                    PregDanociZaKnizi(AktMoznost)
                Case "a-avtkont"
                    AvtKont(AktMoznost)
                ' "a-procostv" opens a key-only form, while "a-vnprogr" pairs BazaVnProgr with
                ' MaskVnProgr.
                Case "a-procostv"
                    ObrVnProcOstv(AktMoznost)
                Case "a-vnprogr"
                    VnProc(AktMoznost)
                Case "a-rekapprogrami"
                    RekapProgrami(AktMoznost)
                Case "a-preglprogramigodmes"
                    PreglProgramiGodMes(AktMoznost)
                Case "a-preglfiletrezor"
                    FileTrezor(AktMoznost)
                Case "a-izvstaz"
                    IzvStaz(AktMoznost)
                Case "a-jazici"
                    Jazici(AktMoznost)
                ' "a-rekapsati" is one of five keys that open PodgPreglKod. The others are
                ' "a-edenkod", "a-pregvlzil", "a-prekuvremeno" and "a-izvzadocneti", each with its
                ' own KojIzv value.
                Case "a-rekapsati"
                    RekapSati(AktMoznost)
                Case "a-operaclistaart"
                    OperacListaArt(AktMoznost)
                Case "a-izrabponorma"
                    IzrabPoNorma(AktMoznost)
                Case "a-operac"
                    Operac(AktMoznost)
                Case "a-operacgr"
                    OperacGR(AktMoznost)
                Case "a-preglizrabponorma"
                    PreglIzrabPoNorma(AktMoznost)
                Case "a-spectrezor"
                    SpecTrezor(AktMoznost)
                Case "a-zarabmap"
                    ZarabMap(AktMoznost)
                Case "a-konfplfile"
                    KonfPlFile(AktMoznost)
                Case "a-kartdrisplati"
                    KartDrIsplati(AktMoznost)
                Case "a-pregloperaclistaart"
                    PreglOperacListaArt(AktMoznost)
                Case "a-podmesfile"
                    PodmesFile(AktMoznost)
                Case "a-kniziplata"
                    KniziPlata(AktMoznost)
                ' "a-zarabsiteodrab" and "a-obrvnzaraborged" below end up in the same helper. Both
                ' produce an ObrVnZarSiteRabOdRab window.
                Case "a-zarabsiteodrab"
                    VnZarabSiteOdRab(AktMoznost)
                Case "a-obrvnzarsitedopl"
                    VnZarabSiteDopl(AktMoznost)
                Case "a-pregaktrabotgodmes"
                    AktRabotGodMes(AktMoznost)
                Case "a-vndrzadrski"
                    VnDrZadrski(AktMoznost)
                Case "a-prevzrabvreme"
                    PrevzRabVreme(AktMoznost)
                Case "a-preglIzmRab"
                    PreglIzmRab(AktMoznost)
                Case "a-gododmori"
                    GodOdmori(AktMoznost)
                Case "a-tipobuki"
                    TipObuki(AktMoznost)
                Case "a-prekuvremeno"
                    EvPrekuvremeno(AktMoznost)
                ' "a-korekprethstaz" goes to the helper named KorekPrtehStaz, spelled as it
                ' stands, which opens ObrKorekPrethStaz.
                Case "a-korekprethstaz"
                    KorekPrtehStaz(AktMoznost)
                Case "a-izvzadocneti"
                    IzvZadocneti(AktMoznost)
                Case "a-obrvnzaraborged"
                    VnZarabOrged(AktMoznost)
                ' "a-obrvlizlrab" calls a helper whose name is the same as the form type it
                ' creates.
                Case "a-obrvlizlrab"
                    ObrVlIzlRab(AktMoznost)
                Case "a-pecresvrab"
                    PecResVrab(AktMoznost)
                Case "a-toplistaboled"
                    TopListaBoled(AktMoznost)
                ' "a-frmvlizl" routes to FrmVLIzl, which has no statements. The item passes the
                ' rights check, opens nothing and returns Nothing.
                Case "a-frmvlizl"
                    FrmVLIzl(AktMoznost)
                Case "a-expxml"
                    ExportXML(AktMoznost)
                ' "a-impxls" goes to ObrImpObdedor, which opens ObrImpZarabObdedor. The key name
                ' and the form type name do not match.
                Case "a-impxls"
                    ObrImpObdedor(AktMoznost)
                Case "a-prosbrvrab"
                    ProsBrVrab(AktMoznost)
            End Select
        Catch wEx As Exception
            ' Only the message text is shown and the exception is not rethrown, so callers learn
            ' of the failure only through the Nothing result.
            MessageBox.Show(wEx.Message)
        End Try

        ' The value returned is whatever the matched helper recorded last. For the modal,
        ' windowless and unmatched cases, that is still the Nothing assigned at the top.
        Return PoslForm
    End Function

    ''' <summary>
    ''' Modal about box. It is not attached to oForm and is not recorded in PoslForm.
    ''' </summary>
    Private Shared Sub ZaNas(ByVal AktMoznost As String)

        ' FAbout is a local variable, so every about choice builds a fresh dialog. No instance
        ' survives between calls.
        Dim FAbout As frmAbout
        FAbout = New frmAbout
        FAbout.ShowDialog()
        ' In Windows Forms, a form closed after ShowDialog is hidden rather than disposed.
        ' Disposing it here releases its resources as soon as the user closes the box.
        FAbout.Dispose()
    End Sub
    ''' <summary>
    ''' This is the target of "a-frmvlizl". With no statements, it leaves PoslForm as the Nothing
    ''' set in MeniAkt.
    ''' </summary>
    Private Shared Sub FrmVLIzl(ByVal AktMoznost As String)
    End Sub
    ''' <summary>
    ''' Modal password change. PoslForm stays Nothing.
    ''' </summary>
    Private Shared Sub SmeniPwd()
        ' Each password choice builds a new PromLozinka. ShowDialog blocks until the dialog
        ' closes, and the dialog result is not read here.
        Dim SmeniLoz As PromLozinka
        SmeniLoz = New PromLozinka
        SmeniLoz.ShowDialog()
    End Sub
    ''' <summary>
    ''' Pattern shared by the Mask helpers: a new Baza object and a new Mask are created on every
    ''' call, so choosing the same item twice opens two independent windows. MdiParent is set before
    ''' Show so the window opens inside oForm rather than as a separate top-level window. Windows
    ''' Forms throws ArgumentException if the parent is not an MDI container, and the Try in MeniAkt
    ''' turns that into a message.
    ''' </summary>
    Private Shared Sub PostaviPrivilegii(ByVal AktMoznost As String)
        ' New menu operations are written into the operations table before their rights are set.
        Call New PrevzOperacii().ShowDialog()

        ' BazaPriv and the mask are built only after the PrevzOperacii dialog has closed, because
        ' ShowDialog blocks until then.
        Dim BPrivil As BazaPriv
        BPrivil = New BazaPriv

        Dim MPrivil As MaskPriv
        ' The key handed to the mask is "a-privil", the same value used for the rights check in
        ' MeniAkt.
        MPrivil = New MaskPriv(BPrivil, AktMoznost)

        MPrivil.MdiParent = oForm
        MPrivil.Show()
        ' Assigned only after Show returns, so a failure in any step above leaves PoslForm
        ' Nothing.
        PoslForm = MPrivil
    End Sub
    ''' <summary>
    ''' This is the target of "a-privorgtip". Unlike PostaviPrivilegii, there is no modal step
    ''' first, so the mask appears at once.
    ''' </summary>
    Private Shared Sub PostaviPrivOrgTip(ByVal AktMoznost As String)

        Dim BPrOrgTip As BazaPrivOrgTip
        BPrOrgTip = New BazaPrivOrgTip

        Dim MPrOrgTip As MaskPrivOrgTip
        MPrOrgTip = New MaskPrivOrgTip(BPrOrgTip, AktMoznost)

        MPrOrgTip.MdiParent = oForm
        MPrOrgTip.Show()
        PoslForm = MPrOrgTip
    End Sub
    ''' <summary>
    ''' This is the target of "a-komint". Its list counterpart is PregKomint, which opens
    ''' PodgBezParam with the name "Komint".
    ''' </summary>
    Private Shared Sub Komint(ByVal AktMoznost As String)

        Dim BazKomint As BazaKomint
        BazKomint = New BazaKomint

        Dim MKomint As MaskKomint
        MKomint = New MaskKomint(BazKomint, AktMoznost)

        MKomint.MdiParent = oForm
        MKomint.Show()
        PoslForm = MKomint
    End Sub

    ''' <summary>
    ''' This is the target of "a-banki". BBanki goes into the MaskBanki constructor and this helper
    ''' keeps no other reference to it, so the mask is its only holder here.
    ''' </summary>
    Private Shared Sub Banki(ByVal AktMoznost As String)

        Dim BBanki As BazaBanki
        BBanki = New BazaBanki

        Dim MBanki As MaskBanki
        MBanki = New MaskBanki(BBanki, AktMoznost)

        MBanki.MdiParent = oForm
        MBanki.Show()
        PoslForm = MBanki
    End Sub

    ''' <summary>
    ''' This is the target of "a-rabotnici". It does not assign SledSifRabDoKraj; only RabotniciKR
    ''' does.
    ''' </summary>
    Private Shared Sub Rabotnici(ByVal AktMoznost As String)

        Dim BRab As BazaRabotnik
        BRab = New BazaRabotnik

        Dim MRab As MaskRabotnik
        MRab = New MaskRabotnik(BRab, AktMoznost)

        MRab.MdiParent = oForm
        MRab.Show()
        PoslForm = MRab
    End Sub
    ''' <summary>
    ''' Same window as Rabotnici. The only difference is SledSifRabDoKraj, which is set to "D"
    ''' before the mask is constructed so the value is already in place when the mask starts.
    ''' </summary>
    Private Shared Sub RabotniciKR(ByVal AktMoznost As String)
        SledSifRabDoKraj = "D"
        Dim BRab As BazaRabotnik
        BRab = New BazaRabotnik

        Dim MRab As MaskRabotnik
        MRab = New MaskRabotnik(BRab, AktMoznost)

        MRab.MdiParent = oForm
        MRab.Show()
        ' PoslForm receives a MaskRabotnik, the same type Rabotnici records. A caller cannot tell
        ' the two menu items apart from the returned window's type.
        PoslForm = MRab
    End Sub
    ''' <summary>
    ''' This is the target of "a-zadrski". The matching list is opened by PregZadrski with the name
    ''' "Zadrski".
    ''' </summary>
    Private Shared Sub Zadrski(ByVal AktMoznost As String)

        Dim BZad As BazaZadrski
        BZad = New BazaZadrski

        Dim MZad As MaskZadrski
        MZad = New MaskZadrski(BZad, AktMoznost)

        MZad.MdiParent = oForm
        MZad.Show()
        PoslForm = MZad
    End Sub
    ''' <summary>
    ''' This is the target of "a-opstini". PregOpstini opens the matching list with the name
    ''' "Opstini".
    ''' </summary>
    Private Shared Sub Opstini(ByVal AktMoznost As String)

        Dim BOps As BazaOpstini
        BOps = New BazaOpstini

        Dim MOps As MaskOpstini
        MOps = New MaskOpstini(BOps, AktMoznost)


        MOps.MdiParent = oForm
        MOps.Show()
        PoslForm = MOps
    End Sub
    ''' <summary>
    ''' This is the target of "a-programi". PregProgrami opens the matching list with the name
    ''' "Programi".
    ''' </summary>
    Private Shared Sub Programi(ByVal AktMoznost As String)

        Dim BPro As BazaProgrami
        BPro = New BazaProgrami

        Dim MPro As MaskProgrami
        MPro = New MaskProgrami(BPro, AktMoznost)

        MPro.MdiParent = oForm
        MPro.Show()
        PoslForm = MPro
    End Sub
    ''' <summary>
    ''' This is the target of "a-primateli". PregPrimateli opens the matching list with the name
    ''' "Primateli".
    ''' </summary>
    Private Shared Sub Primateli(ByVal AktMoznost As String)

        Dim BPri As BazaPrimateli
        BPri = New BazaPrimateli

        Dim MPri As MaskPrimateli
        MPri = New MaskPrimateli(BPri, AktMoznost)

        MPri.MdiParent = oForm
        MPri.Show()
        PoslForm = MPri
    End Sub
    ''' <summary>
    ''' This is the target of "a-podmes". It pairs BazaPodMes with MaskPodMes, which are different
    ''' types from the ObrPodMes opened by MesParam.
    ''' </summary>
    Private Shared Sub PodMes(ByVal AktMoznost As String)

        Dim BPM As BazaPodMes
        BPM = New BazaPodMes

        Dim MPM As MaskPodMes
        MPM = New MaskPodMes(BPM, AktMoznost)

        MPM.MdiParent = oForm
        MPM.Show()
        PoslForm = MPM
    End Sub
    ''' <summary>
    ''' This is the target of "a-podgod". BPM and MPM reuse the variable names from PodMes but hold
    ''' BazaPodGod and MaskPodGod.
    ''' </summary>
    Private Shared Sub PodGod(ByVal AktMoznost As String)

        Dim BPM As BazaPodGod
        BPM = New BazaPodGod

        Dim MPM As MaskPodGod
        MPM = New MaskPodGod(BPM, AktMoznost)

        MPM.MdiParent = oForm
        MPM.Show()
        PoslForm = MPM
    End Sub
    ''' <summary>
    ''' This is the target of "a-firmi". PregFirmi opens the matching list with the name "Firmi".
    ''' </summary>
    Private Shared Sub Firmi(ByVal AktMoznost As String)

        Dim BFirmi As BazaFirmi
        BFirmi = New BazaFirmi

        Dim MFirmi As MaskFirmi
        MFirmi = New MaskFirmi(BFirmi, AktMoznost)

        MFirmi.MdiParent = oForm
        MFirmi.Show()
        PoslForm = MFirmi
    End Sub
    ''' <summary>
    ''' This is the target of "a-nacpresz". The matching list is named "NacinPresmZ", not
    ''' "nacpresz".
    ''' </summary>
    Private Shared Sub NacinPresmZ(ByVal AktMoznost As String)

        Dim BNacPresZ As BazaNacinPresmZ
        BNacPresZ = New BazaNacinPresmZ

        Dim MNacPresZ As MaskNacinPresmZ
        MNacPresZ = New MaskNacinPresmZ(BNacPresZ, AktMoznost)

        MNacPresZ.MdiParent = oForm
        MNacPresZ.Show()
        PoslForm = MNacPresZ
    End Sub
    ''' <summary>
    ''' PodgBezParam is one report form shared by many lists. The first argument is the only thing
    ''' that differs between the helpers that use it; AktMoznost is passed through unchanged.
    ''' </summary>
    Private Shared Sub PregPodGod(ByVal AktMoznost As String)

        Dim PreglPodGod As PodgBezParam
        ' "PodGod" here matches the name of the mask helper PodGod. A new list built on
        ' PodgBezParam needs only a new name string, a helper and a case in MeniAkt.
        PreglPodGod = New PodgBezParam("PodGod", AktMoznost)
        PreglPodGod.MdiParent = oForm
        PreglPodGod.Show()
        PoslForm = PreglPodGod
    End Sub
    ''' <summary>
    ''' This is the target of "a-pregpodmes". The list name "PodMes" is passed unchanged to
    ''' PodgBezParam.
    ''' </summary>
    Private Shared Sub PregPodMes(ByVal AktMoznost As String)

        Dim PreglPodMes As PodgBezParam
        PreglPodMes = New PodgBezParam("PodMes", AktMoznost)
        PreglPodMes.MdiParent = oForm
        PreglPodMes.Show()
        PoslForm = PreglPodMes
    End Sub
    ''' <summary>
    ''' This is the target of "a-pregfirmi". It gives PodgBezParam the name "Firmi".
    ''' </summary>
    Private Shared Sub PregFirmi(ByVal AktMoznost As String)

        Dim PreglFirm As PodgBezParam
        PreglFirm = New PodgBezParam("Firmi", AktMoznost)
        PreglFirm.MdiParent = oForm
        PreglFirm.Show()
        PoslForm = PreglFirm
    End Sub
    ''' <summary>
    ''' This is the target of "a-pregprimateli". The variable name PreglPriem is reused by later
    ''' helpers for unrelated lists.
    ''' </summary>
    Private Shared Sub PregPrimateli(ByVal AktMoznost As String)

        Dim PreglPriem As PodgBezParam
        PreglPriem = New PodgBezParam("Primateli", AktMoznost)
        PreglPriem.MdiParent = oForm
        PreglPriem.Show()
        PoslForm = PreglPriem
    End Sub
    ''' <summary>
    ''' This is the target of "a-pregbanki". It gives PodgBezParam the name "Banki".
    ''' </summary>
    Private Shared Sub PregBanki(ByVal AktMoznost As String)

        Dim PreglBanki As PodgBezParam
        PreglBanki = New PodgBezParam("Banki", AktMoznost)
        PreglBanki.MdiParent = oForm
        PreglBanki.Show()
        PoslForm = PreglBanki
    End Sub
    ''' <summary>
    ''' This is the target of "a-pregopstini". The variable name PreglOps is reused by many later
    ''' helpers for other list names.
    ''' </summary>
    Private Shared Sub PregOpstini(ByVal AktMoznost As String)

        Dim PreglOps As PodgBezParam
        PreglOps = New PodgBezParam("Opstini", AktMoznost)
        PreglOps.MdiParent = oForm
        PreglOps.Show()
        PoslForm = PreglOps
    End Sub
    ''' <summary>
    ''' This is the target of "a-pregprogrami". It gives PodgBezParam the name "Programi".
    ''' </summary>
    Private Shared Sub PregProgrami(ByVal AktMoznost As String)

        Dim PreglPro As PodgBezParam
        PreglPro = New PodgBezParam("Programi", AktMoznost)
        PreglPro.MdiParent = oForm
        PreglPro.Show()
        PoslForm = PreglPro
    End Sub
    ''' <summary>
    ''' This is the target of "a-pregnacpresz". The name passed is "NacinPresmZ", the same as the
    ''' mask helper's name.
    ''' </summary>
    Private Shared Sub PregNacPresmZ(ByVal AktMoznost As String)

        Dim PreglNacPres As PodgBezParam
        PreglNacPres = New PodgBezParam("NacinPresmZ", AktMoznost)
        PreglNacPres.MdiParent = oForm
        PreglNacPres.Show()
        PoslForm = PreglNacPres
    End Sub
    ''' <summary>
    ''' This is the target of "a-pregzadrski". It gives PodgBezParam the name "Zadrski".
    ''' </summary>
    Private Shared Sub PregZadrski(ByVal AktMoznost As String)

        Dim PreglZad As PodgBezParam
        PreglZad = New PodgBezParam("Zadrski", AktMoznost)
        PreglZad.MdiParent = oForm
        PreglZad.Show()
        PoslForm = PreglZad
    End Sub
    ''' <summary>
    ''' This is the target of "a-pregzarab". The name passed is "Zarab", which matches BazaZarab and
    ''' MaskZarab rather than the helper name Zarabotki.
    ''' </summary>
    Private Shared Sub PregZarab(ByVal AktMoznost As String)


        Dim PreglZar As PodgBezParam
        PreglZar = New PodgBezParam("Zarab", AktMoznost)
        PreglZar.MdiParent = oForm
        PreglZar.Show()
        PoslForm = PreglZar
    End Sub

    ''' <summary>
    ''' This is the target of "a-pregkomint". It gives PodgBezParam the name "Komint".
    ''' </summary>
    Private Shared Sub PregKomint(ByVal AktMoznost As String)

        Dim PreglKo As PodgBezParam
        PreglKo = New PodgBezParam("Komint", AktMoznost)
        PreglKo.MdiParent = oForm
        PreglKo.Show()
        PoslForm = PreglKo
    End Sub

    ''' <summary>
    ''' This is the target of "a-preglstssprema". The list name passed is "StrSprema", so the key
    ''' and the name differ.
    ''' </summary>
    Private Shared Sub PregStrSprema(ByVal AktMoznost As String)

        Dim PreglOps As PodgBezParam
        PreglOps = New PodgBezParam("StrSprema", AktMoznost)
        PreglOps.MdiParent = oForm
        PreglOps.Show()
        PoslForm = PreglOps
    End Sub
    ''' <summary>
    ''' This is the target of "a-preglrabmesta". It gives PodgBezParam the name "RabMesta".
    ''' </summary>
    Private Shared Sub PregRabMesta(ByVal AktMoznost As String)

        Dim PreglOps As PodgBezParam
        PreglOps = New PodgBezParam("RabMesta", AktMoznost)
        PreglOps.MdiParent = oForm
        PreglOps.Show()
        PoslForm = PreglOps
    End Sub
    ''' <summary>
    ''' This is the target of "a-preglobraz". It gives PodgBezParam the name "Obrazovanie".
    ''' </summary>
    Private Shared Sub PregObrazovanie(ByVal AktMoznost As String)

        Dim PreglOps As PodgBezParam
        PreglOps = New PodgBezParam("Obrazovanie", AktMoznost)
        PreglOps.MdiParent = oForm
        PreglOps.Show()
        PoslForm = PreglOps
    End Sub
    ''' <summary>
    ''' This is the target of "a-preglobukivrab". Despite the shared variable name PreglOps, it
    ''' opens PodgObukiVrab, which takes only the key and no list name.
    ''' </summary>
    Private Shared Sub PregObukiVrab(ByVal AktMoznost As String)

        Dim PreglOps As PodgObukiVrab
        PreglOps = New PodgObukiVrab(AktMoznost)
        PreglOps.MdiParent = oForm
        PreglOps.Show()
        PoslForm = PreglOps
    End Sub
    ''' <summary>
    ''' This is the target of "a-preglstsrabmesta". It gives PodgBezParam the name "StsRabMesto".
    ''' </summary>
    Private Shared Sub PregStsRabMesto(ByVal AktMoznost As String)

        Dim PreglOps As PodgBezParam
        PreglOps = New PodgBezParam("StsRabMesto", AktMoznost)
        PreglOps.MdiParent = oForm
        PreglOps.Show()
        PoslForm = PreglOps
    End Sub
    ''' <summary>
    ''' This is the target of "a-pregltipres". It gives PodgBezParam the name "TipResenijaVrab".
    ''' </summary>
    Private Shared Sub PregTipResenijaVrab(ByVal AktMoznost As String)

        Dim PreglOps As PodgBezParam
        PreglOps = New PodgBezParam("TipResenijaVrab", AktMoznost)
        PreglOps.MdiParent = oForm
        PreglOps.Show()
        PoslForm = PreglOps
    End Sub
    ''' <summary>
    ''' This is the target of "a-preglzdravpregl". It opens its own PodgZdravPreglVrab form rather
    ''' than the shared list.
    ''' </summary>
    Private Shared Sub PregZdravPreglVrab(ByVal AktMoznost As String)

        Dim PreglOps As PodgZdravPreglVrab
        PreglOps = New PodgZdravPreglVrab(AktMoznost)
        PreglOps.MdiParent = oForm
        PreglOps.Show()
        PoslForm = PreglOps
    End Sub
    ''' <summary>
    ''' This is the target of "a-preglresvrab". It opens PodgPreglRes, which takes only the key.
    ''' </summary>
    Private Shared Sub PregResenijaVrab(ByVal AktMoznost As String)

        Dim PreglOps As PodgPreglRes
        PreglOps = New PodgPreglRes(AktMoznost)
        PreglOps.MdiParent = oForm
        PreglOps.Show()
        PoslForm = PreglOps
    End Sub
    ''' <summary>
    ''' Pattern shared by the Podg and Obr helpers: these forms take only the key, and no Baza
    ''' object is created here. Attaching to oForm and recording PoslForm last follow the same rules
    ''' as the Mask helpers.
    ''' </summary>
    Private Shared Sub SpisokBanka(ByVal AktMoznost As String)

        ' This is the target of "a-spisbanka". The type name podgSpisokBanka starts with a
        ' lower-case letter, and it must be written that way here.
        Dim SpiBanka As podgSpisokBanka
        SpiBanka = New podgSpisokBanka(AktMoznost)

        SpiBanka.MdiParent = oForm
        SpiBanka.Show()
        PoslForm = SpiBanka
    End Sub
    ''' <summary>
    ''' This is the target of "a-preglpersdanok". It opens PodgRekapPersDan with no KojIzv, unlike
    ''' RekapPersDan.
    ''' </summary>
    Private Shared Sub RekapPersDanok(ByVal AktMoznost As String)

        Dim RekapDP As PodgRekapPersDan
        RekapDP = New PodgRekapPersDan(AktMoznost)

        RekapDP.MdiParent = oForm
        RekapDP.Show()
        PoslForm = RekapDP
    End Sub
    ''' <summary>
    ''' This is the target of "a-ispllisti". RekapDP here holds a PodgIsplatnaLista; the variable
    ''' name is reused across unrelated report helpers.
    ''' </summary>
    Private Shared Sub PregIsplatnaLista(ByVal AktMoznost As String)

        Dim RekapDP As PodgIsplatnaLista
        RekapDP = New PodgIsplatnaLista(AktMoznost)

        RekapDP.MdiParent = oForm
        RekapDP.Show()
        PoslForm = RekapDP
    End Sub

    ''' <summary>
    ''' This is the target of "a-potvrdav". The helper and the form type share the name PodgPotvrda,
    ''' and inside it the name is used as the type.
    ''' </summary>
    Private Shared Sub PodgPotvrda(ByVal AktMoznost As String)

        Dim RekapDP As PodgPotvrda
        RekapDP = New PodgPotvrda(AktMoznost)

        RekapDP.MdiParent = oForm
        RekapDP.Show()
        PoslForm = RekapDP
    End Sub
    ''' <summary>
    ''' Uses PodgKartPlata with KojIzv "RPD". The value is set before Show, as in the PodgPreglKod
    ''' helpers.
    ''' </summary>
    Private Shared Sub RekapPersDan(ByVal AktMoznost As String)

        Dim RekapDP As PodgKartPlata
        ' PodgKartPlata is built from the key alone. The value "RPD" assigned next is the only
        ' thing this helper adds.
        RekapDP = New PodgKartPlata(AktMoznost)

        RekapDP.MdiParent = oForm
        RekapDP.KojIzv = "RPD"
        RekapDP.Show()
        PoslForm = RekapDP
    End Sub
    ''' <summary>
    ''' PodgPreglKod serves several menu items, and KojIzv tells them apart: "Kod" here, and
    ''' "VlIzl", "Prekuvremeno" and "Zadocneti" in later helpers. RekapSati also sets its own value.
    ''' KojIzv is set before Show so the form has its report kind when it first appears.
    ''' </summary>
    Private Shared Sub PreglKod(ByVal AktMoznost As String)

        Dim RekapDP As PodgPreglKod
        RekapDP = New PodgPreglKod(AktMoznost)

        ' MdiParent is set before KojIzv here. Both assignments still come before Show, as in the
        ' other PodgPreglKod helpers.
        RekapDP.MdiParent = oForm
        RekapDP.KojIzv = "Kod"
        RekapDP.Show()
        PoslForm = RekapDP
    End Sub
    ''' <summary>
    ''' Same form as PreglKod, with KojIzv "VlIzl".
    ''' </summary>
    Private Shared Sub PreglVlIzl(ByVal AktMoznost As String)

        Dim RekapDP As PodgPreglKod
        RekapDP = New PodgPreglKod(AktMoznost)

        RekapDP.MdiParent = oForm
        RekapDP.KojIzv = "VlIzl"
        RekapDP.Show()
        PoslForm = RekapDP
    End Sub
    ''' <summary>
    ''' This is the target of "a-zarabeden". It pairs BazaVnZarab with MaskVnZarab, unlike the
    ''' key-only form used by "a-zarabsite".
    ''' </summary>
    Private Shared Sub VnZarabEden(ByVal AktMoznost As String)

        Dim BVZar As BazaVnZarab
        BVZar = New BazaVnZarab

        Dim MVZar As MaskVnZarab
        MVZar = New MaskVnZarab(BVZar, AktMoznost)

        MVZar.MdiParent = oForm
        MVZar.Show()
        PoslForm = MVZar
    End Sub
    ''' <summary>
    ''' This is the target of "a-zarabsite". No Baza object is created, and the window is built from
    ''' the key alone.
    ''' </summary>
    Private Shared Sub VnZarabSite(ByVal AktMoznost As String)

        Dim MVZar As ObrVnZarSiteRab
        MVZar = New ObrVnZarSiteRab(AktMoznost)

        MVZar.MdiParent = oForm
        MVZar.Show()
        PoslForm = MVZar
    End Sub
    ''' <summary>
    ''' This is the target of "a-zadrzsite". MVZar holds an ObrVnZadrSiteRab here, not an earnings
    ''' form.
    ''' </summary>
    Private Shared Sub VnZadrzSite(ByVal AktMoznost As String)


        Dim MVZar As ObrVnZadrSiteRab
        MVZar = New ObrVnZadrSiteRab(AktMoznost)

        MVZar.MdiParent = oForm
        MVZar.Show()
        PoslForm = MVZar
    End Sub
    ''' <summary>
    ''' This is the target of "a-mesparam". ObrPodMes takes only the key.
    ''' </summary>
    Private Shared Sub MesParam(ByVal AktMoznost As String)

        Dim ObrPod As ObrPodMes
        ObrPod = New ObrPodMes(AktMoznost)

        ObrPod.MdiParent = oForm
        ObrPod.Show()
        PoslForm = ObrPod
    End Sub
    ''' <summary>
    ''' Delegates to modPrv.LogOffOn. No window is opened here, so PoslForm stays Nothing.
    ''' </summary>
    Private Shared Sub LogOffOn(ByVal AktMoznost As String)
        ' The key is not passed on. It has already served its only purpose here, the rights check
        ' in MeniAkt.
        modPrv.LogOffOn()
    End Sub
    ''' <summary>
    ''' This is the target of "a-zarab". The list counterpart uses the name "Zarab".
    ''' </summary>
    Private Shared Sub Zarabotki(ByVal AktMoznost As String)

        Dim BZar As BazaZarab
        BZar = New BazaZarab

        Dim MZar As MaskZarab
        MZar = New MaskZarab(BZar, AktMoznost)

        MZar.MdiParent = oForm
        MZar.Show()
        PoslForm = MZar
    End Sub
    ''' <summary>
    ''' This is the target of "a-prisutnost". BEvSati and MEvSati hold BazaEvPrisutnost and
    ''' MaskEvPrisutnost.
    ''' </summary>
    Private Shared Sub EvPrisutnost(ByVal AktMoznost As String)

        Dim BEvSati As BazaEvPrisutnost
        BEvSati = New BazaEvPrisutnost

        Dim MEvSati As MaskEvPrisutnost
        MEvSati = New MaskEvPrisutnost(BEvSati, AktMoznost)

        MEvSati.MdiParent = oForm
        MEvSati.Show()
        PoslForm = MEvSati
    End Sub
    ''' <summary>
    ''' This is the target of "a-vlizl". It pairs BazaVlezIzlezRab with MaskVlIzlRab; the two type
    ''' names are not built from the same word.
    ''' </summary>
    Private Shared Sub VlIzl(ByVal AktMoznost As String)

        Dim BVlIzlRab As BazaVlezIzlezRab
        BVlIzlRab = New BazaVlezIzlezRab

        Dim MVlIzlRab As MaskVlIzlRab
        MVlIzlRab = New MaskVlIzlRab(BVlIzlRab, AktMoznost)

        MVlIzlRab.MdiParent = oForm
        MVlIzlRab.Show()
        PoslForm = MVlIzlRab
    End Sub
    ''' <summary>
    ''' This is the target of "a-popravivlizl". The variable MVlIzlRab holds the key-only
    ''' ObrPopraviVlIzl, not a mask.
    ''' </summary>
    Private Shared Sub PopraviVlIzl(ByVal AktMoznost As String)


        Dim MVlIzlRab As ObrPopraviVlIzl
        MVlIzlRab = New ObrPopraviVlIzl(AktMoznost)

        MVlIzlRab.MdiParent = oForm
        MVlIzlRab.Show()
        PoslForm = MVlIzlRab
    End Sub
    ''' <summary>
    ''' This is the target of "a-rabkalendar". The variables keep the VlIzl names but hold
    ''' BazaRabKalendar and MaskRabKalendar.
    ''' </summary>
    Private Shared Sub RabKalendar(ByVal AktMoznost As String)

        Dim BVlIzlRab As BazaRabKalendar
        BVlIzlRab = New BazaRabKalendar

        Dim MVlIzlRab As MaskRabKalendar
        MVlIzlRab = New MaskRabKalendar(BVlIzlRab, AktMoznost)

        MVlIzlRab.MdiParent = oForm
        MVlIzlRab.Show()
        PoslForm = MVlIzlRab
    End Sub
    ''' <summary>
    ''' This is the target of "a-plata". ObrPriprPodMesec holds an ObrPresmPlata here.
    ''' </summary>
    Private Shared Sub Plata(ByVal AktMoznost As String)


        Dim ObrPriprPodMesec As ObrPresmPlata
        ObrPriprPodMesec = New ObrPresmPlata(AktMoznost)

        ObrPriprPodMesec.MdiParent = oForm
        ObrPriprPodMesec.Show()
        PoslForm = ObrPriprPodMesec
    End Sub
    ''' <summary>
    ''' This is the target of "a-mppp". The helper name is all lower case, as written in the case
    ''' that calls it.
    ''' </summary>
    Private Shared Sub mppp(ByVal AktMoznost As String)


        Dim ObrPriprPodMesec As ObrPriprPodMPPP
        ObrPriprPodMesec = New ObrPriprPodMPPP(AktMoznost)

        ObrPriprPodMesec.MdiParent = oForm
        ObrPriprPodMesec.Show()
        PoslForm = ObrPriprPodMesec
    End Sub
    ''' <summary>
    ''' This is the target of "a-promstaz". It pairs BazaStaz with MaskStaz.
    ''' </summary>
    Private Shared Sub EvidStaz(ByVal AktMoznost As String)

        Dim BStaz As BazaStaz
        BStaz = New BazaStaz

        Dim MStaz As MaskStaz
        MStaz = New MaskStaz(BStaz, AktMoznost)

        MStaz.MdiParent = oForm
        MStaz.Show()
        PoslForm = MStaz
    End Sub
    ''' <summary>
    ''' This is the target of "a-strsprema". The list counterpart is reached through
    ''' "a-preglstssprema".
    ''' </summary>
    Private Shared Sub StrSprema(ByVal AktMoznost As String)

        Dim BStrSprema As BazaStrSprema
        BStrSprema = New BazaStrSprema

        Dim MStrSprema As MaskStrSprema
        MStrSprema = New MaskStrSprema(BStrSprema, AktMoznost)

        MStrSprema.MdiParent = oForm
        MStrSprema.Show()
        PoslForm = MStrSprema
    End Sub
    ''' <summary>
    ''' This is the target of "a-rabmesta". It pairs the singular BazaRabMesto with the plural
    ''' MaskRabMesta.
    ''' </summary>
    Private Shared Sub RabMesta(ByVal AktMoznost As String)

        Dim BRabMesta As BazaRabMesto
        BRabMesta = New BazaRabMesto

        Dim MRabMesto As MaskRabMesta
        MRabMesto = New MaskRabMesta(BRabMesta, AktMoznost)

        MRabMesto.MdiParent = oForm
        MRabMesto.Show()
        PoslForm = MRabMesto
    End Sub
    ''' <summary>
    ''' This is the target of "a-orged". It pairs BazaOrgEd with MaskOrgEd.
    ''' </summary>
    Private Shared Sub OrgEd(ByVal AktMoznost As String)

        Dim BOrgEd As BazaOrgEd
        BOrgEd = New BazaOrgEd

        Dim MOrgEd As MaskOrgEd
        MOrgEd = New MaskOrgEd(BOrgEd, AktMoznost)

        MOrgEd.MdiParent = oForm
        MOrgEd.Show()
        PoslForm = MOrgEd
    End Sub
    ''' <summary>
    ''' This is the target of "a-obrazovanie". The mask type is MaskOrazovanie, spelled as it
    ''' stands.
    ''' </summary>
    Private Shared Sub Obrazovanie(ByVal AktMoznost As String)

        Dim BObraz As BazaObrazovanie
        BObraz = New BazaObrazovanie

        Dim MObraz As MaskOrazovanie
        MObraz = New MaskOrazovanie(BObraz, AktMoznost)

        MObraz.MdiParent = oForm
        MObraz.Show()
        PoslForm = MObraz
    End Sub
    ''' <summary>
    ''' This is the target of "a-stsrabmesto". It pairs BazaStsRabMesto with MaskStsRabMesto.
    ''' </summary>
    Private Shared Sub StsRabMesto(ByVal AktMoznost As String)

        Dim BStsRabMesto As BazaStsRabMesto
        BStsRabMesto = New BazaStsRabMesto

        Dim MStsRabMesto As MaskStsRabMesto
        MStsRabMesto = New MaskStsRabMesto(BStsRabMesto, AktMoznost)

        MStsRabMesto.MdiParent = oForm
        MStsRabMesto.Show()
        PoslForm = MStsRabMesto
    End Sub
    ''' <summary>
    ''' This is the target of "a-tipreseniavrab". The key spelling differs from the type names
    ''' BazaTipResenijaVrab and MaskTipResenijaVrab.
    ''' </summary>
    Private Shared Sub TipResVrab(ByVal AktMoznost As String)

        Dim BTipResVrab As BazaTipResenijaVrab
        BTipResVrab = New BazaTipResenijaVrab

        Dim MTipResVrab As MaskTipResenijaVrab
        MTipResVrab = New MaskTipResenijaVrab(BTipResVrab, AktMoznost)

        MTipResVrab.MdiParent = oForm
        MTipResVrab.Show()
        PoslForm = MTipResVrab
    End Sub
    ''' <summary>
    ''' This is the target of "a-zdravpreglvrab". It pairs BazaZdravPreglVrab with
    ''' MaskZdravPreglVrab.
    ''' </summary>
    Private Shared Sub ZdravPreglVrab(ByVal AktMoznost As String)

        Dim BZdravPreglVrab As BazaZdravPreglVrab
        BZdravPreglVrab = New BazaZdravPreglVrab

        Dim MZdravPreglVrab As MaskZdravPreglVrab
        MZdravPreglVrab = New MaskZdravPreglVrab(BZdravPreglVrab, AktMoznost)

        MZdravPreglVrab.MdiParent = oForm
        MZdravPreglVrab.Show()
        PoslForm = MZdravPreglVrab
    End Sub
    ''' <summary>
    ''' This is the target of "a-obukivrab". It pairs BazaObukiVrab with MaskObukiVrab.
    ''' </summary>
    Private Shared Sub ObukiVrab(ByVal AktMoznost As String)

        Dim BObukiVrab As BazaObukiVrab
        BObukiVrab = New BazaObukiVrab

        Dim MObukiVrab As MaskObukiVrab
        MObukiVrab = New MaskObukiVrab(BObukiVrab, AktMoznost)

        MObukiVrab.MdiParent = oForm
        MObukiVrab.Show()
        PoslForm = MObukiVrab
    End Sub
    ''' <summary>
    ''' This is the target of "a-resenijavrab". It pairs BazaResenijaVrab with MaskResenijaVrab.
    ''' </summary>
    Private Shared Sub ResenijaVrab(ByVal AktMoznost As String)

        Dim BResenija As BazaResenijaVrab
        BResenija = New BazaResenijaVrab

        Dim MResenija As MaskResenijaVrab
        MResenija = New MaskResenijaVrab(BResenija, AktMoznost)

        MResenija.MdiParent = oForm
        MResenija.Show()
        PoslForm = MResenija
    End Sub
    ''' <summary>
    ''' Opened for "a-zardzeden" when the "vnzadr3" parameter is anything other than "D".
    ''' </summary>
    Private Shared Sub VnZadr(ByVal AktMoznost As String)

        Dim BVZadr As BazaVnZadr
        BVZadr = New BazaVnZadr

        Dim MVZadr As MaskVnZadr
        ' MaskVnZadr and BazaVnZadr are separate types from the VnZadr3 pair, so the two variants
        ' share no object created here.
        MVZadr = New MaskVnZadr(BVZadr, AktMoznost)

        MVZadr.MdiParent = oForm
        MVZadr.Show()
        PoslForm = MVZadr
    End Sub
    ''' <summary>
    ''' This is the target of "a-konfigizm". The helper has the same name as the form type it
    ''' creates, and inside it the name is used as the type.
    ''' </summary>
    Private Shared Sub ObrKonfigIzm(ByVal AktMoznost As String)

        Dim ObrKI As ObrKonfigIzm
        ObrKI = New ObrKonfigIzm(AktMoznost)

        ObrKI.MdiParent = oForm
        ObrKI.Show()
        PoslForm = ObrKI
    End Sub
    ''' <summary>
    ''' This is the target of "a-backupbaza". MeniAkt returns once the form is shown, without
    ''' waiting for any backup.
    ''' </summary>
    Private Shared Sub BackupBaza(ByVal AktMoznost As String)

        Dim ObrBB As ObrBackupBaza
        ObrBB = New ObrBackupBaza(AktMoznost)

        ObrBB.MdiParent = oForm
        ObrBB.Show()
        PoslForm = ObrBB
    End Sub
    ''' <summary>
    ''' Modal options dialog. PoslForm stays Nothing.
    ''' </summary>
    Private Shared Sub TekOpc()

        ' A new PromTekOpcii is built on every choice. ShowDialog keeps MeniAkt waiting until the
        ' user closes it.
        Dim PromTO As PromTekOpcii
        PromTO = New PromTekOpcii()
        PromTO.ShowDialog()
    End Sub
    ''' <summary>
    ''' This is the target of "a-site1sif". ObrPolniSite1Sif takes only the key.
    ''' </summary>
    Private Shared Sub PolniSite1Sif(ByVal AktMoznost As String)

        Dim ObrSi As ObrPolniSite1Sif
        ObrSi = New ObrPolniSite1Sif(AktMoznost)

        ObrSi.MdiParent = oForm
        ObrSi.Show()
        PoslForm = ObrSi
    End Sub
    ''' <summary>
    ''' This is the target of "a-truncatelog". ObrTruncateLog takes only the key.
    ''' </summary>
    Private Shared Sub TruncateLog(ByVal AktMoznost As String)

        Dim ObrSi As ObrTruncateLog
        ObrSi = New ObrTruncateLog(AktMoznost)

        ObrSi.MdiParent = oForm
        ObrSi.Show()
        PoslForm = ObrSi
    End Sub
    ''' <summary>
    ''' This is the target of "a-pregrabotnik". PodgRabotnik is a report form, while "a-rabotnici"
    ''' opens the editing mask.
    ''' </summary>
    Private Shared Sub PreglRabotnik(ByVal AktMoznost As String)

        Dim PreglRab As PodgRabotnik
        PreglRab = New PodgRabotnik(AktMoznost)

        PreglRab.MdiParent = oForm
        PreglRab.Show()
        PoslForm = PreglRab
    End Sub

    ''' <summary>
    ''' This is the target of "a-avansisite". The form is built from the key alone.
    ''' </summary>
    Private Shared Sub VnAvansiSite(ByVal AktMoznost As String)

        Dim MVZar As ObrVnAvansiSiteRab
        MVZar = New ObrVnAvansiSiteRab(AktMoznost)

        MVZar.MdiParent = oForm
        MVZar.Show()
        PoslForm = MVZar
    End Sub

    ''' <summary>
    ''' This is the target of "a-avansieden". BazaAvansi pairs with MaskVnAvansi; the type names are
    ''' not built from the same word.
    ''' </summary>
    Private Shared Sub VnAvansiEden(ByVal AktMoznost As String)

        Dim BAvansi As BazaAvansi
        BAvansi = New BazaAvansi

        Dim MAvansi As MaskVnAvansi
        MAvansi = New MaskVnAvansi(BAvansi, AktMoznost)

        MAvansi.MdiParent = oForm
        MAvansi.Show()
        PoslForm = MAvansi
    End Sub

    ''' <summary>
    ''' This is the target of "a-mpinavans". ObrPriprPodMpinAvans takes only the key.
    ''' </summary>
    Private Shared Sub mpinAvans(ByVal AktMoznost As String)
        Dim ObrPriprPodMesec As ObrPriprPodMpinAvans
        ObrPriprPodMesec = New ObrPriprPodMpinAvans(AktMoznost)

        ObrPriprPodMesec.MdiParent = oForm
        ObrPriprPodMesec.Show()
        PoslForm = ObrPriprPodMesec
    End Sub
    ''' <summary>
    ''' This is the target of "a-pddgi". The type obrPriprPodPDDGI starts with a lower-case letter.
    ''' </summary>
    Private Shared Sub PDDGI(ByVal AktMoznost As String)


        Dim ObrPriprPodMesec As obrPriprPodPDDGI
        ObrPriprPodMesec = New obrPriprPodPDDGI(AktMoznost)

        ObrPriprPodMesec.MdiParent = oForm
        ObrPriprPodMesec.Show()
        PoslForm = ObrPriprPodMesec
    End Sub
    ''' <summary>
    ''' This is the target of "a-rekapzadrs". PreglRekapZadrskiOe below opens a separate type,
    ''' PodgRekapZadrskiOe.
    ''' </summary>
    Private Shared Sub PreglRekapZadrski(ByVal AktMoznost As String)

        Dim RekapDP As PodgRekapZadrski
        RekapDP = New PodgRekapZadrski(AktMoznost)

        RekapDP.MdiParent = oForm
        RekapDP.Show()
        PoslForm = RekapDP
    End Sub

    ''' <summary>
    ''' This is the target of the mixed-case key "a-pregzadrOe".
    ''' </summary>
    Private Shared Sub PreglRekapZadrskiOe(ByVal AktMoznost As String)

        Dim RekapDP As PodgRekapZadrskiOe
        RekapDP = New PodgRekapZadrskiOe(AktMoznost)

        RekapDP.MdiParent = oForm
        RekapDP.Show()
        PoslForm = RekapDP
    End Sub

    ''' <summary>
    ''' This is the target of "a-rekapplata". It opens PodgRekapPlata from the key alone.
    ''' </summary>
    Private Shared Sub PreglRekapPlata(ByVal AktMoznost As String)

        Dim RekapDP As PodgRekapPlata
        RekapDP = New PodgRekapPlata(AktMoznost)

        RekapDP.MdiParent = oForm
        RekapDP.Show()
        PoslForm = RekapDP
    End Sub
    ''' <summary>
    ''' This is the target of "a-spisokfzo". It opens PodgSpisokFZO.
    ''' </summary>
    Private Shared Sub PreglSpisokFZO(ByVal AktMoznost As String)

        Dim RekapDP As PodgSpisokFZO
        RekapDP = New PodgSpisokFZO(AktMoznost)

        RekapDP.MdiParent = oForm
        RekapDP.Show()
        PoslForm = RekapDP
    End Sub
    ''' <summary>
    ''' This is the target of "a-vndrisplati". It pairs BazaVnDrIsplatiDat with MaskVnDrIsplatiDat.
    ''' </summary>
    Private Shared Sub VnDrIsplati(ByVal AktMoznost As String)

        Dim BVDrIzp As BazaVnDrIsplatiDat
        BVDrIzp = New BazaVnDrIsplatiDat

        Dim MVDrIzp As MaskVnDrIsplatiDat
        MVDrIzp = New MaskVnDrIsplatiDat(BVDrIzp, AktMoznost)

        MVDrIzp.MdiParent = oForm
        MVDrIzp.Show()
        PoslForm = MVDrIzp
    End Sub

    ''' <summary>
    ''' This is the target of "a-isplati". The variable names are copied from VnDrIsplati but hold
    ''' BazaIsplati and MaskIsplati.
    ''' </summary>
    Private Shared Sub Isplati(ByVal AktMoznost As String)

        Dim BVDrIzp As BazaIsplati
        BVDrIzp = New BazaIsplati

        Dim MVDrIzp As MaskIsplati
        MVDrIzp = New MaskIsplati(BVDrIzp, AktMoznost)

        MVDrIzp.MdiParent = oForm
        MVDrIzp.Show()
        PoslForm = MVDrIzp
    End Sub

    ''' <summary>
    ''' This is the target of "a-rekapavansi". It opens PodgRekapAvansi.
    ''' </summary>
    Private Shared Sub PreglRekapAvansi(ByVal AktMoznost As String)

        Dim RekapDP As PodgRekapAvansi
        RekapDP = New PodgRekapAvansi(AktMoznost)

        RekapDP.MdiParent = oForm
        RekapDP.Show()
        PoslForm = RekapDP
    End Sub

    ''' <summary>
    ''' This is the target of "a-vndrisplatisite". It is the key-only counterpart of the mask opened
    ''' by "a-vndrisplati".
    ''' </summary>
    Private Shared Sub VnDrIsplatiSite(ByVal AktMoznost As String)

        Dim MVZar As ObrVnDrIsplatiSiteRab
        MVZar = New ObrVnDrIsplatiSiteRab(AktMoznost)

        MVZar.MdiParent = oForm
        MVZar.Show()
        PoslForm = MVZar
    End Sub

    ''' <summary>
    ''' This is the target of "a-rekapdrisplati". It opens PodgRekapDrIsplati.
    ''' </summary>
    Private Shared Sub PreglRekapDrIsplati(ByVal AktMoznost As String)

        Dim RekapDP As PodgRekapDrIsplati
        RekapDP = New PodgRekapDrIsplati(AktMoznost)

        RekapDP.MdiParent = oForm
        RekapDP.Show()
        PoslForm = RekapDP
    End Sub
    ''' <summary>
    ''' This is the target of "a-vnavansipresmzadr". The type is ObrVnAvanPesmZadr, spelled as it
    ''' stands.
    ''' </summary>
    Private Shared Sub VnAvansiPresmZadr(ByVal AktMoznost As String)
        Dim MVZar As ObrVnAvanPesmZadr
        MVZar = New ObrVnAvanPesmZadr(AktMoznost)

        MVZar.MdiParent = oForm
        MVZar.Show()
        PoslForm = MVZar
    End Sub
    ''' <summary>
    ''' This is the target of "a-izvkadrovo". It opens PodgPreglKadrovo.
    ''' </summary>
    Private Shared Sub PreglKadrovo(ByVal AktMoznost As String)

        Dim RekapDP As PodgPreglKadrovo
        RekapDP = New PodgPreglKadrovo(AktMoznost)

        RekapDP.MdiParent = oForm
        RekapDP.Show()
        PoslForm = RekapDP
    End Sub

    ''' <summary>
    ''' This is the target of "a-oprema". The list counterpart is PregOprema, which uses the name
    ''' "Oprema".
    ''' </summary>
    Private Shared Sub Oprema(ByVal AktMoznost As String)

        Dim BOpr As BazaOprema
        BOpr = New BazaOprema

        Dim MOpr As MaskOprema
        MOpr = New MaskOprema(BOpr, AktMoznost)

        MOpr.MdiParent = oForm
        MOpr.Show()
        PoslForm = MOpr
    End Sub
    ''' <summary>
    ''' This is the target of "a-rabzadolzoprema". The report counterpart is PodgRabZadolzOprema.
    ''' </summary>
    Private Shared Sub RabZadolzOprema(ByVal AktMoznost As String)

        Dim BRabZadOpr As BazaRabZadolzOprema
        BRabZadOpr = New BazaRabZadolzOprema

        Dim MRabZadOpr As MaskRabZadolzOprema
        MRabZadOpr = New MaskRabZadolzOprema(BRabZadOpr, AktMoznost)

        MRabZadOpr.MdiParent = oForm
        MRabZadOpr.Show()
        PoslForm = MRabZadOpr
    End Sub
    ''' <summary>
    ''' This is the target of "a-clensemejstvo". The report counterpart is PregClenSemejstvo.
    ''' </summary>
    Private Shared Sub ClenSemejstvo(ByVal AktMoznost As String)

        Dim BClen As BazaClenSemejstvo
        BClen = New BazaClenSemejstvo

        Dim MClen As MaskClenSemejstvo
        MClen = New MaskClenSemejstvo(BClen, AktMoznost)

        MClen.MdiParent = oForm
        MClen.Show()
        PoslForm = MClen
    End Sub


    ''' <summary>
    ''' This is the target of "a-podgrabzadolzoprema". The helper and the form type share the name
    ''' PodgRabZadolzOprema.
    ''' </summary>
    Private Shared Sub PodgRabZadolzOprema(ByVal AktMoznost As String)

        Dim MRabZadOpr As PodgRabZadolzOprema
        MRabZadOpr = New PodgRabZadolzOprema(AktMoznost)

        MRabZadOpr.MdiParent = oForm
        MRabZadOpr.Show()
        PoslForm = MRabZadOpr
    End Sub
    ''' <summary>
    ''' This is the target of "a-pregoprema". It is the only equipment entry that uses the shared
    ''' PodgBezParam list.
    ''' </summary>
    Private Shared Sub PregOprema(ByVal AktMoznost As String)
        Dim PreglPriem As PodgBezParam
        PreglPriem = New PodgBezParam("Oprema", AktMoznost)
        PreglPriem.MdiParent = oForm
        PreglPriem.Show()
        PoslForm = PreglPriem
    End Sub
    ''' <summary>
    ''' This is the target of "a-pregclenovi". It opens PodgClenSemejstvo, not the shared list.
    ''' </summary>
    Private Shared Sub PregClenSemejstvo(ByVal AktMoznost As String)

        Dim PreglClen As PodgClenSemejstvo
        PreglClen = New PodgClenSemejstvo(AktMoznost)
        PreglClen.MdiParent = oForm
        PreglClen.Show()
        PoslForm = PreglClen
    End Sub
    ''' <summary>
    ''' This is the target of "a-pregorged". The name passed is "OrgEd", with a capital E, while the
    ''' key is all lower case.
    ''' </summary>
    Private Shared Sub PregOrged(ByVal AktMoznost As String)

        Dim PreglOrged As PodgBezParam
        PreglOrged = New PodgBezParam("OrgEd", AktMoznost)
        PreglOrged.MdiParent = oForm
        PreglOrged.Show()
        PoslForm = PreglOrged
    End Sub
    ''' <summary>
    ''' This is the target of "a-dosievrab". It opens PodgDosieVraboten.
    ''' </summary>
    Private Shared Sub PodgDosieVrab(ByVal AktMoznost As String)

        Dim PodgDosV As PodgDosieVraboten
        PodgDosV = New PodgDosieVraboten(AktMoznost)

        PodgDosV.MdiParent = oForm
        PodgDosV.Show()
        PoslForm = PodgDosV
    End Sub
    ''' <summary>
    ''' This is the target of "a-spiszarab". PodgSOZ is reused as a variable name by several report
    ''' helpers that follow.
    ''' </summary>
    Private Shared Sub PodgSpisokZarab(ByVal AktMoznost As String)


        Dim PodgSOZ As PodgSpisokOdrZarabotki
        PodgSOZ = New PodgSpisokOdrZarabotki(AktMoznost)

        PodgSOZ.MdiParent = oForm
        PodgSOZ.Show()
        PoslForm = PodgSOZ
    End Sub
    ''' <summary>
    ''' This is the target of "a-kartzadrs". Here PodgSOZ holds a PodgKarticaZadrska.
    ''' </summary>
    Private Shared Sub PodgKartZadr(ByVal AktMoznost As String)


        Dim PodgSOZ As PodgKarticaZadrska
        PodgSOZ = New PodgKarticaZadrska(AktMoznost)

        PodgSOZ.MdiParent = oForm
        PodgSOZ.Show()
        PoslForm = PodgSOZ
    End Sub
    ''' <summary>
    ''' This is the target of "a-primrab". It opens PodgPrimanjaVraboten.
    ''' </summary>
    Private Shared Sub PogdPrimVrab(ByVal AktMoznost As String)


        Dim PodgSOZ As PodgPrimanjaVraboten
        PodgSOZ = New PodgPrimanjaVraboten(AktMoznost)

        PodgSOZ.MdiParent = oForm
        PodgSOZ.Show()
        PoslForm = PodgSOZ
    End Sub
    ''' <summary>
    ''' This is the target of "a-konfkolkartvrab". The helper name starts with a lower-case letter,
    ''' and the case in MeniAkt calls it that way.
    ''' </summary>
    Private Shared Sub konfKolKartVrab(ByVal AktMoznost As String)

        Dim BKonfKolKartVrab As BazaKonfKolKartVrab
        BKonfKolKartVrab = New BazaKonfKolKartVrab

        Dim MKonfKolKartVrab As MaskKonfKolKartVrab
        MKonfKolKartVrab = New MaskKonfKolKartVrab(BKonfKolKartVrab, AktMoznost)

        MKonfKolKartVrab.MdiParent = oForm
        MKonfKolKartVrab.Show()
        PoslForm = MKonfKolKartVrab
    End Sub
    ''' <summary>
    ''' This is the target of "a-kartvrab". It opens PodgKartVrab.
    ''' </summary>
    Private Shared Sub KartVrab(ByVal AktMoznost As String)

        Dim PodgSOZ As PodgKartVrab
        PodgSOZ = New PodgKartVrab(AktMoznost)

        PodgSOZ.MdiParent = oForm
        PodgSOZ.Show()
        PoslForm = PodgSOZ
    End Sub
    ''' <summary>
    ''' This is the target of "a-statizv". It opens PodgStatIzv.
    ''' </summary>
    Private Shared Sub StatIzv(ByVal AktMoznost As String)

        Dim PodgSOZ As PodgStatIzv
        PodgSOZ = New PodgStatIzv(AktMoznost)

        PodgSOZ.MdiParent = oForm
        PodgSOZ.Show()
        PoslForm = PodgSOZ
    End Sub
    ''' <summary>
    ''' This is the target of "a-prijavapddgi". It opens PodgGodPrijava, not the PDDGI preparation
    ''' form.
    ''' </summary>
    Private Shared Sub GodPrijava(ByVal AktMoznost As String)

        Dim PodgSOZ As PodgGodPrijava
        PodgSOZ = New PodgGodPrijava(AktMoznost)

        PodgSOZ.MdiParent = oForm
        PodgSOZ.Show()
        PoslForm = PodgSOZ
    End Sub

    ''' <summary>
    ''' This is the target of "a-kritevalrab". It pairs BazaKritEvalRab with MaskKritEvalRab.
    ''' </summary>
    Private Shared Sub KritEvalRab(ByVal AktMoznost As String)

        Dim BKEval As BazaKritEvalRab
        BKEval = New BazaKritEvalRab

        Dim MKEval As MaskKritEvalRab
        MKEval = New MaskKritEvalRab(BKEval, AktMoznost)

        MKEval.MdiParent = oForm
        MKEval.Show()
        PoslForm = MKEval
    End Sub
    ''' <summary>
    ''' This is the target of "a-pregkritevalrab". It gives PodgBezParam the name "KritEvalRab".
    ''' </summary>
    Private Shared Sub PregKritEvalRab(ByVal AktMoznost As String)

        Dim PreglPriem As PodgBezParam
        PreglPriem = New PodgBezParam("KritEvalRab", AktMoznost)
        PreglPriem.MdiParent = oForm
        PreglPriem.Show()
        PoslForm = PreglPriem
    End Sub
    ''' <summary>
    ''' This is the target of "a-evalrabot". The variable names come from KritEvalRab but hold
    ''' BazaEvalRabot and MaskEvalRabot.
    ''' </summary>
    Private Shared Sub EvalRabot(ByVal AktMoznost As String)

        Dim BKEval As BazaEvalRabot
        BKEval = New BazaEvalRabot

        Dim MKEval As MaskEvalRabot
        MKEval = New MaskEvalRabot(BKEval, AktMoznost)

        MKEval.MdiParent = oForm
        MKEval.Show()
        PoslForm = MKEval
    End Sub
    ''' <summary>
    ''' This is the target of "a-podgevalrabot". It opens PodgEvalRabot.
    ''' </summary>
    Private Shared Sub PreglEvalRabot(ByVal AktMoznost As String)


        Dim PreglPriem As PodgEvalRabot
        PreglPriem = New PodgEvalRabot(AktMoznost)
        PreglPriem.MdiParent = oForm
        PreglPriem.Show()
        PoslForm = PreglPriem
    End Sub
    ''' <summary>
    ''' This is the target of "a-preglvnzadr". It opens a single PodgPreglVnZadr whichever input
    ''' mask "a-zardzeden" selects.
    ''' </summary>
    Private Shared Sub PreglVnZadr(ByVal AktMoznost As String)

        Dim PreglVZ As PodgPreglVnZadr
        PreglVZ = New PodgPreglVnZadr(AktMoznost)
        PreglVZ.MdiParent = oForm
        PreglVZ.Show()
        PoslForm = PreglVZ
    End Sub

    ''' <summary>
    ''' This is the target of "a-obrazecnp". It opens PodgObrazecNP.
    ''' </summary>
    Private Shared Sub ObrazecNP(ByVal AktMoznost As String)

        Dim PreglPriem As PodgObrazecNP
        PreglPriem = New PodgObrazecNP(AktMoznost)
        PreglPriem.MdiParent = oForm
        PreglPriem.Show()
        PoslForm = PreglPriem
    End Sub
    ''' <summary>
    ''' This is the target of "a-vndatisp". ObrPriprPodMesec holds an ObrVnDatumIsp here.
    ''' </summary>
    Private Shared Sub DatumIsplata(ByVal AktMoznost As String)


        Dim ObrPriprPodMesec As ObrVnDatumIsp
        ObrPriprPodMesec = New ObrVnDatumIsp(AktMoznost)

        ObrPriprPodMesec.MdiParent = oForm
        ObrPriprPodMesec.Show()
        PoslForm = ObrPriprPodMesec
    End Sub
    ''' <summary>
    ''' This is the target of "a-evpotrabot". It pairs BazaEvPotRabot with MaskEvPotRabot.
    ''' </summary>
    Private Shared Sub EvPotRabot(ByVal AktMoznost As String)


        Dim BEvPotRabot As BazaEvPotRabot
        BEvPotRabot = New BazaEvPotRabot

        Dim MEvPotRabot As MaskEvPotRabot
        MEvPotRabot = New MaskEvPotRabot(BEvPotRabot, AktMoznost)

        MEvPotRabot.MdiParent = oForm
        MEvPotRabot.Show()
        PoslForm = MEvPotRabot
    End Sub
    ''' <summary>
    ''' This is the target of "a-pregdogvrab". It opens PodgPreglDogVrab.
    ''' </summary>
    Private Shared Sub PreglDogVrab(ByVal AktMoznost As String)


        Dim PreglDV As PodgPreglDogVrab
        PreglDV = New PodgPreglDogVrab(AktMoznost)
        PreglDV.MdiParent = oForm
        PreglDV.Show()
        PoslForm = PreglDV
    End Sub
    ''' <summary>
    ''' This is the target of "a-pregevpotrabot". It opens PodgEvPotRabot.
    ''' </summary>
    Private Shared Sub PreglEvPotRabot(ByVal AktMoznost As String)


        Dim PreglEPR As PodgEvPotRabot
        PreglEPR = New PodgEvPotRabot(AktMoznost)

        PreglEPR.MdiParent = oForm
        PreglEPR.Show()
        PoslForm = PreglEPR
    End Sub
    ''' <summary>
    ''' This is the target of "a-virman". It opens PodgVirman.
    ''' </summary>
    Private Shared Sub PecVirman(ByVal AktMoznost As String)


        Dim OPVM As PodgVirman
        OPVM = New PodgVirman(AktMoznost)

        OPVM.MdiParent = oForm
        OPVM.Show()
        PoslForm = OPVM
    End Sub
    ''' <summary>
    ''' KojPreg "Kor" is set before Show, in the same way KojIzv is set for the PodgPreglKod
    ''' helpers.
    ''' </summary>
    Private Shared Sub PregGrKor(ByVal AktMoznost As String)

        Dim prgkor As PodgPrGrOrgEd

        prgkor = New PodgPrGrOrgEd(AktMoznost)
        prgkor.KojPreg = "Kor"
        ' MdiParent is set after KojPreg here, in the reverse order from the PodgPreglKod helpers.
        ' Both are still assigned before Show.
        prgkor.MdiParent = oForm
        prgkor.Show()
        PoslForm = prgkor

    End Sub
    ''' <summary>
    ''' This is the target of "a-preglvnzarab". It opens PodgPreglVnZarab.
    ''' </summary>
    Private Shared Sub PreglVnZarab(ByVal AktMoznost As String)

        Dim PreglVZ As PodgPreglVnZarab
        PreglVZ = New PodgPreglVnZarab(AktMoznost)
        PreglVZ.MdiParent = oForm
        PreglVZ.Show()
        PoslForm = PreglVZ
    End Sub
    ''' <summary>
    ''' This is the target of "a-expzadr". MeniAkt returns as soon as the ObrExpZadr window is
    ''' shown.
    ''' </summary>
    Private Shared Sub ExportZadr(ByVal AktMoznost As String)

        Dim ObrEZadr As ObrExpZadr
        ObrEZadr = New ObrExpZadr(AktMoznost)
        ObrEZadr.MdiParent = oForm
        ObrEZadr.Show()
        PoslForm = ObrEZadr
    End Sub
    ''' <summary>
    ''' This is the target of "a-koreksati". It opens ObrKorekSatiPresmZ.
    ''' </summary>
    Private Shared Sub KorekSati(ByVal AktMoznost As String)

        Dim ObrKProsS As ObrKorekSatiPresmZ
        ObrKProsS = New ObrKorekSatiPresmZ(AktMoznost)
        ObrKProsS.MdiParent = oForm
        ObrKProsS.Show()
        PoslForm = ObrKProsS
    End Sub
    ''' <summary>
    ''' This is the target of "a-podgrekapobrasci". The helper and the form type share one name.
    ''' </summary>
    Private Shared Sub PodgRekapObrasci(ByVal AktMoznost As String)

        Dim PreglVZ As PodgRekapObrasci
        PreglVZ = New PodgRekapObrasci(AktMoznost)
        PreglVZ.MdiParent = oForm
        PreglVZ.Show()
        PoslForm = PreglVZ
    End Sub
    ''' <summary>
    ''' This is the target of "a-isplataobvrznik". It opens PodgIsplataObvrznik.
    ''' </summary>
    Private Shared Sub PregIsplataObvrznik(ByVal AktMoznost As String)

        Dim PreglVZ As PodgIsplataObvrznik
        PreglVZ = New PodgIsplataObvrznik(AktMoznost)
        PreglVZ.MdiParent = oForm
        PreglVZ.Show()
        PoslForm = PreglVZ
    End Sub
    ''' <summary>
    ''' This is the target of "a-priv-koncept". The Baza object is created with an explicit empty
    ''' argument list, which is the same call as without it.
    ''' </summary>
    Private Shared Sub PrivKoncept(ByVal AktMoznost As String)
        Dim BPK As BazaPrivKoncept
        BPK = New BazaPrivKoncept()

        Dim PK As MaskPrivKoncept
        PK = New MaskPrivKoncept(BPK, AktMoznost)

        PK.MdiParent = oForm
        PK.Show()
        PoslForm = PK
    End Sub
    ''' <summary>
    ''' This is the target of "a-danociknizi". It opens PodgDanociZaKnizi.
    ''' </summary>
    Private Shared Sub PregDanociZaKnizi(ByVal AktMoznost As String)

        Dim PregDK As PodgDanociZaKnizi
        PregDK = New PodgDanociZaKnizi(AktMoznost)

        PregDK.MdiParent = oForm
        PregDK.Show()
        PoslForm = PregDK
    End Sub

    ''' <summary>
    ''' This is the target of "a-avtkont". It pairs BazaAvtKont with MaskAvtKont.
    ''' </summary>
    Private Shared Sub AvtKont(ByVal AktMoznost As String)

        Dim BAK As BazaAvtKont
        BAK = New BazaAvtKont

        Dim MAK As MaskAvtKont
        MAK = New MaskAvtKont(BAK, AktMoznost)

        MAK.MdiParent = oForm
        MAK.Show()
        PoslForm = MAK
    End Sub
    ''' <summary>
    ''' This is the target of "a-procostv". The helper has the same name as the form type it
    ''' creates.
    ''' </summary>
    Private Shared Sub ObrVnProcOstv(ByVal AktMoznost As String)
        Dim ObrVnProc As ObrVnProcOstv
        ObrVnProc = New ObrVnProcOstv(AktMoznost)

        ObrVnProc.MdiParent = oForm
        ObrVnProc.Show()
        PoslForm = ObrVnProc
    End Sub
    ''' <summary>
    ''' This is the target of "a-vnprogr". It pairs BazaVnProgr with MaskVnProgr.
    ''' </summary>
    Private Shared Sub VnProc(ByVal AktMoznost As String)

        Dim BVnProc As BazaVnProgr
        BVnProc = New BazaVnProgr

        Dim MVnZarProc As MaskVnProgr
        MVnZarProc = New MaskVnProgr(BVnProc, AktMoznost)

        MVnZarProc.MdiParent = oForm
        MVnZarProc.Show()
        PoslForm = MVnZarProc
    End Sub
    ''' <summary>
    ''' This is the target of "a-rekapprogrami". It opens PodgRekapProgrami.
    ''' </summary>
    Private Shared Sub RekapProgrami(ByVal AktMoznost As String)

        Dim PreglVZ As PodgRekapProgrami
        PreglVZ = New PodgRekapProgrami(AktMoznost)
        PreglVZ.MdiParent = oForm
        PreglVZ.Show()
        PoslForm = PreglVZ
    End Sub
    ''' <summary>
    ''' This is the target of "a-preglprogramigodmes". It opens PodgPreglProgramiGodMes.
    ''' </summary>
    Private Shared Sub PreglProgramiGodMes(ByVal AktMoznost As String)


        Dim PreglPGM As PodgPreglProgramiGodMes
        PreglPGM = New PodgPreglProgramiGodMes(AktMoznost)

        PreglPGM.MdiParent = oForm
        PreglPGM.Show()
        PoslForm = PreglPGM
    End Sub
    ''' <summary>
    ''' This is the target of "a-preglfiletrezor". It opens PodgFileTrezor.
    ''' </summary>
    Private Shared Sub FileTrezor(ByVal AktMoznost As String)

        Dim Pgf As PodgFileTrezor
        Pgf = New PodgFileTrezor(AktMoznost)

        Pgf.MdiParent = oForm
        Pgf.Show()
        PoslForm = Pgf
    End Sub

    ''' <summary>
    ''' This is the target of "a-izvstaz". It opens PodgIzvStaz.
    ''' </summary>
    Private Shared Sub IzvStaz(ByVal AktMoznost As String)

        Dim Pgf As PodgIzvStaz
        Pgf = New PodgIzvStaz(AktMoznost)

        Pgf.MdiParent = oForm
        Pgf.Show()
        PoslForm = Pgf
    End Sub
    ''' <summary>
    ''' This is the target of "a-jazici". It pairs BazaJazici with MaskJazici.
    ''' </summary>
    Private Shared Sub Jazici(ByVal AktMoznost As String)

        Dim BJaz As BazaJazici
        BJaz = New BazaJazici

        Dim MJaz As MaskJazici
        MJaz = New MaskJazici(BJaz, AktMoznost)

        MJaz.MdiParent = oForm
        MJaz.Show()
        PoslForm = MJaz
    End Sub
    ''' <summary>
    ''' Same form as PreglKod, with its own KojIzv value set before Show.
    ''' </summary>
    Private Shared Sub RekapSati(ByVal AktMoznost As String)

        Dim RekapDP As PodgPreglKod
        RekapDP = New PodgPreglKod(AktMoznost)

        RekapDP.MdiParent = oForm
        RekapDP.KojIzv = ""
        RekapDP.Show()
        PoslForm = RekapDP
    End Sub
    ''' <summary>
    ''' This is the target of "a-operaclistaart". Its report counterpart is PreglOperacListaArt.
    ''' </summary>
    Private Shared Sub OperacListaArt(ByVal AktMoznost As String)

        Dim BOLL As BazaOperacListaArt
        BOLL = New BazaOperacListaArt

        Dim MOLL As MaskOperacListaArt
        MOLL = New MaskOperacListaArt(BOLL, AktMoznost)

        MOLL.MdiParent = oForm
        MOLL.Show()
        PoslForm = MOLL
    End Sub
    ''' <summary>
    ''' This is the target of "a-izrabponorma". Its report counterpart is PreglIzrabPoNorma.
    ''' </summary>
    Private Shared Sub IzrabPoNorma(ByVal AktMoznost As String)

        Dim BO As BazaIzrabPoNorma
        BO = New BazaIzrabPoNorma

        Dim MO As MaskIzrabPoNorma
        MO = New MaskIzrabPoNorma(BO, AktMoznost)

        MO.MdiParent = oForm
        MO.Show()
        PoslForm = MO
    End Sub
    ''' <summary>
    ''' This is the target of "a-operac". It pairs BazaOperac with MaskOperac.
    ''' </summary>
    Private Shared Sub Operac(ByVal AktMoznost As String)

        Dim BO As BazaOperac
        BO = New BazaOperac

        Dim MO As MaskOperac
        MO = New MaskOperac(BO, AktMoznost)

        MO.MdiParent = oForm
        MO.Show()
        PoslForm = MO
    End Sub

    ''' <summary>
    ''' This is the target of "a-operacgr". It is a separate Baza-plus-Mask pair from "a-operac".
    ''' </summary>
    Private Shared Sub OperacGR(ByVal AktMoznost As String)

        Dim BO As BazaOperacGR
        BO = New BazaOperacGR

        Dim MO As MaskOperacGR
        MO = New MaskOperacGR(BO, AktMoznost)

        MO.MdiParent = oForm
        MO.Show()
        PoslForm = MO
    End Sub
    ''' <summary>
    ''' This is the target of "a-preglizrabponorma". The form type is PodgIzrabPonorma, with a
    ''' lower-case "n".
    ''' </summary>
    Private Shared Sub PreglIzrabPoNorma(ByVal AktMoznost As String)


        Dim PreglIPN As PodgIzrabPonorma
        PreglIPN = New PodgIzrabPonorma(AktMoznost)

        PreglIPN.MdiParent = oForm
        PreglIPN.Show()
        PoslForm = PreglIPN
    End Sub
    ''' <summary>
    ''' This is the target of "a-spectrezor". It opens PodgSpecTrezor.
    ''' </summary>
    Private Shared Sub SpecTrezor(ByVal AktMoznost As String)


        Dim PreglIPN As PodgSpecTrezor
        PreglIPN = New PodgSpecTrezor(AktMoznost)

        PreglIPN.MdiParent = oForm
        PreglIPN.Show()
        PoslForm = PreglIPN
    End Sub
    ''' <summary>
    ''' This is the target of "a-zarabmap". It pairs BazaZarabMap with MaskZarabMap.
    ''' </summary>
    Private Shared Sub ZarabMap(ByVal AktMoznost As String)


        Dim BZM As BazaZarabMap
        BZM = New BazaZarabMap

        Dim MZM As MaskZarabMap
        MZM = New MaskZarabMap(BZM, AktMoznost)

        MZM.MdiParent = oForm
        MZM.Show()
        PoslForm = MZM

    End Sub
    ''' <summary>
    ''' This is the target of "a-konfplfile". It pairs BazaKonfPlFile with MaskKonfPlFile.
    ''' </summary>
    Private Shared Sub KonfPlFile(ByVal AktMoznost As String)


        Dim BKPF As BazaKonfPlFile
        BKPF = New BazaKonfPlFile

        Dim MKPF As MaskKonfPlFile
        MKPF = New MaskKonfPlFile(BKPF, AktMoznost)

        MKPF.MdiParent = oForm
        MKPF.Show()
        PoslForm = MKPF

    End Sub
    ''' <summary>
    ''' This is the target of "a-kartdrisplati". It opens PodgKartDrIsplati.
    ''' </summary>
    Private Shared Sub KartDrIsplati(ByVal AktMoznost As String)


        Dim KDI As PodgKartDrIsplati
        KDI = New PodgKartDrIsplati(AktMoznost)

        KDI.MdiParent = oForm
        KDI.Show()
        PoslForm = KDI

    End Sub
    ''' <summary>
    ''' This is the target of "a-pregloperaclistaart". It opens PodgOperacListaArt.
    ''' </summary>
    Private Shared Sub PreglOperacListaArt(ByVal AktMoznost As String)


        Dim PreglPGM As PodgOperacListaArt
        PreglPGM = New PodgOperacListaArt(AktMoznost)

        PreglPGM.MdiParent = oForm
        PreglPGM.Show()
        PoslForm = PreglPGM
    End Sub
    ''' <summary>
    ''' This is the target of "a-podmesfile". It pairs BazaPodMesFile with MaskPodMesFile.
    ''' </summary>
    Private Shared Sub PodmesFile(ByVal AktMoznost As String)

        Dim BPMF As BazaPodMesFile
        BPMF = New BazaPodMesFile

        Dim MPMF As MaskPodMesFile
        MPMF = New MaskPodMesFile(BPMF, AktMoznost)

        MPMF.MdiParent = oForm
        MPMF.Show()
        PoslForm = MPMF

    End Sub
    ''' <summary>
    ''' This is the target of "a-kniziplata". It opens ObrKnizPlata.
    ''' </summary>
    Private Shared Sub KniziPlata(ByVal AktMoznost As String)
        Dim ObrPResPlata As ObrKnizPlata
        ObrPResPlata = New ObrKnizPlata(AktMoznost)

        ObrPResPlata.MdiParent = oForm
        ObrPResPlata.Show()
        PoslForm = ObrPResPlata
    End Sub
    ''' <summary>
    ''' This helper serves both "a-zarabsiteodrab" and, through VnZarabOrged, "a-obrvnzaraborged".
    ''' </summary>
    Private Shared Sub VnZarabSiteOdRab(ByVal AktMoznost As String)

        Dim MVZar As ObrVnZarSiteRabOdRab
        MVZar = New ObrVnZarSiteRabOdRab(AktMoznost)

        MVZar.MdiParent = oForm
        MVZar.Show()
        PoslForm = MVZar
    End Sub
    ''' <summary>
    ''' The "a-obrvnzarsitedopl" item opens ObrVnZarSiteRabNova, not the ObrVnZarSiteRab window used
    ''' by "a-zarabsite".
    ''' </summary>
    Private Shared Sub VnZarabSiteDopl(ByVal AktMoznost As String)

        Dim MVZarNova As ObrVnZarSiteRabNova
        MVZarNova = New ObrVnZarSiteRabNova(AktMoznost)
        MVZarNova.MdiParent = oForm
        MVZarNova.Show()
        PoslForm = MVZarNova
    End Sub
    ''' <summary>
    ''' This is the target of "a-pregaktrabotgodmes". It opens PodgAktRabotGodMes.
    ''' </summary>
    Private Shared Sub AktRabotGodMes(ByVal AktMoznost As String)

        Dim PreglPGM As PodgAktRabotGodMes
        PreglPGM = New PodgAktRabotGodMes(AktMoznost)

        PreglPGM.MdiParent = oForm
        PreglPGM.Show()
        PoslForm = PreglPGM
    End Sub
    ''' <summary>
    ''' This is the target of "a-vndrzadrski". It pairs BazaVnDrZadrski with MaskVnDrZadrski.
    ''' </summary>
    Private Shared Sub VnDrZadrski(ByVal AktMoznost As String)

        Dim BVDZ As BazaVnDrZadrski
        BVDZ = New BazaVnDrZadrski

        Dim MVDZ As MaskVnDrZadrski
        MVDZ = New MaskVnDrZadrski(BVDZ, AktMoznost)

        MVDZ.MdiParent = oForm
        MVDZ.Show()
        PoslForm = MVDZ
    End Sub
    ''' <summary>
    ''' This is the target of "a-prevzrabvreme". It opens ObrPrevzPodatRabVreme.
    ''' </summary>
    Private Shared Sub PrevzRabVreme(ByVal AktMoznost As String)


        Dim ObrPriprPodVR As ObrPrevzPodatRabVreme
        ObrPriprPodVR = New ObrPrevzPodatRabVreme(AktMoznost)

        ObrPriprPodVR.MdiParent = oForm
        ObrPriprPodVR.Show()
        PoslForm = ObrPriprPodVR
    End Sub
    ''' <summary>
    ''' This is the target of the mixed-case key "a-preglIzmRab". It opens PodgIzmenaRabotnik.
    ''' </summary>
    Private Shared Sub PreglIzmRab(ByVal AktMoznost As String)

        Dim PreglVZ As PodgIzmenaRabotnik
        PreglVZ = New PodgIzmenaRabotnik(AktMoznost)
        PreglVZ.MdiParent = oForm
        PreglVZ.Show()
        PoslForm = PreglVZ
    End Sub

    ''' <summary>
    ''' This is the target of "a-gododmori". It pairs BazaGodOdmor with MaskGodOdmor.
    ''' </summary>
    Private Shared Sub GodOdmori(ByVal AktMoznost As String)

        Dim BGO As BazaGodOdmor
        BGO = New BazaGodOdmor

        Dim MGO As MaskGodOdmor
        MGO = New MaskGodOdmor(BGO, AktMoznost)

        MGO.MdiParent = oForm
        MGO.Show()
        PoslForm = MGO
    End Sub

    ''' <summary>
    ''' This is the target of "a-tipobuki". It pairs BazaTipObuki with MaskTipObuki.
    ''' </summary>
    Private Shared Sub TipObuki(ByVal AktMoznost As String)

        Dim BTO As BazaTipObuki
        BTO = New BazaTipObuki

        Dim MTO As MaskTipObuki
        MTO = New MaskTipObuki(BTO, AktMoznost)

        MTO.MdiParent = oForm
        MTO.Show()
        PoslForm = MTO
    End Sub
    ''' <summary>
    ''' Same form as PreglKod, with KojIzv "Prekuvremeno".
    ''' </summary>
    Private Shared Sub EvPrekuvremeno(ByVal AktMoznost As String)

        Dim RekapDP As PodgPreglKod
        RekapDP = New PodgPreglKod(AktMoznost)

        RekapDP.MdiParent = oForm
        RekapDP.KojIzv = "Prekuvremeno"
        RekapDP.Show()
        PoslForm = RekapDP
    End Sub

    ''' <summary>
    ''' This is the target of "a-korekprethstaz". It opens ObrKorekPrethStaz.
    ''' </summary>
    Private Shared Sub KorekPrtehStaz(ByVal AktMoznost As String)


        Dim OKPS As ObrKorekPrethStaz
        OKPS = New ObrKorekPrethStaz(AktMoznost)

        OKPS.MdiParent = oForm
        OKPS.Show()
        PoslForm = OKPS
    End Sub
    ''' <summary>
    ''' Same form as PreglKod, with KojIzv "Zadocneti".
    ''' </summary>
    Private Shared Sub IzvZadocneti(ByVal AktMoznost As String)

        Dim RekapDP As PodgPreglKod
        RekapDP = New PodgPreglKod(AktMoznost)

        RekapDP.MdiParent = oForm
        RekapDP.KojIzv = "Zadocneti"
        RekapDP.Show()
        PoslForm = RekapDP
    End Sub
    ''' <summary>
    ''' Hours and percentage for every employee of an org unit range, the same window as
    ''' "a-zarabsiteodrab".
    ''' </summary>
    Private Shared Sub VnZarabOrged(ByVal AktMoznost As String)
        ' PoslForm is assigned inside VnZarabSiteOdRab, so MeniAkt returns the window that helper
        ' opened.
        VnZarabSiteOdRab(AktMoznost)
    End Sub

    ''' <summary>
    ''' This is the target of "a-obrvlizlrab". The helper has the same name as the form type it
    ''' creates.
    ''' </summary>
    Private Shared Sub ObrVlIzlRab(ByVal AktMoznost As String)


        Dim OVIR As ObrVlIzlRab
        OVIR = New ObrVlIzlRab(AktMoznost)

        OVIR.MdiParent = oForm
        OVIR.Show()
        PoslForm = OVIR
    End Sub
    ''' <summary>
    ''' This is the target of "a-pecresvrab". It opens PodgPecatiResVrab.
    ''' </summary>
    Private Shared Sub PecResVrab(ByVal AktMoznost As String)

        Dim PRV As PodgPecatiResVrab
        PRV = New PodgPecatiResVrab(AktMoznost)

        PRV.MdiParent = oForm
        PRV.Show()
        PoslForm = PRV

    End Sub
    ''' <summary>
    ''' This is the target of "a-toplistaboled". It opens PodgTopListaBoled.
    ''' </summary>
    Private Shared Sub TopListaBoled(ByVal AktMoznost As String)

        Dim TLB As PodgTopListaBoled
        TLB = New PodgTopListaBoled(AktMoznost)

        TLB.MdiParent = oForm
        TLB.Show()
        PoslForm = TLB

    End Sub
    ''' <summary>
    ''' Opened for "a-zardzeden" only when "vnzadr3" is exactly "D"; otherwise VnZadr runs instead.
    ''' </summary>
    Private Shared Sub VnZadr3(ByVal AktMoznost As String)

        Dim BVZadr As BazaVnZadr3
        BVZadr = New BazaVnZadr3

        Dim MVZadr As MaskVnZadr3
        MVZadr = New MaskVnZadr3(BVZadr, AktMoznost)

        MVZadr.MdiParent = oForm
        MVZadr.Show()
        PoslForm = MVZadr
    End Sub
    ''' <summary>
    ''' This is the target of "a-expxml". It opens ObrExpXMLSR.
    ''' </summary>
    Private Shared Sub ExportXML(ByVal AktMoznost As String)

        Dim ObrIP As ObrExpXMLSR
        ObrIP = New ObrExpXMLSR(AktMoznost)

        ObrIP.MdiParent = oForm
        ObrIP.Show()
        PoslForm = ObrIP
    End Sub
    ''' <summary>
    ''' This is the target of "a-impxls". It opens ObrImpZarabObdedor.
    ''' </summary>
    Private Shared Sub ObrImpObdedor(ByVal AktMoznost As String)

        Dim ObrIO As ObrImpZarabObdedor
        ObrIO = New ObrImpZarabObdedor(AktMoznost)

        ObrIO.MdiParent = oForm
        ObrIO.Show()
        PoslForm = ObrIO
    End Sub

    ''' <summary>
    ''' This is the target of "a-prosbrvrab". It opens PodgProsBrVrab, the last window reachable
    ''' through MeniAkt.
    ''' </summary>
    Private Shared Sub ProsBrVrab(ByVal AktMoznost As String)

        Dim PreglVZ As PodgProsBrVrab
        PreglVZ = New PodgProsBrVrab(AktMoznost)

        PreglVZ.MdiParent = oForm
        PreglVZ.Show()
        PoslForm = PreglVZ

    End Sub
End Class
