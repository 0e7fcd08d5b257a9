' Supplies the program's user-interface text from embedded .NET resource tables and chooses which
' language set those tables come from. resMeniKS exposes each entry of one fixed menu table as a
' read-only string property over a single cached ResourceManager. ResNasi.PostaviIminja has to run
' first. From a language suffix it builds the base names of all the tables and records the suffix
' in Kultura, which the factory methods, StatusPor and CenaNabSifr read later. The factory methods
' return ResN managers, whose GetStrRob turns a missing key or a failed lookup into an empty
' string. UslNajdiTekst relies on GetStrRob to resolve column captions that carry a k- prefix.
Imports System.Globalization

Namespace My.Resources
    ''' <summary>
    ''' Read-only accessors for the strings of the wPlata5.resMeniKS table. Every member is Shared,
    ''' so callers read resMeniKS.a_about and the rest without creating an instance. Each property
    ''' asks the one shared ResourceManager for a single key in the culture held by Culture, and
    ''' gets Nothing when that key is absent from the table and its fallbacks. The
    ''' DebuggerNonUserCode attribute makes the debugger step over these members.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0")> _
    Friend Class resMeniKS
        
        ''' <summary>
        ''' Cached manager for the resMeniKS table. It stays Nothing until the ResourceManager
        ''' property first runs, and every string property then reuses it, so the manager is built
        ''' once and shared by all lookups.
        ''' </summary>
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        ''' <summary>
        ''' Culture passed to every GetString call. While it is Nothing, ResourceManager uses the
        ''' current UI culture of the calling thread, so the strings follow that thread's setting
        ''' rather than a fixed language.
        ''' </summary>
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        ''' <summary>
        ''' The constructor only calls the base constructor. Because every member is Shared, no
        ''' caller needs an instance, and the attribute suppresses the analyzer warning that the
        ''' constructor is never called.
        ''' </summary>
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
        Friend Sub New()
            MyBase.New()
        End Sub
        
        ''' <summary>
        ''' Creates the manager on first use and caches it. The base name wPlata5.resMeniKS is the
        ''' same name ResNasi.PostaviIminja builds for ImeResMeni when given the suffix KS, so in
        ''' that mode this class and a ResN from ResMeniDaj read the same table.
        ''' </summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                ' ReferenceEquals is a plain reference test, so creation happens only while the
                ' field is still unset; nothing in this class ever sets resourceMan back to
                ' Nothing.
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    ' The resources are read from the assembly that defines resMeniKS itself.
                    ' ResMeniDaj, by contrast, searches the assembly that defines mdiPrv.
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("wPlata5.resMeniKS", GetType(resMeniKS).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        ''' <summary>
        ''' The field behind this property is Shared, so setting it changes the culture for every
        ''' later property read across the whole program. Setting it back to Nothing returns lookups
        ''' to the current UI culture.
        ''' </summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property _a_rabzadolzoprema_() As String
            Get
                ' The key here is the text a-rabzadolzoprema wrapped in literal double-quote
                ' characters, written as doubled quotes inside the VB literal. It therefore names
                ' a different entry from the one a_rabzadolzoprema reads, and an entry stored
                ' without the quotes will not match here.
                Return ResourceManager.GetString("""a-rabzadolzoprema""", resourceCulture)
            End Get
        End Property
        
        ''' <summary>
        ''' The properties from here on share one pattern. The property name is the resource key
        ''' with each hyphen turned into an underscore, because hyphens are not allowed in
        ''' identifiers, and the getter returns that entry's text; for example, a_akt_levo reads the
        ''' key a-akt-levo.
        ''' </summary>
        Friend Shared ReadOnly Property a_about() As String
            Get
                ' With Culture left at Nothing, the lookup walks from the current UI culture's
                ' table back to the neutral table and returns Nothing if no table has the key.
                Return ResourceManager.GetString("a-about", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_akontacii() As String
            Get
                Return ResourceManager.GetString("a-akontacii", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_akt_levo() As String
            Get
                ' Both hyphens of a-akt-levo appear as underscores in the property name; the key
                ' itself keeps the hyphens.
                Return ResourceManager.GetString("a-akt-levo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_avansieden() As String
            Get
                Return ResourceManager.GetString("a-avansieden", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_avansisite() As String
            Get
                Return ResourceManager.GetString("a-avansisite", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_avtkont() As String
            Get
                Return ResourceManager.GetString("a-avtkont", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_backupbaza() As String
            Get
                Return ResourceManager.GetString("a-backupbaza", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_banki() As String
            Get
                Return ResourceManager.GetString("a-banki", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_brsfindok() As String
            Get
                Return ResourceManager.GetString("a-brsfindok", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_clensemejstvo() As String
            Get
                Return ResourceManager.GetString("a-clensemejstvo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_crticki() As String
            Get
                Return ResourceManager.GetString("a-crticki", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_danociknizi() As String
            Get
                Return ResourceManager.GetString("a-danociknizi", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_dosievrab() As String
            Get
                Return ResourceManager.GetString("a-dosievrab", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_edenkod() As String
            Get
                Return ResourceManager.GetString("a-edenkod", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_edit_xml() As String
            Get
                ' Only the first separator in this key is a hyphen; the underscore in edit_xml is
                ' part of the stored key, so the lookup is for a-edit_xml, not a-edit-xml.
                Return ResourceManager.GetString("a-edit_xml", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_evalrabot() As String
            Get
                Return ResourceManager.GetString("a-evalrabot", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_evpotrabot() As String
            Get
                Return ResourceManager.GetString("a-evpotrabot", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_expzadr() As String
            Get
                Return ResourceManager.GetString("a-expzadr", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_firmi() As String
            Get
                Return ResourceManager.GetString("a-firmi", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_gododmori() As String
            Get
                Return ResourceManager.GetString("a-gododmori", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_isplataobvrznik() As String
            Get
                Return ResourceManager.GetString("a-isplataobvrznik", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_isplati() As String
            Get
                Return ResourceManager.GetString("a-isplati", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_ispllisti() As String
            Get
                Return ResourceManager.GetString("a-ispllisti", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_izvkadrovo() As String
            Get
                Return ResourceManager.GetString("a-izvkadrovo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_izvplata() As String
            Get
                Return ResourceManager.GetString("a-izvplata", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_izvstaz() As String
            Get
                Return ResourceManager.GetString("a-izvstaz", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_jazici() As String
            Get
                Return ResourceManager.GetString("a-jazici", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_kartdrisplati() As String
            Get
                Return ResourceManager.GetString("a-kartdrisplati", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_kartvrab() As String
            Get
                Return ResourceManager.GetString("a-kartvrab", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_kartzadrs() As String
            Get
                Return ResourceManager.GetString("a-kartzadrs", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_kniziplata() As String
            Get
                Return ResourceManager.GetString("a-kniziplata", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_komint() As String
            Get
                Return ResourceManager.GetString("a-komint", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_konfigizm() As String
            Get
                Return ResourceManager.GetString("a-konfigizm", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_konfigplata() As String
            Get
                Return ResourceManager.GetString("a-konfigplata", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_konfkolkartvrab() As String
            Get
                Return ResourceManager.GetString("a-konfkolkartvrab", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_konfplfile() As String
            Get
                Return ResourceManager.GetString("a-konfplfile", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_kor_po_grupi() As String
            Get
                ' Same mix as above: the stored key is a-kor_po_grupi, with underscores kept as
                ' written after the leading hyphen.
                Return ResourceManager.GetString("a-kor_po_grupi", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_kraj() As String
            Get
                ' a-kraj is a separate entry from the Kraj key read further down. ResourceManager
                ' matches names exactly, including case, unless IgnoreCase is set, so editing one
                ' entry leaves the other untouched.
                Return ResourceManager.GetString("a-kraj", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_kritevalrab() As String
            Get
                Return ResourceManager.GetString("a-kritevalrab", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_meni_prazen() As String
            Get
                ' a-meni-prazen keeps both of its hyphens in the key, while the property name
                ' shows both as underscores.
                Return ResourceManager.GetString("a-meni-prazen", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_meni1() As String
            Get
                ' The numeric part belongs to the key text, so a_meni10 reads a-meni10. The
                ' properties are ordered alphabetically by key, which places a_meni10 before
                ' a_meni2.
                Return ResourceManager.GetString("a-meni1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_meni10() As String
            Get
                Return ResourceManager.GetString("a-meni10", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_meni2() As String
            Get
                Return ResourceManager.GetString("a-meni2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_meni3() As String
            Get
                Return ResourceManager.GetString("a-meni3", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_meni4() As String
            Get
                Return ResourceManager.GetString("a-meni4", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_meni5() As String
            Get
                Return ResourceManager.GetString("a-meni5", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_meni6() As String
            Get
                Return ResourceManager.GetString("a-meni6", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_meni7() As String
            Get
                Return ResourceManager.GetString("a-meni7", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_meni8() As String
            Get
                Return ResourceManager.GetString("a-meni8", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_mesparam() As String
            Get
                Return ResourceManager.GetString("a-mesparam", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_mpinavans() As String
            Get
                Return ResourceManager.GetString("a-mpinavans", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_mppp() As String
            Get
                Return ResourceManager.GetString("a-mppp", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_nacpresz() As String
            Get
                Return ResourceManager.GetString("a-nacpresz", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_obrazecnp() As String
            Get
                Return ResourceManager.GetString("a-obrazecnp", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_obrazovanie() As String
            Get
                Return ResourceManager.GetString("a-obrazovanie", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_obukivrab() As String
            Get
                Return ResourceManager.GetString("a-obukivrab", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_oprema() As String
            Get
                Return ResourceManager.GetString("a-oprema", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_opstini() As String
            Get
                Return ResourceManager.GetString("a-opstini", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_orged() As String
            Get
                Return ResourceManager.GetString("a-orged", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_password() As String
            Get
                Return ResourceManager.GetString("a-password", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_pddgi() As String
            Get
                Return ResourceManager.GetString("a-pddgi", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_plata() As String
            Get
                Return ResourceManager.GetString("a-plata", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_podgevalrabot() As String
            Get
                Return ResourceManager.GetString("a-podgevalrabot", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_podgod() As String
            Get
                Return ResourceManager.GetString("a-podgod", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_podgrabzadolzoprema() As String
            Get
                Return ResourceManager.GetString("a-podgrabzadolzoprema", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_podgrekapobrasci() As String
            Get
                Return ResourceManager.GetString("a-podgrekapobrasci", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_podmes() As String
            Get
                Return ResourceManager.GetString("a-podmes", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_podmesfile() As String
            Get
                Return ResourceManager.GetString("a-podmesfile", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_podzames() As String
            Get
                Return ResourceManager.GetString("a-podzames", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_popravivlizl() As String
            Get
                Return ResourceManager.GetString("a-popravivlizl", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_potvrda() As String
            Get
                Return ResourceManager.GetString("a-potvrda", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_potvrdav() As String
            Get
                Return ResourceManager.GetString("a-potvrdav", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_pregaktrabotgodmes() As String
            Get
                Return ResourceManager.GetString("a-pregaktrabotgodmes", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_pregbanki() As String
            Get
                Return ResourceManager.GetString("a-pregbanki", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_pregclenovi() As String
            Get
                Return ResourceManager.GetString("a-pregclenovi", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_pregdogvrab() As String
            Get
                Return ResourceManager.GetString("a-pregdogvrab", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_pregevpotrabot() As String
            Get
                Return ResourceManager.GetString("a-pregevpotrabot", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_pregfirmi() As String
            Get
                Return ResourceManager.GetString("a-pregfirmi", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_pregkomint() As String
            Get
                Return ResourceManager.GetString("a-pregkomint", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_pregkritevalrab() As String
            Get
                Return ResourceManager.GetString("a-pregkritevalrab", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_preglIzmRab() As String
            Get
                ' The capitals in a-preglIzmRab are part of the key; a lookup for an all-lowercase
                ' spelling would not find this entry under the default case-sensitive matching.
                Return ResourceManager.GetString("a-preglIzmRab", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_preglobraz() As String
            Get
                Return ResourceManager.GetString("a-preglobraz", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_preglobukivrab() As String
            Get
                Return ResourceManager.GetString("a-preglobukivrab", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_preglpersdanok() As String
            Get
                Return ResourceManager.GetString("a-preglpersdanok", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_preglrab() As String
            Get
                Return ResourceManager.GetString("a-preglrab", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_preglrabmesta() As String
            Get
                Return ResourceManager.GetString("a-preglrabmesta", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_preglresvrab() As String
            Get
                Return ResourceManager.GetString("a-preglresvrab", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_preglstsrabmesta() As String
            Get
                Return ResourceManager.GetString("a-preglstsrabmesta", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_preglstssprema() As String
            Get
                Return ResourceManager.GetString("a-preglstssprema", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_pregltipres() As String
            Get
                Return ResourceManager.GetString("a-pregltipres", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_preglvnzadr() As String
            Get
                Return ResourceManager.GetString("a-preglvnzadr", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_preglvnzarab() As String
            Get
                Return ResourceManager.GetString("a-preglvnzarab", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_preglzdravpregl() As String
            Get
                Return ResourceManager.GetString("a-preglzdravpregl", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_pregnacpresz() As String
            Get
                Return ResourceManager.GetString("a-pregnacpresz", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_pregoprema() As String
            Get
                Return ResourceManager.GetString("a-pregoprema", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_pregopstini() As String
            Get
                Return ResourceManager.GetString("a-pregopstini", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_pregorged() As String
            Get
                Return ResourceManager.GetString("a-pregorged", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_pregpodgod() As String
            Get
                Return ResourceManager.GetString("a-pregpodgod", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_pregpodmes() As String
            Get
                Return ResourceManager.GetString("a-pregpodmes", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_pregprimateli() As String
            Get
                Return ResourceManager.GetString("a-pregprimateli", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_pregprogrami() As String
            Get
                Return ResourceManager.GetString("a-pregprogrami", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_pregrabotnik() As String
            Get
                Return ResourceManager.GetString("a-pregrabotnik", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_pregvlzil() As String
            Get
                Return ResourceManager.GetString("a-pregvlzil", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_pregzadrOe() As String
            Get
                ' As with a-preglIzmRab, the capital O in a-pregzadrOe must match the stored key
                ' exactly.
                Return ResourceManager.GetString("a-pregzadrOe", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_pregzadrski() As String
            Get
                Return ResourceManager.GetString("a-pregzadrski", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_pregzarab() As String
            Get
                Return ResourceManager.GetString("a-pregzarab", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_prevzrabvreme() As String
            Get
                Return ResourceManager.GetString("a-prevzrabvreme", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_prijavapddgi() As String
            Get
                Return ResourceManager.GetString("a-prijavapddgi", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_primateli() As String
            Get
                Return ResourceManager.GetString("a-primateli", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_primrab() As String
            Get
                Return ResourceManager.GetString("a-primrab", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_prisutnost() As String
            Get
                Return ResourceManager.GetString("a-prisutnost", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_priv_koncept() As String
            Get
                Return ResourceManager.GetString("a-priv-koncept", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_privil() As String
            Get
                Return ResourceManager.GetString("a-privil", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_privorgtip() As String
            Get
                Return ResourceManager.GetString("a-privorgtip", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_procostv() As String
            Get
                Return ResourceManager.GetString("a-procostv", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_programi() As String
            Get
                Return ResourceManager.GetString("a-programi", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_prom_logo() As String
            Get
                ' The stored key is a-prom_logo, with the underscore kept; only the first
                ' separator is a hyphen.
                Return ResourceManager.GetString("a-prom_logo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_promstaz() As String
            Get
                Return ResourceManager.GetString("a-promstaz", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_rabkalendar() As String
            Get
                Return ResourceManager.GetString("a-rabkalendar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_rabmesta() As String
            Get
                Return ResourceManager.GetString("a-rabmesta", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_rabotnici() As String
            Get
                Return ResourceManager.GetString("a-rabotnici", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_rabzadolzoprema() As String
            Get
                ' This reads the unquoted key a-rabzadolzoprema, which is distinct from the quoted
                ' key read by _a_rabzadolzoprema near the top of the class.
                Return ResourceManager.GetString("a-rabzadolzoprema", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_rekapavansi() As String
            Get
                Return ResourceManager.GetString("a-rekapavansi", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_rekapdrisplati() As String
            Get
                Return ResourceManager.GetString("a-rekapdrisplati", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_rekappddmp() As String
            Get
                Return ResourceManager.GetString("a-rekappddmp", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_rekapplata() As String
            Get
                Return ResourceManager.GetString("a-rekapplata", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_rekapsati() As String
            Get
                Return ResourceManager.GetString("a-rekapsati", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_rekapzadrs() As String
            Get
                Return ResourceManager.GetString("a-rekapzadrs", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_resenijavrab() As String
            Get
                Return ResourceManager.GetString("a-resenijavrab", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_site1sif() As String
            Get
                Return ResourceManager.GetString("a-site1sif", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_sledenbrdok() As String
            Get
                Return ResourceManager.GetString("a-sledenbrdok", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_spisbanka() As String
            Get
                Return ResourceManager.GetString("a-spisbanka", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_spisnetbru() As String
            Get
                Return ResourceManager.GetString("a-spisnetbru", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_spisnezard() As String
            Get
                Return ResourceManager.GetString("a-spisnezard", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_spisokbanka() As String
            Get
                Return ResourceManager.GetString("a-spisokbanka", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_spisokfzo() As String
            Get
                Return ResourceManager.GetString("a-spisokfzo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_spiszarab() As String
            Get
                Return ResourceManager.GetString("a-spiszarab", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_statizv() As String
            Get
                Return ResourceManager.GetString("a-statizv", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_strsprema() As String
            Get
                Return ResourceManager.GetString("a-strsprema", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_stsrabmesto() As String
            Get
                Return ResourceManager.GetString("a-stsrabmesto", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_tekopc() As String
            Get
                Return ResourceManager.GetString("a-tekopc", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_tekpodatoci() As String
            Get
                Return ResourceManager.GetString("a-tekpodatoci", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_tipobuki() As String
            Get
                Return ResourceManager.GetString("a-tipobuki", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_tipreseniavrab() As String
            Get
                Return ResourceManager.GetString("a-tipreseniavrab", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_truncatelog() As String
            Get
                Return ResourceManager.GetString("a-truncatelog", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_virman() As String
            Get
                Return ResourceManager.GetString("a-virman", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_vlizl() As String
            Get
                Return ResourceManager.GetString("a-vlizl", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_vnavansipresmzadr() As String
            Get
                Return ResourceManager.GetString("a-vnavansipresmzadr", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_vndatisp() As String
            Get
                Return ResourceManager.GetString("a-vndatisp", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_vndrisplati() As String
            Get
                Return ResourceManager.GetString("a-vndrisplati", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_vndrisplatisite() As String
            Get
                Return ResourceManager.GetString("a-vndrisplatisite", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_vndrzadrski() As String
            Get
                Return ResourceManager.GetString("a-vndrzadrski", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_vnprogr() As String
            Get
                Return ResourceManager.GetString("a-vnprogr", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_vredbod() As String
            Get
                Return ResourceManager.GetString("a-vredbod", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_zadrski() As String
            Get
                Return ResourceManager.GetString("a-zadrski", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_zadrzsite() As String
            Get
                Return ResourceManager.GetString("a-zadrzsite", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_zarab() As String
            Get
                Return ResourceManager.GetString("a-zarab", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_zarabeden() As String
            Get
                Return ResourceManager.GetString("a-zarabeden", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_zarabpreth() As String
            Get
                Return ResourceManager.GetString("a-zarabpreth", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_zarabsite() As String
            Get
                Return ResourceManager.GetString("a-zarabsite", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_zardzeden() As String
            Get
                Return ResourceManager.GetString("a-zardzeden", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property a_zdravpreglvrab() As String
            Get
                Return ResourceManager.GetString("a-zdravpreglvrab", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property aa_komerc() As String
            Get
                ' aa-komerc begins with a doubled a, which sorts it after all the a- keys; the
                ' property name follows the same hyphen-to-underscore rule.
                Return ResourceManager.GetString("aa-komerc", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property KopceDA() As String
            Get
                ' The keys from here on carry no a- prefix and contain no hyphens, so each
                ' property name equals its key exactly.
                Return ResourceManager.GetString("KopceDA", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property KopceNE() As String
            Get
                Return ResourceManager.GetString("KopceNE", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Kraj() As String
            Get
                Return ResourceManager.GetString("Kraj", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property KrajNasl() As String
            Get
                Return ResourceManager.GetString("KrajNasl", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LosKrajPor() As String
            Get
                Return ResourceManager.GetString("LosKrajPor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Meni1Nasl() As String
            Get
                ' Meni1Nasl through Meni9Nasl read nine separately named keys. There is no indexed
                ' access, so code that needs the entry for a given number must choose the property
                ' by name.
                Return ResourceManager.GetString("Meni1Nasl", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Meni2Nasl() As String
            Get
                Return ResourceManager.GetString("Meni2Nasl", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Meni3Nasl() As String
            Get
                Return ResourceManager.GetString("Meni3Nasl", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Meni4Nasl() As String
            Get
                Return ResourceManager.GetString("Meni4Nasl", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Meni5Nasl() As String
            Get
                Return ResourceManager.GetString("Meni5Nasl", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Meni6Nasl() As String
            Get
                Return ResourceManager.GetString("Meni6Nasl", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Meni7Nasl() As String
            Get
                Return ResourceManager.GetString("Meni7Nasl", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Meni8Nasl() As String
            Get
                Return ResourceManager.GetString("Meni8Nasl", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Meni9Nasl() As String
            Get
                Return ResourceManager.GetString("Meni9Nasl", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Prazno() As String
            Get
                ' Like every property in this class, Prazno yields Nothing rather than an empty
                ' string when its entry is absent, unlike ResN.GetStrRob.
                Return ResourceManager.GetString("Prazno", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RekonPor() As String
            Get
                Return ResourceManager.GetString("RekonPor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property String1() As String
            Get
                Return ResourceManager.GetString("String1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property а_spec_sostamb() As String
            Get
                ' The leading а in both the property name and the key is a Cyrillic letter, not
                ' the Latin a of the other a- entries. That is why it sorts after String1, and a
                ' lookup typed with a Latin a will not find this entry.
                Return ResourceManager.GetString("а-spec_sostamb", resourceCulture)
            End Get
        End Property
    End Class
End Namespace

''' <summary>
''' ResourceManager subclass that adds GetStrRob, a lookup that never returns Nothing. ResNasi's
''' factory methods create a new one on each call from a base name and the assembly to search.
''' </summary>
Public Class ResN
    Inherits System.Resources.ResourceManager
    
    Sub New(ByVal basename As String, ByVal assembly_ot As System.Reflection.Assembly)
        ' The base name and assembly go straight to ResourceManager, which does not open any table
        ' until the first lookup. A wrong base name therefore surfaces only then, as an exception
        ' that GetStrRob's Catch turns into an empty string.
        MyBase.New(basename, assembly_ot)
    End Sub
    
    ''' <summary>
    ''' Returns the text for key Kod, or an empty string in two cases: when the key is absent, where
    ''' GetString returns Nothing, and when the lookup throws, for example for a Nothing key or a
    ''' table that cannot be found. Callers cannot tell a missing entry from one whose stored text
    ''' is empty.
    ''' </summary>
    Public Function GetStrRob(ByVal Kod As String) As String
        Try
            Dim tStr As String
            ' GetString without a culture argument uses the calling thread's current UI culture
            ' and its fallback chain.
            tStr = Me.GetString(Kod)
            If tStr Is Nothing Then
                Return ""
            Else
                Return tStr
            End If
        Catch
            Return ""
        End Try
    End Function
End Class
''' <summary>
''' Holds the program's shared language state. PostaviIminja fills the base-name fields and Kultura,
''' and the other members read them. The fields are public and Shared, so any code may overwrite
''' them, and the Daj methods then use the new values on their next call.
''' </summary>
Public Class ResNasi
    
    ''' <summary>
    ''' Base names of the seven tables, each the wPlata5. prefix plus a table kind plus the suffix,
    ''' for example wPlata5.resMK for ImeRes when the suffix is blank. All of them are Nothing until
    ''' PostaviIminja runs.
    ''' </summary>
    Public Shared ImeRes As String
    
    Public Shared ImeResMat As String
    
    Public Shared ImeResAbout As String
    
    Public Shared ImeResMeni As String
    
    Public Shared ImeResPras As String
    
    Public Shared ImeResPor As String
    
    Public Shared ImeResOpisi As String
    
    ''' <summary>
    ''' Language suffix in effect after PostaviIminja: MK when the given suffix was blank, otherwise
    ''' the trimmed suffix with its case unchanged. StatusPor and CenaNabSifr compare it exactly
    ''' against MK, AN and KS, so a lowercase an matches none of them.
    ''' </summary>
    Public Shared Kultura As String
    
    ''' <summary>
    ''' Sets the program's language from Sufiks. For example, " AN " trims to AN, giving ImeRes =
    ''' wPlata5.resAN, ImeResMeni = wPlata5.resMeniAN and Kultura = AN. An empty or all-space Sufiks
    ''' gives the MK names. A Nothing Sufiks throws NullReferenceException at Trim before any field
    ''' changes.
    ''' </summary>
    Public Shared Sub PostaviIminja(ByVal Sufiks As String)
        Dim Pr As String
        ' This is the same prefix that resMeniKS uses in its own base name.
        Pr = "wPlata5."
        Dim Sufiks1 As String
        ' The comparison is made on the trimmed value, so a suffix of only spaces counts as blank
        ' and selects MK.
        If (Sufiks.Trim = "") Then
            Sufiks1 = "MK"
        Else
            Sufiks1 = Sufiks.Trim
        End If
        ' The seven names always switch together. For example, resMat with KS gives
        ' wPlata5.resMatKS. If a table is absent for the chosen suffix, only that table's
        ' GetStrRob lookups come back empty.
        ImeRes = (Pr + ("res" + Sufiks1))
        ImeResMat = (Pr + ("resMat" + Sufiks1))
        ImeResAbout = (Pr + ("resAbout" + Sufiks1))
        ImeResMeni = (Pr + ("resMeni" + Sufiks1))
        ImeResPras = (Pr + ("resPras" + Sufiks1))
        ImeResPor = (Pr + ("resPor" + Sufiks1))
        ImeResOpisi = (Pr + ("resOpisi" + Sufiks1))
        ' Any suffix other than MK makes this LorriBex call. With KS, the second LorriBex call
        ' below also runs after this one, so its setting is the one that remains.
        If (Sufiks1 <> "MK") Then
            LorriBex.StaviKirilicaFontKakoTekoven()
        End If
        If (Sufiks1 = "KS") Then
            LorriBex.StaviLatTahomaKakoTekoven()
        End If
        ' Kultura is stored last, after the font calls, in the same trimmed form used to build the
        ' names.
        Kultura = Sufiks1
    End Sub
    
    ''' <summary>
    ''' Each Daj method builds a fresh ResN on every call from the current name field and the
    ''' assembly that defines mdiPrv; nothing is cached, so a caller that keeps the returned object
    ''' avoids building a new manager per lookup. If PostaviIminja has not run, the name is Nothing
    ''' and the ResourceManager constructor throws ArgumentNullException.
    ''' </summary>
    Public Shared Function ResTekDaj() As ResN
        Return New ResN(ImeRes, GetType(mdiPrv).Assembly)
    End Function
    
    ''' <summary>
    ''' Same as ResTekDaj, but for the resMat table named by ImeResMat.
    ''' </summary>
    Public Shared Function ResMatDaj() As ResN
        Return New ResN(ImeResMat, GetType(mdiPrv).Assembly)
    End Function
    
    ''' <summary>
    ''' For Sufiks MK this uses ImeResOpisi, which carries whatever suffix PostaviIminja last set,
    ''' so after PostaviIminja("AN") it opens wPlata5.resOpisiAN. Any other Sufiks is appended to
    ''' the prefix as a whole base name, so AN gives wPlata5.AN. The test is exact and untrimmed, so
    ''' " MK" takes the second path.
    ''' </summary>
    Public Shared Function ResOpisiDaj(ByVal Sufiks As String) As ResN
        If (Sufiks = "MK") Then
            Return New ResN(ImeResOpisi, GetType(mdiPrv).Assembly)
        End If
        Return New ResN(("wPlata5." + Sufiks), GetType(mdiPrv).Assembly)
    End Function
    
    ''' <summary>
    ''' Builds a ResN over the table named by ImeResAbout, with the same rules as ResTekDaj.
    ''' </summary>
    Public Shared Function ResAboutDaj() As ResN
        Return New ResN(ImeResAbout, GetType(mdiPrv).Assembly)
    End Function
    
    ''' <summary>
    ''' Builds a ResN over the table named by ImeResMeni; in KS mode this is the table resMeniKS
    ''' also reads.
    ''' </summary>
    Public Shared Function ResMeniDaj() As ResN
        Return New ResN(ImeResMeni, GetType(mdiPrv).Assembly)
    End Function
    
    ''' <summary>
    ''' Builds a ResN over the table named by ImeResPras, with the same rules as ResTekDaj.
    ''' </summary>
    Public Shared Function ResPrasDaj() As ResN
        Return New ResN(ImeResPras, GetType(mdiPrv).Assembly)
    End Function
    
    ''' <summary>
    ''' Builds a ResN over the table named by ImeResPor, with the same rules as ResTekDaj.
    ''' </summary>
    Public Shared Function ResPorDaj() As ResN
        Return New ResN(ImeResPor, GetType(mdiPrv).Assembly)
    End Function
    
    ''' <summary>
    ''' Chooses the MK text only when Kultura is exactly MK. Every other value gets the English
    ''' text, including KS and the Nothing that Kultura holds before PostaviIminja runs, since
    ''' Nothing compares equal to an empty string here.
    ''' </summary>
    Public Shared Function CenaNabSifr() As String
        If (Kultura = "MK") Then
            Return "Nab.c-[ifr."
        End If
        Return "Input price-catalog"
    End Function
    
    ''' <summary>
    ''' Returns the status line for an operation of level wOpasNivo and may also set wPor2 to a
    ''' cancel hint. It works in three passes: the first sets the MK text for every level, then the
    ''' AN pass or the KS pass overwrites it when Kultura matches. Since Kultura holds one value, at
    ''' most one overwrite runs, and any other Kultura keeps the MK text. For example, Kultura AN
    ''' with Pregled first gets the MK text, which is then replaced by Report is Being Prepared,
    ''' with wPor2 set to the press End hint.
    ''' </summary>
    Public Shared Function StatusPor(ByVal wOpasNivo As JaviPor.OpasNivo, ByRef wPor2 As String) As String
        Dim Por3 As String
        ' The levels are tested in the order Opasno, Azuriranje, Pregled, Brisenje. Any other
        ' OpasNivo value falls to the last branch, which also sets the cancel hint.
        If (wOpasNivo = JaviPor.OpasNivo.Opasno) Then
            Por3 = " Obrabotkata e vo tek... "
        Else
            If (wOpasNivo = JaviPor.OpasNivo.Azuriranje) Then
                Por3 = " A`uriraweto e vo tek... "
            Else
                If (wOpasNivo = JaviPor.OpasNivo.Pregled) Then
                    Por3 = " Podgotovka na pregledot... "
                    ' wPor2 is written only for Pregled and the final branch. For the other levels
                    ' the caller's value is left as it was, so a caller that displays it must set
                    ' it beforehand.
                    wPor2 = " (pritisni <End> za prekin) "
                Else
                    If (wOpasNivo = JaviPor.OpasNivo.Brisenje) Then
                        Por3 = " Bri{eweto e vo tek... "
                    Else
                        Por3 = " Pe~ateweto e vo tek... "
                        wPor2 = " (pritisni <End> za prekin) "
                    End If
                End If
            End If
        End If
        ' Uses the same branch order as the first pass, so each level gets the matching English
        ' text and wPor2 is set on exactly the same levels.
        If (Kultura = "AN") Then
            If (wOpasNivo = JaviPor.OpasNivo.Opasno) Then
                Por3 = " Processing is in progress... "
            Else
                If (wOpasNivo = JaviPor.OpasNivo.Azuriranje) Then
                    Por3 = " Updating is in progress... "
                Else
                    If (wOpasNivo = JaviPor.OpasNivo.Pregled) Then
                        Por3 = " Report is Being Prepared... "
                        wPor2 = " (press <End> to cancel) "
                    Else
                        If (wOpasNivo = JaviPor.OpasNivo.Brisenje) Then
                            Por3 = " Deletion is in progress... "
                        Else
                            Por3 = " Printing... "
                            wPor2 = " (press <End> to cancel) "
                        End If
                    End If
                End If
            End If
        End If
        ' The KS pass mirrors the AN pass with its own texts. Both passes test the same Kultura
        ' value, so they never both change the result.
        If (Kultura = "KS") Then
            If (wOpasNivo = JaviPor.OpasNivo.Opasno) Then
                Por3 = " Përpunimit është në progres... "
            Else
                If (wOpasNivo = JaviPor.OpasNivo.Azuriranje) Then
                    Por3 = " Përditësimin është në progres... "
                Else
                    If (wOpasNivo = JaviPor.OpasNivo.Pregled) Then
                        Por3 = " Raporti është duke u përgatitur... "
                        wPor2 = " (Shtypi <END> për të anulluar) "
                    Else
                        If (wOpasNivo = JaviPor.OpasNivo.Brisenje) Then
                            Por3 = " Fshirjen është në progres... "
                        Else
                            Por3 = " Shtypjen... "
                            wPor2 = " (Shtypi <END> për të anulluar) "
                        End If
                    End If
                End If
            End If
        End If
        ' Por3 is assigned on every path of the first pass, so a value is always returned,
        ' whatever the level or culture.
        Return Por3
    End Function
    
    ''' <summary>
    ''' Resolves a column caption. A value starting with k- is a resource code: the text after those
    ''' two characters is looked up in modPrv.resTek through GetStrRob, and anything else is
    ''' returned unchanged. For example, k-Iznos looks up Iznos and yields its text, or an empty
    ''' string if the entry is absent, while Iznos alone is returned as Iznos.
    ''' </summary>
    Public Shared Function UslNajdiTekst(ByVal KodIliNaslovKolona As String) As String
        ' StartsWith here is case-sensitive, so a caption beginning K- is returned unchanged; a
        ' Nothing argument throws before the test completes.
        If KodIliNaslovKolona.StartsWith("k-") Then
            ' Substring(2) removes exactly the k- prefix. For the bare text k- it passes an empty
            ' key, and GetStrRob's Nothing check and catch make the result an empty string in
            ' every case where no text is found.
            Return modPrv.resTek.GetStrRob(KodIliNaslovKolona.Substring(2))
        Else
            Return KodIliNaslovKolona
        End If
    End Function
End Class
