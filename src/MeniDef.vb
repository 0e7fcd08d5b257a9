' Builds and holds, in shared arrays, the menu and toolbar definitions for the program, choosing
' entries by TekParam.ProgramOpciiMenija and TekParam.Drzava. Each submenu is a String array whose
' element 0 is its header or title code and whose later elements are action codes, with "-" as a
' separator and a trailing "+" marking an entry expanded from MeniMdiDodatni. InicDefMenija, or
' InicPrazniMenija for placeholders, must run first. Both recreate the image map empty, so
' InicSlikiMap has to follow for DajSlika to return anything. After that, the add, remove, swap,
' clear and ReduciranToolBar methods edit the built arrays, and the read-only properties hand out
' the live arrays.
Option Strict On
Option Explicit On 
Imports VB = Microsoft.VisualBasic

''' <summary>
''' Every member is Shared, so there is one menu definition per process and instances carry no
''' state.
''' </summary>
Public Class MeniDef

  ''' <summary>
  ''' Action codes of the toolbar buttons. They are kept index-for-index parallel with ToolSliki,
  ''' which holds the image name for the same position.
  ''' </summary>
  Private Shared ToolMeni() As String
  Private Shared ToolSliki() As String
  ''' <summary>
  ''' MDI submenus. InicDefMenija places numbers 1 to 7 and 10 into MeniMdi, in that order.
  ''' </summary>
  Private Shared MeniMdi1() As String
  Private Shared MeniMdi2() As String
  Private Shared MeniMdi3() As String
  Private Shared MeniMdi4() As String
  Private Shared MeniMdi5() As String
  Private Shared MeniMdi6() As String
  Private Shared MeniMdi7() As String
  Private Shared MeniMdi8() As String
  Private Shared MeniMdi9() As String
  Private Shared MeniMdi10() As String
  Private Shared MeniMdi11() As String
  ''' <summary>
  ''' These start as zero-length arrays and fill the first two slots of the SamoX menu sets.
  ''' </summary>
  Private Shared MeniMdiX() As String
  Private Shared MeniMdiX2() As String
  ''' <summary>
  ''' Starts empty and may receive "a-matdok". It is the first submenu of both SamoProd sets.
  ''' </summary>
  Private Shared MeniMdiProd() As String
  ''' <summary>
  ''' Assigned by InicDefMenija. MeniDod1 is the same array object as MeniMdi3.
  ''' </summary>
  Private Shared MeniDod1() As String
  Private Shared MeniDod2() As String
  Private Shared MeniDod3() As String
  Private Shared MeniDod4() As String
  Private Shared MeniDod5() As String
  Private Shared MeniDod6() As String
  Private Shared MeniDod7() As String
  Private Shared MeniDod8() As String
  Private Shared MeniDod9() As String
  Private Shared MeniDod10() As String
  ''' <summary>
  ''' Jagged menu sets: each inner array is one submenu. LocirajMeni and the add and remove helpers
  ''' find a submenu by comparing its element 0.
  ''' </summary>
  Private Shared MeniMdi()() As String
  ''' <summary>
  ''' Holds the submenus that a "+" entry expands to. InicDefMenija leaves it as an empty array, so
  ''' no expansion happens until it contains a submenu with a matching header.
  ''' </summary>
  Private Shared MeniMdiDodatni()() As String
  Private Shared MeniMdiSamoX()() As String
  Private Shared MeniMdiSamoProd()() As String
  ''' <summary>
  ''' The nine "square" submenus. Element 0 is a title key such as Meni1Nasl or a-meni5, and the
  ''' later elements are action codes.
  ''' </summary>
  Private Shared KMeni1() As String
  Private Shared KMeni2() As String
  Private Shared KMeni3() As String
  Private Shared KMeni4() As String
  Private Shared KMeni5() As String
  Private Shared KMeni6() As String
  Private Shared KMeni7() As String
  Private Shared KMeni8() As String
  Private Shared KMeni9() As String
  Private Shared MeniKvadr()() As String
  ''' <summary>
  ''' Single-entry placeholder submenu. The same array object is reused in every unused slot.
  ''' </summary>
  Private Shared MeniPrazen() As String
  Private Shared MeniKvadrSamoX()() As String
  Private Shared MeniKvadrSamoProd()() As String

  ''' <summary>
  ''' Maps an action code to an icon file name. Both Inic methods recreate it empty, and
  ''' InicSlikiMap fills it once.
  ''' </summary>
  Private Shared SlikiMap As Hashtable
  ''' <summary>
  ''' Guards InicSlikiMap against adding the same keys twice. It also tells DajSlika whether
  ''' SlikiMap has been filled.
  ''' </summary>
  Private Shared SlikiteSeInicirani As Boolean = False

  ''' <summary>
  ''' Empty constructor; all state lives in the shared fields.
  ''' </summary>
  Public Sub New()
  End Sub

  ' vo ToolMeni ja go vrakja zamenuvackiot meni definiciite od toolbar
  ' vo ToolSliki ja go vraka zamenuvackiot Slika definiciite od toolbar
  Private Shared Sub DefToolBar()

    ' In the working-time mode the toolbar has only the attendance button after the blank and
    ' separator entries. Every other mode adds workers and payroll buttons.
    If TekParam.ProgramOpciiMenija = LorriBex.OpcProgram.RabVreme Then
      ToolMeni = New String() {"prazen", "separ", "a-vlizl"}
    Else
      ToolMeni = New String() {"prazen", "separ", "a-rabotnici", "separ", "a-plata", _
                                    "separ", "a-vlizl"}
    End If

    ' Uses the same condition as above, so ToolSliki always gets the same length and order as
    ' ToolMeni.
    If TekParam.ProgramOpciiMenija = LorriBex.OpcProgram.RabVreme Then
      ToolSliki = New String() {"prazen", "separ", "RabVreme"}
    Else
      ToolSliki = New String() {"prazen", "separ", "Rabotnik", "separ", "Presmetka", _
                                    "separ", "RabVreme"}
    End If
  End Sub
  ''' <summary>
  ''' Fallback toolbar with one blank entry, used when nothing else remains. Both arrays keep length
  ''' 1 so they stay parallel.
  ''' </summary>
  Private Shared Sub PrazenToolBar()
    ReDim ToolMeni(0)
    ToolMeni(0) = "prazen"
    ReDim ToolSliki(0)
    ToolSliki(0) = "prazen"
  End Sub

  ' incijalizacija na simulacija na KvadracMeni i MdiMeni so prazni meni podmeni elementi za DefToolBar, plus prazno sliki
  ' samo zatoa sto ovie objekti ni treba samo da bi go minale preku defekti vo UstaviToolBar
  Public Shared Sub InicPrazniMenija()
    ' Starts from the one-entry blank toolbar instead of DefToolBar.
    PrazenToolBar()

    ReDim MeniPrazen(0)
    MeniPrazen(0) = "a-meni-prazen"

    ' Only MeniMdi gets a real submenu, the admin menu from DefMeniMdi1; every other set gets the
    ' placeholder.
    DefMeniMdi1()

    MeniMdi = New String()() {MeniMdi1}
    MeniMdiDodatni = New String()() {MeniPrazen}

    MeniMdiSamoX = New String()() {MeniPrazen}
    MeniMdiSamoProd = New String()() {MeniPrazen}

    ' Nine slots, the same count InicDefMenija builds for the square menus. Index-based callers
    ' such as DodajEdnoMeniKvadr and ZameniKvadr therefore work on either layout.
    MeniKvadr = New String()() {MeniPrazen, MeniPrazen, MeniPrazen, _
                MeniPrazen, MeniPrazen, MeniPrazen, _
                MeniPrazen, MeniPrazen, MeniPrazen}

    MeniKvadrSamoX = New String()() {MeniPrazen, MeniPrazen, MeniPrazen, _
                MeniPrazen, MeniPrazen, MeniPrazen, _
                MeniPrazen, MeniPrazen, MeniPrazen}

    MeniKvadrSamoProd = New String()() {MeniPrazen, MeniPrazen, MeniPrazen, _
    MeniPrazen, MeniPrazen, MeniPrazen, _
    MeniPrazen, MeniPrazen, MeniPrazen}

    ' Recreating the map and clearing the flag means InicSlikiMap repopulates it from scratch on
    ' its next call.
    SlikiMap = New Hashtable
    SlikiteSeInicirani = False

  End Sub
  ''' <summary>
  ''' Builds the admin submenu in three variants. The working-time mode gets the shortest list. In
  ''' the other modes, Drzava "KS" omits the final group that the remaining countries get.
  ''' </summary>
  Private Shared Sub DefMeniMdi1()

    If TekParam.ProgramOpciiMenija <> LorriBex.OpcProgram.RabVreme Then
      If TekParam.Drzava = "KS" Then
        MeniMdi1 = New String() {"a-meni1", "a-kraj", "-", "a-password", "a-konfigizm", "a-backupbaza", _
                          "a-site1sif", "a-tekopc", "a-truncatelog", "a-preglIzmRab", _
                          "-", "a-privil", "a-privorgtip", "a-priv-koncept", "a-kor_po_grupi", _
                          "-", "a-akt-levo", "a-konfkolkartvrab"}
      Else
        MeniMdi1 = New String() {"a-meni1", "a-kraj", "-", "a-password", "a-konfigizm", "a-backupbaza", _
                          "a-site1sif", "a-tekopc", "a-truncatelog", "a-preglIzmRab", _
                          "-", "a-privil", "a-privorgtip", "a-priv-koncept", "a-kor_po_grupi", _
                          "-", "a-akt-levo", "a-konfkolkartvrab", _
                          "-", "a-avtkont", "a-konfplfile", "a-podmesfile"}
      End If
    Else
      MeniMdi1 = New String() {"a-meni1", "a-kraj", "-", "a-password", "a-konfigizm", "a-backupbaza", _
                        "a-site1sif", "a-tekopc", "a-truncatelog", _
                        "-", "a-akt-levo", "a-konfkolkartvrab", _
                        "-", "a-avtkont"}
    End If

  End Sub

  ''' <summary>
  ''' Builds every menu set and the toolbar for the current TekParam mode and country, then resets
  ''' the image map. Each submenu follows the pattern Plata, Kadrovo, RabVreme, otherwise. The last
  ''' branch concatenates the Plata and Kadrovo groups with "-" separators.
  ''' </summary>
  Public Shared Sub InicDefMenija()

    DefToolBar()

    DefMeniMdi1()

    Dim acM As String

    If TekParam.ProgramOpciiMenija = LorriBex.OpcProgram.Plata Then
      If TekParam.Drzava = "KS" Then
        MeniMdi2 = New String() {"a-meni2", "a-podgod", "a-firmi", "a-primateli", "a-banki", "a-komint", _
                      "a-opstini", "a-orged", "a-nacpresz", "a-zadrski", "a-zarab", "a-isplati", "a-programi", _
                      "-", "a-operac", "a-operacgr", "a-operaclistaart"}
      Else
        MeniMdi2 = New String() {"a-meni2", "a-podgod", "a-firmi", "a-primateli", "a-banki", "a-komint", _
                      "a-opstini", "a-orged", "a-programi", "a-nacpresz", "a-zadrski", "a-zarab", "a-isplati", _
                      "-", "a-operac", "a-operacgr", "a-operaclistaart"}
      End If
    ElseIf TekParam.ProgramOpciiMenija = LorriBex.OpcProgram.Kadrovo Then
      MeniMdi2 = New String() {"a-meni2", "a-firmi", "a-banki", "a-opstini", "a-orged", "a-programi", "-", _
                      "a-strsprema", "a-rabmesta", "a-obrazovanie", "a-stsrabmesto", "a-tipreseniavrab", "a-tipobuki", "a-oprema", "a-kritevalrab", "a-jazici"}
    ElseIf TekParam.ProgramOpciiMenija = LorriBex.OpcProgram.RabVreme Then
      ' Header only, so this submenu shows no actions in the working-time mode.
      MeniMdi2 = New String() {"a-meni2"}
    Else
      MeniMdi2 = New String() {"a-meni2", "a-podgod", "a-firmi", "a-primateli", "a-banki", "a-komint", _
                      "a-opstini", "a-orged", "a-programi", "a-nacpresz", "a-zadrski", "a-zarab", "a-isplati", _
                      "-", "a-operac", "a-operacgr", "a-operaclistaart", _
                      "-", "a-strsprema", "a-rabmesta", "a-obrazovanie", "a-stsrabmesto", "a-tipreseniavrab", "a-tipobuki", "a-oprema", "a-kritevalrab", "a-jazici"}
    End If

    ' The KS list lacks "a-pregprogrami", which the other Plata list contains.
    If TekParam.ProgramOpciiMenija = LorriBex.OpcProgram.Plata Then
      If TekParam.Drzava = "KS" Then
        MeniMdi3 = New String() {"a-meni3", "a-pregrabotnik", "a-pregaktrabotgodmes", "a-pregpodgod", _
                        "a-pregfirmi", "a-pregpodmes", "a-pregprimateli", "a-pregbanki", "a-pregkomint", _
                        "a-pregopstini", "a-pregorged", "a-pregnacpresz", "a-pregzadrski", "a-pregzarab"}
      Else
        MeniMdi3 = New String() {"a-meni3", "a-pregrabotnik", "a-pregaktrabotgodmes", "a-pregpodgod", _
                        "a-pregfirmi", "a-pregpodmes", "a-pregprimateli", "a-pregbanki", "a-pregkomint", _
                        "a-pregopstini", "a-pregorged", "a-pregprogrami", "a-pregnacpresz", "a-pregzadrski", "a-pregzarab"}
      End If
    ElseIf TekParam.ProgramOpciiMenija = LorriBex.OpcProgram.Kadrovo Then
      MeniMdi3 = New String() {"a-meni3", "a-pregrabotnik", "a-pregaktrabotgodmes", "a-pregfirmi", "a-pregbanki", "a-pregopstini", _
                      "a-pregorged", "a-pregprogrami", "-", _
                      "a-preglstssprema", "a-preglrabmesta", "a-preglobraz", "a-preglstsrabmesta", "a-pregltipres", "a-pregoprema", "a-pregkritevalrab"}
    ElseIf TekParam.ProgramOpciiMenija = LorriBex.OpcProgram.RabVreme Then
      MeniMdi3 = New String() {"a-meni3"}
    Else
      MeniMdi3 = New String() {"a-meni3", "a-pregrabotnik", "a-pregaktrabotgodmes", "a-pregpodgod", _
                      "a-pregfirmi", "a-pregpodmes", "a-pregprimateli", "a-pregbanki", "a-pregkomint", _
                      "a-pregopstini", "a-pregorged", "a-pregprogrami", "a-pregnacpresz", "a-pregzadrski", "a-pregzarab", _
                      "-", "a-preglstssprema", "a-preglrabmesta", "a-preglobraz", "a-preglstsrabmesta", _
                      "a-pregltipres", "a-pregoprema", "a-pregkritevalrab"}
    End If

    If TekParam.ProgramOpciiMenija = LorriBex.OpcProgram.Plata Then
      If TekParam.Drzava = "KS" Then
        ' The KS list has no advance or "a-akontacii+" entries. The other Plata and combined lists
        ' do, and that "+" entry is expanded through MeniMdiDodatni.
        MeniMdi4 = New String() {"a-meni4", "a-rabotnici", "a-rabotnicikr", "a-promstaz", "-", "a-podmes", "a-mesparam", "a-zarabsite", "a-zarabeden", _
                      "a-zarabsiteodrab", "a-obrvnzarsitedopl", "a-zadrzsite", "a-zardzeden", "-", _
                      "a-vnprogr", "a-vndrisplatisite", "a-vndrisplati", _
                      "-", "a-izrabponorma"}
      Else
        MeniMdi4 = New String() {"a-meni4", "a-rabotnici", "a-rabotnicikr", "a-promstaz", "-", "a-podmes", "a-mesparam", "a-zarabsite", "a-zarabeden", _
                      "a-zarabsiteodrab", "a-obrvnzarsitedopl", "a-zadrzsite", "a-zardzeden", "-", "a-akontacii+", "a-avansisite", "a-avansieden", _
                      "a-vnavansipresmzadr", _
                      "-", "a-vndrisplatisite", "a-vndrisplati", "a-vndrzadrski", _
                      "-", "a-vnprogr", _
                      "-", "a-izrabponorma"}
      End If
    ElseIf TekParam.ProgramOpciiMenija = LorriBex.OpcProgram.Kadrovo Then
      MeniMdi4 = New String() {"a-meni4", "a-rabotnici", "a-rabotnicikr", "a-promstaz", "-", "a-zdravpreglvrab", "a-obukivrab", "a-resenijavrab", "a-clensemejstvo", "a-rabzadolzoprema", "a-evalrabot", "a-evpotrabot", "a-gododmori"}
    ElseIf TekParam.ProgramOpciiMenija = LorriBex.OpcProgram.RabVreme Then
      MeniMdi4 = New String() {"a-meni4"}
    Else
      MeniMdi4 = New String() {"a-meni4", "a-rabotnici", "a-rabotnicikr", "a-promstaz", "-", "a-podmes", "a-mesparam", "a-zarabsite", "a-zarabeden", _
                    "a-zarabsiteodrab", "a-obrvnzarsitedopl", "a-zadrzsite", "a-zardzeden", "-", "a-akontacii+", "a-avansisite", "a-avansieden", _
                    "a-vnavansipresmzadr", _
                    "-", "a-vndrisplatisite", "a-vndrisplati", "a-vndrzadrski", _
                    "-", "a-vnprogr", _
                    "-", "a-izrabponorma", _
                    "-", "a-zdravpreglvrab", "a-obukivrab", "a-resenijavrab", "a-clensemejstvo", "a-rabzadolzoprema", "a-evalrabot", "a-evpotrabot", "a-gododmori"}
    End If

    ' Unlike the other submenus, this one tests PlataIKadrovo explicitly. Kadrovo, RabVreme and
    ' any other mode get the header only.
    If TekParam.ProgramOpciiMenija = LorriBex.OpcProgram.Plata OrElse TekParam.ProgramOpciiMenija = LorriBex.OpcProgram.PlataIKadrovo Then
      If TekParam.Drzava = "SR" Then
        MeniMdi5 = New String() {"a-meni5", "a-plata", "a-koreksati", "a-korekprethstaz", "a-vndatisp", "a-expzadr", "a-expxml"}
      ElseIf TekParam.Drzava = "KS" Then
        MeniMdi5 = New String() {"a-meni5", "a-plata", "a-koreksati", "a-korekprethstaz", "a-vndatisp", "a-kniziplata"}
      Else
        MeniMdi5 = New String() {"a-meni5", "a-plata", "a-koreksati", "a-korekprethstaz", "a-mppp", "a-vndatisp", "a-mpinavans", "a-pddgi", "a-expzadr", "a-procostv", "a-kniziplata", _
                          "a-prevzrabvreme", "a-obrvnzaraborged", "a-obrvlizlrab", "a-impxls"}
      End If
    Else
      MeniMdi5 = New String() {"a-meni5"}
    End If

    ' Three country lists for Plata: SR, KS and the default.
    If TekParam.ProgramOpciiMenija = LorriBex.OpcProgram.Plata Then
      If TekParam.Drzava = "SR" Then
        MeniMdi6 = New String() {"a-meni6", "a-ispllisti", "a-rekapplata", "a-preglvnzarab", "a-preglvnzadr", "a-spisbanka", _
                       "a-rekapzadrs", "a-potvrdav", "a-rekapavansi", "a-rekapdrisplati", "a-kartdrisplati", "-", "a-kartvrab", "a-spiszarab", "-", _
                       "a-podgrekapobrasci", "-", "a-primrab", "a-preglpersdanok", _
                       "-", "a-spectrezor", "a-preglfiletrezor", "a-toplistaboled", "a-prosbrvrab", _
                       "-", "a-preglizrabponorma", "a-pregloperaclistaart"}
      ElseIf TekParam.Drzava = "KS" Then
        MeniMdi6 = New String() {"a-meni6", "a-ispllisti", "a-rekapplata", "a-preglvnzarab", "a-preglvnzadr", "a-rekappddmp", _
                       "a-spisbanka", "a-rekapzadrs", "a-pregzadrOe", "a-preglpersdanok", "a-potvrdav", "a-spisokfzo", _
                       "a-kartdrisplati", "-", "a-kartvrab", "a-spiszarab", "a-primrab", "a-kartzadrs", _
                       "a-danociknizi", _
                       "-", "a-spectrezor", "a-preglfiletrezor", "a-toplistaboled", "a-prosbrvrab", _
                       "-", "a-preglizrabponorma", "a-pregloperaclistaart", _
                       "-", "a-rekapdrisplati", "a-izvstaz"}
      Else
        MeniMdi6 = New String() {"a-meni6", "a-ispllisti", "a-rekapplata", "a-preglvnzarab", "a-preglvnzadr", "a-rekappddmp", _
                       "a-spisbanka", "a-rekapzadrs", "a-pregzadrOe", "a-preglpersdanok", "a-potvrdav", "a-spisokfzo", _
                       "a-rekapavansi", "a-rekapdrisplati", "a-kartdrisplati", "a-obrazecnp", "-", "a-kartvrab", _
                       "a-prijavapddgi", "a-isplataobvrznik", "a-spiszarab", "a-primrab", "a-kartzadrs", "a-statizv", "a-virman", _
                       "a-danociknizi", _
                       "-", "a-spectrezor", "a-preglfiletrezor", "a-toplistaboled", "a-prosbrvrab", _
                       "-", "a-preglizrabponorma", "a-pregloperaclistaart", _
                       "-", "a-izvstaz"}
      End If
    ElseIf TekParam.ProgramOpciiMenija = LorriBex.OpcProgram.Kadrovo Then
      MeniMdi6 = New String() {"a-meni6", "a-dosievrab", "a-izvkadrovo", "a-preglzdravpregl", "a-preglobukivrab", "a-preglresvrab", "a-pecresvrab", "a-podgrabzadolzoprema", "a-pregclenovi", "a-podgevalrabot", "a-pregdogvrab", "a-pregevpotrabot", "a-izvstaz"}
    ElseIf TekParam.ProgramOpciiMenija = LorriBex.OpcProgram.RabVreme Then
      MeniMdi6 = New String() {"a-meni6"}
    Else
      MeniMdi6 = New String() {"a-meni6", "a-ispllisti", "a-rekapplata", "a-preglvnzarab", "a-preglvnzadr", "a-rekappddmp", _
                     "a-spisbanka", "a-rekapzadrs", "a-pregzadrOe", "a-preglpersdanok", "a-potvrdav", "a-spisokfzo", _
                     "a-rekapavansi", "a-rekapdrisplati", "a-kartdrisplati", "a-obrazecnp", "a-virman", "a-danociknizi", _
                     "-", _
                     "a-kartvrab", "a-prijavapddgi", "a-isplataobvrznik", "a-spiszarab", "a-primrab", "a-kartzadrs", "a-statizv", _
                     "-", "a-spectrezor", "a-preglfiletrezor", "a-toplistaboled", "a-prosbrvrab", _
                     "-", "a-preglizrabponorma", "a-pregloperaclistaart", _
                     "-", _
                     "a-dosievrab", "a-izvkadrovo", "a-preglzdravpregl", "a-preglobukivrab", "a-preglresvrab", "a-pecresvrab", "a-podgrabzadolzoprema", "a-pregclenovi", "a-podgevalrabot", "a-pregdogvrab", "a-pregevpotrabot", _
                     "-", "a-izvstaz"}
    End If

    ' acM matters only for modes outside Kadrovo, PlataIKadrovo and RabVreme. There, a value of
    ' "P" gives the full attendance submenu and anything else gives the bare header.
    acM = Zemi.DaliRabPL
    If TekParam.ProgramOpciiMenija = LorriBex.OpcProgram.Kadrovo OrElse TekParam.ProgramOpciiMenija = LorriBex.OpcProgram.PlataIKadrovo OrElse TekParam.ProgramOpciiMenija = LorriBex.OpcProgram.RabVreme Then
      MeniMdi7 = New String() {"a-meni7", "a-vlizl", "a-prisutnost", "a-popravivlizl", "a-rabkalendar", "-", "a-pregvlzil", "a-rekapsati", "a-edenkod", "a-zarabmap", "a-prekuvremeno", "a-izvzadocneti"}
    ElseIf acM = "P" Then
      MeniMdi7 = New String() {"a-meni7", "a-vlizl", "a-prisutnost", "a-popravivlizl", "a-rabkalendar", "-", "a-pregvlzil", "a-rekapsati", "a-edenkod", "a-zarabmap", "a-prekuvremeno", "a-izvzadocneti"}
    Else
      MeniMdi7 = New String() {"a-meni7"}
    End If

    ' Submenus 8, 9 and 11 are header only.
    MeniMdi8 = New String() {"a-meni8"}

    MeniMdi9 = New String() {"a-meni9"}

    MeniMdi10 = New String() {"a-meni10", _
                              "a-pomos", _
                              "a-about", _
                              "a-frmvlizl"}
    MeniMdi11 = New String() {"a-meni11"}

    ' ReDim to -1 yields zero-length arrays, not Nothing. UBound on them returns -1, which the
    ' "UBound(aM) <= -1" checks and the loops elsewhere depend on.
    ReDim MeniMdiX(-1)
    ReDim MeniMdiX2(-1)

    ReDim MeniMdiProd(-1)

    ' MeniMdiProd stays empty unless Zemi.MeniProdMatDok is "D". In that case it is passed with
    ' "a-matdok" to UnvPole.DodajElementBaza.
    If Zemi.MeniProdMatDok = "D" Then
      UnvPole.DodajElementBaza(MeniMdiProd, "a-matdok")
    End If

    ' This assigns the reference, so MeniDod1 and MeniMdi3 are one array.
    MeniDod1 = MeniMdi3

    MeniDod2 = New String() {"a-pdrugimat"}

    MeniDod3 = New String() {"a-drugimat"}

    MeniDod4 = New String() {"a-obrpopisi"}

    MeniDod5 = New String() {"a-preg_popisi_se"}

    MeniDod6 = New String() {"a-kup", "a-dob"}

    MeniDod7 = New String() {"a-kompenzacii"}

    MeniDod8 = New String() {"a-pecdok"}

    MeniDod9 = New String() {"a-fin_razl"}

    MeniDod10 = New String() {"a-proiz"}

    ' The order here is the order of the MDI submenus. Only this set is read by DajSiteMoznosti
    ' and MoznostMdiPostoi.
    MeniMdi = New String()() {MeniMdi1, MeniMdi2, MeniMdi3, MeniMdi4, MeniMdi5, MeniMdi6, _
                              MeniMdi7, MeniMdi10}

    ' An empty array literal, not Nothing. LocirajMeni therefore loops zero times and returns
    ' False for any "+" entry.
    MeniMdiDodatni = New String()() {}

    ' MeniMdi1 here is the same array object as MeniMdi(0), so an in-place change to its elements
    ' shows in both sets.
    MeniMdiSamoX = New String()() {MeniMdi1, MeniMdiX, MeniMdiX2, MeniMdi10}

    MeniMdiSamoProd = New String()() {MeniMdiProd, MeniMdi10}

    ' Square menus follow the same mode pattern. Within Plata, KMeni1 set first serves SR and the
    ' default country, and KS replaces it with a reordered list.
    If TekParam.ProgramOpciiMenija = LorriBex.OpcProgram.Plata Then
      KMeni1 = New String() {"Meni1Nasl", "a-primateli", "a-banki", "a-komint", _
                      "a-opstini", "a-programi", "a-nacpresz", "a-zadrski", "a-zarab"}

      If TekParam.Drzava = "SR" Then
        KMeni2 = New String() {"Meni3Nasl", _
                               "a-rabotnici", _
                                "a-podmes", "a-mesparam", _
                                "a-zarabsite", "a-zarabeden", _
                                "a-zadrzsite", "a-zardzeden"}

        KMeni4 = New String() {"Meni4Nasl", _
                              "a-ispllisti", "a-rekapplata", "a-preglvnzadr", _
                                "a-spisbanka", "a-rekapzadrs", "a-kartvrab", "a-podgrekapobrasci"}

        ' For SR the third square carries only its title.
        KMeni3 = New String() {"Meni2Nasl"}

        ' drzava KS
      ElseIf TekParam.Drzava = "KS" Then
        KMeni1 = New String() {"Meni1Nasl", "a-primateli", "a-banki", "a-komint", _
                                      "a-opstini", "a-nacpresz", "a-zadrski", "a-zarab", _
                                      "a-programi"}

        KMeni2 = New String() {"Meni3Nasl", _
                               "a-rabotnici", _
                                "a-podmes", "a-mesparam", _
                                "a-zarabsite", "a-zarabeden", _
                                "a-zadrzsite", "a-zardzeden", _
                                "a-plata"}
        KMeni3 = New String() {"a-meni5", _
                                "a-procostv"}

        KMeni4 = New String() {"Meni4Nasl", _
                              "a-ispllisti", "a-rekapplata", "a-preglvnzadr", "a-rekappddmp", _
                                "a-spisbanka", "a-rekapzadrs", "a-kartvrab", "a-prijavapddgi"}
      Else

        KMeni2 = New String() {"Meni3Nasl", _
                               "a-rabotnici", _
                                "a-podmes", "a-mesparam", _
                                "a-zarabsite", "a-zarabeden", _
                                "a-zadrzsite", "a-zardzeden", _
                                "a-plata", "a-mppp"}

        KMeni3 = New String() {"a-meni5", _
                                "a-plata", "a-mppp", "a-vndatisp", "a-mpinavans", "a-pddgi", "a-expzadr", "a-procostv", _
                                "a-obrvnzaraborged", "a-obrvlizlrab", "a-impxls"}

        KMeni4 = New String() {"Meni4Nasl", _
                              "a-ispllisti", "a-rekapplata", "a-preglvnzadr", "a-rekappddmp", _
                                "a-spisbanka", "a-rekapzadrs", "a-kartvrab", "a-prijavapddgi", "a-spisokfzo"}

        ' With ImaProgrami "D", the third and fourth squares are replaced by program-oriented
        ' lists. This discards the country lists just built.
        If TekParam.ImaProgrami = "D" Then
          KMeni3 = New String() {"Meni3Nasl", _
                                  "a-promstaz", "a-vnprogr", _
                                    "a-vndrisplati", "a-vndrisplatisite", "a-edenkod", _
                                    "a-preglzdravpregl", "a-preglobukivrab", "a-preglresvrab"}
          KMeni4 = New String() {"Meni4Nasl", _
                                 "a-ispllisti", "a-rekapplata", "a-preglpersdanok", "a-spisokfzo", _
                                   "a-spisbanka", "a-rekapzadrs", "a-kartvrab", "a-rekapprogrami", "a-preglprogramigodmes"}
        End If
      End If

    ElseIf TekParam.ProgramOpciiMenija = LorriBex.OpcProgram.Kadrovo Then

      KMeni1 = New String() {"Meni1Nasl", "a-firmi", _
                             "a-opstini", "a-orged", _
                             "a-programi", "a-strsprema", "a-rabmesta", "a-obrazovanie", "a-stsrabmesto", "a-tipreseniavrab", "a-tipobuki"}

      KMeni2 = New String() {"Meni3Nasl", _
                              "a-rabotnici", "a-promstaz", "a-izvkadrovo", _
                              "-", _
                              "a-zdravpreglvrab", "a-obukivrab", "a-resenijavrab"}

      KMeni3 = New String() {"Meni2Nasl", _
                              "a-vlizl", "a-prisutnost", "a-popravivlizl", "a-rabkalendar", "a-pregvlzil", "a-rekapsati", "a-edenkod", "a-prekuvremeno", "a-izvzadocneti"}
      KMeni4 = New String() {"Meni4Nasl", _
                             "a-preglzdravpregl", "a-preglobukivrab", "a-preglresvrab", _
                             "a-pregdogvrab", "a-pregevpotrabot"}

    ElseIf TekParam.ProgramOpciiMenija = LorriBex.OpcProgram.RabVreme Then

      KMeni1 = New String() {"Meni1Nasl", "a-prisutnost", "a-rabkalendar"}
      KMeni2 = New String() {"Meni3Nasl", "a-vlizl"}
      KMeni3 = New String() {"Meni2Nasl", "a-popravivlizl"}
      KMeni4 = New String() {"Meni4Nasl", _
                             "a-pregvlzil", "a-rekapsati", "a-edenkod", "a-prekuvremeno", "a-izvzadocneti"}
    Else
      KMeni1 = New String() {"Meni1Nasl", "a-primateli", "a-banki", "a-komint", _
                          "a-opstini", "a-programi", "a-nacpresz", "a-zadrski", "a-zarab"}

      KMeni2 = New String() {"Meni3Nasl", _
                             "a-rabotnici", _
                              "a-podmes", "a-mesparam", _
                              "a-zarabsite", "a-zarabeden", _
                              "a-zadrzsite", "a-zardzeden", _
                              "a-plata", "a-mppp", _
                              "a-vndatisp"}

      KMeni3 = New String() {"Meni2Nasl", _
                              "a-prisutnost", "a-rabkalendar", "a-pregvlzil", "a-rekapsati", "a-edenkod", _
                              "a-preglzdravpregl", "a-preglobukivrab", "a-preglresvrab", _
                              "a-prekuvremeno", "a-izvzadocneti"}
      ' IIf returns Object, and Option Strict On forbids implicit narrowing, hence Konv.ObjVoStr.
      ' When FirmaRPT equals the tested literal, "a-rekapdrisplati" takes the place of
      ' "a-kartvrab".
      KMeni4 = New String() {"Meni4Nasl", _
                             "a-ispllisti", "a-rekapplata", "a-preglvnzadr", "a-spisokfzo", _
                             "a-spisbanka", "a-rekapzadrs", _
                             Konv.ObjVoStr(IIf(TekParam.FirmaRPT = "FOOM", "a-rekapdrisplati", "a-kartvrab")), _
                             "a-prijavapddgi", "a-primrab"}

      If TekParam.ImaProgrami = "D" Then
          KMeni3 = New String() {"Meni3Nasl", _
                                 "a-promstaz", "a-vnprogr", _
                                   "a-vndrisplati", "a-vndrisplatisite", "a-edenkod", _
                                   "a-preglzdravpregl", "a-preglobukivrab", "a-preglresvrab"}

          KMeni4 = New String() {"Meni4Nasl", _
                                                   "a-ispllisti", "a-rekapplata", "a-preglpersdanok", "a-spisokfzo", _
                                                      "a-spisbanka", "a-rekapzadrs", _
                                                      Konv.ObjVoStr(IIf(TekParam.FirmaRPT = "FOOM", "a-rekapdrisplati", "a-kartvrab")), _
                                                                        "a-rekapprogrami", "a-preglprogramigodmes"}
      End If

      
    End If

      ' Squares 5 to 9 hold only their titles in every mode.
      KMeni5 = New String() {"Meni5Nasl"}
      KMeni6 = New String() {"Meni6Nasl"}
      KMeni7 = New String() {"Meni7Nasl"}
      KMeni8 = New String() {"Meni8Nasl"}
      KMeni9 = New String() {"Meni9Nasl"}

    ' Nine slots, indexed 0 to 8 by DodajEdnoMeniKvadr, ZameniKvadr and BrisiPodMeniKvadr.
    MeniKvadr = New String()() {KMeni1, KMeni2, KMeni3, KMeni4, KMeni5, KMeni6, _
                                            KMeni7, KMeni8, KMeni9}

    ' MeniPrazen must be assigned before the two sets below, because an array initializer stores
    ' the reference current at that moment.
    MeniPrazen = New String() {"a-meni-prazen"}

    ' The first two slots are the empty MeniMdiX arrays, and the remaining seven are the
    ' placeholder.
    MeniKvadrSamoX = New String()() {MeniMdiX, MeniMdiX2, MeniPrazen, MeniPrazen, _
                              MeniPrazen, MeniPrazen, MeniPrazen, MeniPrazen, MeniPrazen}

    MeniKvadrSamoProd = New String()() {MeniMdiProd, MeniPrazen, MeniPrazen, MeniPrazen, _
    MeniPrazen, MeniPrazen, MeniPrazen, MeniPrazen, MeniPrazen}

    ' Resetting here means any earlier image map is dropped, so InicSlikiMap must run after this
    ' method.
    SlikiMap = New Hashtable
    SlikiteSeInicirani = False

  End Sub

  ''' <summary>
  ''' Fills SlikiMap once. The flag is set before the Adds, and a second call returns at once, which
  ''' matters because Hashtable.Add throws on a duplicate key. SlikiMap must already exist, so one
  ''' of the Inic methods has to run first.
  ''' </summary>
  Public Shared Sub InicSlikiMap()
    If SlikiteSeInicirani Then Return

    SlikiteSeInicirani = True

    SlikiMap.Add("a-kraj", "exit.ico")
    SlikiMap.Add("a-analfindok", "a-analfindok16.ico")
    SlikiMap.Add("a-analmatdok", "a-analmatdok16.ico")
    SlikiMap.Add("a-kalk", "a-kalk16.ico")
    SlikiMap.Add("a-kartart", "a-kartart16.ico")
    SlikiMap.Add("a-specifdob", "a-specifdob16.ico")
    SlikiMap.Add("a-specifkup", "a-specifkup16.ico")
    SlikiMap.Add("a-tekzal", "a-tekzal16.ico")
    SlikiMap.Add("a-pecdok", "print.ico")


  End Sub

  ''' <summary>
  ''' Returns "N" when KodAkcija is in the asSpecOpcii list and "D" for any other code, including
  ''' codes found in no menu.
  ''' </summary>
  Public Shared Function PoDefaultDozvolenaOpcija(ByVal KodAkcija As String) As String
    Dim asSpecOpcii() As String = {"qwe"}
    Dim iInd As Integer

    iInd = Array.IndexOf(asSpecOpcii, KodAkcija)
    If iInd >= 0 Then
      Return "N"
    Else
      Return "D"
    End If

  End Function

  ''' <summary>
  ''' Flattens every action code in MeniMdi into one array. Headers and "-" separators are left out,
  ''' and "+" entries are replaced by the codes of the submenu they point to. Duplicates are kept.
  ''' If MeniMdi is Nothing, the result is an empty array rather than Nothing.
  ''' </summary>
  Public Shared Function DajSiteMoznosti() As String()
    Dim asMoznosti(-1) As String
    Dim i As Integer
    Dim sKodAkcija As String
    Dim j As Integer

    If MeniMdi Is Nothing Then Return asMoznosti

    For i = 0 To UBound(MeniMdi)
      ' Starting at 1 skips the header in element 0. For example, the RabVreme submenu {"a-meni2"}
      ' contributes nothing.
      For j = 1 To UBound(MeniMdi(i))
        sKodAkcija = MeniMdi(i)(j)
        If sKodAkcija.EndsWith("+") Then
          RekurzDajSiteMoznosti(sKodAkcija, asMoznosti)
        Else
          If sKodAkcija = "-" Then
            Continue For
          Else
            ' The array grows by one element per code, so the result keeps the menu order.
            ReDim Preserve asMoznosti(UBound(asMoznosti) + 1)
            asMoznosti(UBound(asMoznosti)) = sKodAkcija
          End If
        End If
      Next
    Next

    Return asMoznosti
  End Function

  ''' <summary>
  ''' Appends the codes of the MeniMdiDodatni submenu named by a "+" entry to acMoznosti. Nested "+"
  ''' entries are followed recursively. When no submenu matches, nothing is added.
  ''' </summary>
  Private Shared Sub RekurzDajSiteMoznosti(ByVal KodAkcija As String, ByRef acMoznosti() As String)
    Dim aMeni() As String = Nothing
    Dim i As Integer

    ' Drops the trailing "+": "a-akontacii+" becomes "a-akontacii", which must equal element 0 of
    ' a submenu in MeniMdiDodatni.
    KodAkcija = KodAkcija.Substring(0, KodAkcija.Length - 1)

    If Not LocirajMeni(KodAkcija, aMeni, MeniMdiDodatni) Then Exit Sub

    For i = 1 To UBound(aMeni)
     KodAkcija = aMeni(i)
     If KodAkcija.EndsWith("+") Then
       RekurzDajSiteMoznosti(KodAkcija, acMoznosti)
      Else
       If KodAkcija = "-" Then
         Continue For
       Else
         ReDim Preserve acMoznosti(UBound(acMoznosti) + 1)
         acMoznosti(UBound(acMoznosti)) = KodAkcija
       End If
     End If
    Next

  End Sub

  ''' <summary>
  ''' Linear search of a menu set for the first submenu whose element 0 equals KodAkcija. On success
  ''' MeniDod receives that submenu's array itself, not a copy, and True is returned. On a miss
  ''' MeniDod is left untouched.
  ''' </summary>
  Public Shared Function LocirajMeni(ByVal KodAkcija As String, ByRef MeniDod() As String, _
  ByRef MeniDodMdiPole()() As String) As Boolean
    Dim i As Integer

    If MeniDodMdiPole Is Nothing Then Return False

    For i = 0 To UBound(MeniDodMdiPole)
      If MeniDodMdiPole(i)(0) = KodAkcija Then
        MeniDod = MeniDodMdiPole(i)
        Return True
      End If
    Next
    Return False
  End Function

  ''' <summary>
  ''' Returns the icon file name for a code. It returns Nothing before InicSlikiMap has run or when
  ''' the code has no entry, since Hashtable.Item yields Nothing for a missing key.
  ''' </summary>
  Public Shared Function DajSlika(ByVal KodSlika As String) As String

    If Not SlikiteSeInicirani Then Return Nothing

    Dim obj As Object = SlikiMap.Item(KodSlika)
    If obj Is Nothing Then Return Nothing

    Dim str As String = Convert.ToString(obj)

    Return str

  End Function

  ''' <summary>
  ''' These properties return the shared arrays themselves, so a caller that changes elements
  ''' through them changes this class's state.
  ''' </summary>
  Public Shared ReadOnly Property ToolMeniDefinicija() As String()
    Get
      Return ToolMeni
    End Get

  End Property
  ''' <summary>
  ''' Unlike the others, this returns a new one-element array on every call.
  ''' </summary>
  Public Shared ReadOnly Property ToolMeniSamoXDefinicija() As String()
    Get
      Return New String() {"prazen"}

    End Get

  End Property

  Public Shared ReadOnly Property ToolMeniSliki() As String()
    Get
      Return ToolSliki
    End Get

  End Property

  Public Shared ReadOnly Property MdiMeniDefinicija() As String()()

    Get
      Return MeniMdi
    End Get

  End Property

  Public Shared ReadOnly Property MdiMeniSamoXDefinicija() As String()()

    Get
      Return MeniMdiSamoX
    End Get

  End Property

  Public Shared ReadOnly Property MdiMeniSamoProdDefinicija() As String()()

    Get
      Return MeniMdiSamoProd
    End Get

  End Property

  Public Shared ReadOnly Property MdiMeniDodatniDefinicija() As String()()

    Get
      Return MeniMdiDodatni
    End Get

  End Property

  Public Shared ReadOnly Property KvadrMeniDefinicija() As String()()
    Get
      Return MeniKvadr
    End Get

  End Property
  Public Shared ReadOnly Property KvadrMeniSamoXDefinicija() As String()()
    Get
      Return MeniKvadrSamoX
    End Get
  End Property
  Public Shared ReadOnly Property KvadrMeniSamoProdDefinicija() As String()()
  Get
    Return MeniKvadrSamoProd
  End Get
End Property

  ' kod SamoXMeni nema potreba od dodavanje pa nemam napraveno za SamoXMeni
  Public Shared Sub DodajOdzemiMoznost(ByVal wPodMeni As String, ByVal wMoznost As String, ByVal wAktDaNe As String, _
  ByVal wLinijaPred As String, ByVal wPredMoznost As String)

    ' The search order is square menus, then MDI, then extra submenus, and the first set
    ' containing a submenu with header wPodMeni handles the request. Square menus are always told
    ' "N" for the separator. A wAktDaNe value other than "D" or "N" does nothing.
    If wAktDaNe = "D" Then
      If Dodaj_1_Moznost(MeniKvadr, wPodMeni, wMoznost, "N", wPredMoznost) Then Return
      If Dodaj_1_Moznost(MeniMdi, wPodMeni, wMoznost, wLinijaPred, wPredMoznost) Then Return
      If Dodaj_1_Moznost(MeniMdiDodatni, wPodMeni, wMoznost, wLinijaPred, wPredMoznost) Then Return
    ElseIf wAktDaNe = "N" Then
      If Odzemi_1_Moznost(MeniKvadr, wPodMeni, wMoznost) Then Return
      If Odzemi_1_Moznost(MeniMdi, wPodMeni, wMoznost) Then Return
      If Odzemi_1_Moznost(MeniMdiDodatni, wPodMeni, wMoznost) Then Return
    End If

  End Sub

  ''' <summary>
  ''' Inserts wMoznost into the first submenu of MeniSite whose header is wPodMeni. By default it
  ''' appends; if wPredMoznost is given and found, it inserts just before it, optionally preceded by
  ''' a "-" line. Returns True once that submenu is found, and False when no submenu matches.
  ''' </summary>
  Private Shared Function Dodaj_1_Moznost(ByRef MeniSite()() As String, ByVal wPodMeni As String, ByVal wMoznost As String, _
                             ByVal wLinijaPred As String, ByVal wPredMoznost As String) As Boolean
    Dim i As Integer
    Dim aM() As String
    Dim wKCApp As Boolean
    Dim wKCPred As Integer

    For i = 0 To UBound(MeniSite)

      aM = MeniSite(i)
      ' Zero-length submenus such as MeniMdiX have no element 0 to compare, so they are skipped.
      If UBound(aM) <= -1 Then Continue For

      If aM(0) = wPodMeni Then

        ' If the option already exists, it returns True without changes, so a repeated add leaves
        ' the submenu as it was. IndexOf also checks element 0, so a code equal to the header
        ' counts as present.
        If System.Array.IndexOf(aM, wMoznost) >= 0 Then Return True

        wKCApp = False
        ' The default insertion index is one past the end, which is an append. Example: for
        ' {"a-meni7","a-vlizl"} it is 2.
        wKCPred = UBound(aM) + 1
        If wPredMoznost <> "" Then
          Dim inx As Integer = System.Array.IndexOf(aM, wPredMoznost)
          ' If wPredMoznost is missing, the option is still appended at the end instead of
          ' failing.
          If inx >= 0 Then
            wKCPred = inx
            wKCApp = True
          End If
        End If

        ' Example: aM={"h","a","b"}, wPredMoznost "b" gives index 2. With "D" the array grows to
        ' 5, UnvPole.ShiftNadolu is called with shift 2, slot 2 gets "-" and slot 3 the new
        ' option. ShiftNadolu is called only when inserting inside the array, because an append
        ' already has free slots at the end.
        If wLinijaPred = "D" Then
          ReDim Preserve aM(UBound(aM) + 2)
          If wKCApp Then UnvPole.ShiftNadolu(aM, wKCPred, 2)
          aM(wKCPred) = "-"
          wKCPred += 1
        Else
          ReDim Preserve aM(UBound(aM) + 1)
          If wKCApp Then UnvPole.ShiftNadolu(aM, wKCPred, 1)
        End If
        ' The stored value is trimmed, but the duplicate check above used the untrimmed wMoznost.
        aM(wKCPred) = wMoznost.Trim
        ' ReDim Preserve produced a new array, so it must be written back into the set or the
        ' change would be lost.
        MeniSite(i) = aM
        Return True
      End If
    Next

    Return False
  End Function

  ''' <summary>
  ''' Removes wMoznost from the first submenu headed wPodMeni, or the whole submenu when wMoznost is
  ''' "celomeni". Returns True as soon as the header matches, even if the option is absent, so the
  ''' caller stops searching the other sets.
  ''' </summary>
  Private Shared Function Odzemi_1_Moznost(ByRef MeniSite()() As String, ByVal wPodMeni As String, ByVal wMoznost As String) As Boolean
    Dim i As Integer
    Dim aM() As String
    Dim wKCPred As Integer

    For i = 0 To UBound(MeniSite)

      aM = MeniSite(i)

      If UBound(aM) <= -1 Then Continue For
      If aM(0) = wPodMeni Then
        ' Removes the entire submenu from the set. This is why MeniSite is ByRef: the ReDim
        ' replaces the caller's outer array.
        If wMoznost = "celomeni" Then
          ShiftOstatok(MeniSite, i)
          ReDim Preserve MeniSite(UBound(MeniSite) - 1)
          Return True
        End If

        wKCPred = System.Array.IndexOf(aM, wMoznost)

        If wKCPred < 0 Then Return True

        ' Example: {"h","a","b","c"} with "a" at 1 becomes {"h","b","c","c"} in place, then ReDim
        ' trims it to {"h","b","c"}. The shift happens inside the existing array, so any other
        ' slot sharing that array sees the shifted contents.
        ShiftOstatok(aM, wKCPred)
        ReDim Preserve aM(UBound(aM) - 1)
        MeniSite(i) = aM
        Return True
      End If
    Next

    Return False
  End Function

  ''' <summary>
  ''' With wIndexNula True, the new submenu replaces slot 0, the admin menu slot. Otherwise it is
  ''' appended after the last submenu. MeniMdi must already be built.
  ''' </summary>
  Public Shared Sub DodajEdnoMeniMdi(ByVal acMeni() As String, ByVal wIndexNula As Boolean)
    If wIndexNula Then
      MeniMdi(0) = acMeni
    Else
      ReDim Preserve MeniMdi(UBound(MeniMdi) + 1)
      MeniMdi(UBound(MeniMdi)) = acMeni
    End If

  End Sub

  ''' <summary>
  ''' Replaces a square submenu in place. An index above the last slot is ignored, so the set keeps
  ''' its nine entries.
  ''' </summary>
  Public Shared Sub DodajEdnoMeniKvadr(ByVal acMeni() As String, ByVal wIndex As Integer)

    If wIndex <= UBound(MeniKvadr) Then
      MeniKvadr(wIndex) = acMeni
    End If

  End Sub
  ''' <summary>
  ''' Rebuilds the full toolbar, then keeps only the entries whose code appears in some MDI submenu,
  ''' keeping ToolSliki aligned. Blank and separator entries are tested like actions and survive
  ''' only if that exact string is in a submenu. Example for RabVreme: {"prazen","separ","a-vlizl"}
  ''' becomes {"a-vlizl"} with image {"RabVreme"}. MeniMdi must be built first.
  ''' </summary>
  Public Shared Sub ReduciranToolBar()
    DefToolBar()
    Dim abPostoi(UBound(ToolMeni)) As Boolean
    Dim i As Integer
    For i = 0 To UBound(ToolMeni)
      abPostoi(i) = MoznostMdiPostoi(ToolMeni(i))
    Next
    Dim ip As Integer = -1
    ' Compaction in place: ip never exceeds i, so each entry is read before any write can
    ' overwrite it.
    For i = 0 To UBound(ToolMeni)
      If abPostoi(i) Then
        ip += 1
        ToolMeni(ip) = ToolMeni(i)
        ToolSliki(ip) = ToolSliki(i)
      End If
    Next

    ' If nothing survives, the arrays fall back to the single blank entry instead of becoming
    ' zero-length.
    If ip < 0 Then
      PrazenToolBar()
    Else
      ReDim Preserve ToolMeni(ip)
      ReDim Preserve ToolSliki(ip)
    End If
  End Sub

  ''' <summary>
  ''' True when any MeniMdi submenu contains the code. Element 0 is searched too, so a header code
  ''' also matches.
  ''' </summary>
  Private Shared Function MoznostMdiPostoi(ByVal wMoznost As String) As Boolean
    Dim i As Integer
    Dim aM() As String
    For i = 0 To UBound(MeniMdi)
      aM = MeniMdi(i)
      If UBound(aM) > -1 AndAlso System.Array.IndexOf(aM, wMoznost) >= 0 Then
        Return True
      End If
    Next
    Return False
  End Function

  ''' <summary>
  ''' Moves every element after wPoc up by one. The last element is left duplicated, and callers
  ''' remove it with ReDim Preserve.
  ''' </summary>
  Private Shared Sub ShiftOstatok(ByVal acMeni() As String, ByVal wPoc As Integer)
    Dim i As Integer
    For i = wPoc To UBound(acMeni) - 1
      acMeni(i) = acMeni(i + 1)
    Next
  End Sub

  ''' <summary>
  ''' The same shift for a set of submenus, used when "celomeni" removes a whole submenu.
  ''' </summary>
  Private Shared Sub ShiftOstatok(ByVal MeniSite()() As String, ByVal wPoc As Integer)
    Dim i As Integer
    For i = wPoc To UBound(MeniSite) - 1
      MeniSite(i) = MeniSite(i + 1)
    Next
  End Sub
  ''' <summary>
  ''' Swaps two square submenus by reference. Both indexes must lie within 0 to 8 of the built set.
  ''' </summary>
  Public Shared Sub ZameniKvadr(ByVal wPrvo As Integer, ByVal wVtoro As Integer)
    Dim aTemp() As String = MeniKvadr(wPrvo)
    MeniKvadr(wPrvo) = MeniKvadr(wVtoro)
    MeniKvadr(wVtoro) = aTemp
  End Sub

  ''' <summary>
  ''' Replaces the square submenu at a zero-based index with a header-only array. This clears its
  ''' actions and gives it the header wNovoIme.
  ''' </summary>
  Public Shared Sub BrisiPodMeniKvadr(ByVal wKoePodMeni0Bazirano As Integer, ByVal wNovoIme As String)
    MeniKvadr(wKoePodMeni0Bazirano) = New String() {wNovoIme}
  End Sub
  ''' <summary>
  ''' The same as BrisiPodMeniKvadr, applied to the MDI menu set.
  ''' </summary>
  Public Shared Sub BrisiPodMeniMdi(ByVal wKoePodMeni0Bazirano As Integer, ByVal wNovoIme As String)
    MeniMdi(wKoePodMeni0Bazirano) = New String() {wNovoIme}
  End Sub

End Class
