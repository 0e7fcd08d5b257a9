''' <summary>
''' Declares the shared record types and option enumerations used across the program; it holds no
''' executable logic. Every Structure is a value type, so assigning one copies its fields. The array
''' fields (GFinZatv in GStavUI and GStavVrski, Sifra_OE in StavkiCeni) stay Nothing until a caller
''' sizes them with ReDim. GStavUI and GStavVrski each embed a FinZatv array, and GStavVrski tags
''' its rows with a SostStavka value. Enums without explicit values are numbered from zero in
''' declaration order, and DviziBaza and MaskaKonst hold string constants next to one instance
''' field.
''' </summary>
Public Structure GStavUI
    Public sGStID As Integer
    ''' <summary>
    ''' An unassigned Date field holds Date.MinValue (midnight, 1 January of year 1), not a null, so
    ''' telling an empty date from a real one means comparing against that value.
    ''' </summary>
    Public sDatum_Dok As Date
    Public sSifra_OE As String
    Public sImeOE As String
    Public sFDrugo1 As String
    Public sFDrugo2 As String
    Public sFDrugo3 As String
    Public sKto_Anal As String
    Public sImeKto As String
    Public sSifra_Kup As String
    Public sImeKup As String
    Public sDolzi As Decimal
    Public sPobaruva As Decimal
    Public sDev_Dolzi As Decimal
    Public sDev_Pobaruva As Decimal
    Public sBazna_Dolzi As Decimal
    Public sBazna_Pobaruva As Decimal
    Public sStDolzi As Decimal
    Public sStPobaruva As Decimal
    Public sStDev_Dolzi As Decimal
    Public sStDev_Pobaruva As Decimal
    Public sStBazna_Dolzi As Decimal
    Public sStBazna_Pobaruva As Decimal
    Public sKurs As Decimal
    Public sKojaVal As String
    Public sStr_Kto As String
    Public sOdKade As String
    Public sSts_Kniz As String
    Public sKolkuVrski As Integer
    Public sRbrNalog As String
    Public sOpis As String
    Public sImaProm As String
    Public sAvtKont As String
    Public sBrojDok As String
    Public sRok As Integer
    ''' <summary>
    ''' This array is Nothing in a fresh GStavUI and must be sized with ReDim before any element is
    ''' written. Copying a GStavUI copies only the array reference, so both copies see the same
    ''' FinZatv elements until one is given a new array by ReDim or ReDim Preserve.
    ''' </summary>
    Public GFinZatv() As FinZatv
    Public sAnID As Integer
    Public sDokrID As Integer
    Public sDanok1 As Decimal
    Public sDanok2 As Decimal
    Public sOpis2 As String
    Public sSifra_Pat As String
End Structure

''' <summary>
''' Shares most field names and types with GStavUI, but VB will not convert one Structure to
''' another, so values move between them field by field. sDokrId here and sDokrID in GStavUI are the
''' same name to VB, which ignores case.
''' </summary>
Public Structure GStavVrski
    Public sGStID As Integer
    Public sAnID As Integer
    Public sDokrId As Integer
    Public sSifra_Kup As String
    Public sImeKup As String
    Public sDolzi As Decimal
    Public sPobaruva As Decimal
    Public sDev_Dolzi As Decimal
    Public sDev_Pobaruva As Decimal
    Public sBazna_Dolzi As Decimal
    Public sBazna_Pobaruva As Decimal
    Public sStDolzi As Decimal
    Public sStPobaruva As Decimal
    Public sStDev_Dolzi As Decimal
    Public sStDev_Pobaruva As Decimal
    Public sStBazna_Dolzi As Decimal
    Public sStBazna_Pobaruva As Decimal
    Public sRbrNalog As String
    Public sBrojDok As String
    Public sDatumDok As Date
    Public sRok As Integer
    ''' <summary>
    ''' A new GStavVrski has sSostojba = SostStavka.Nov, because Nov is that enum's first member and
    ''' so 0, the default of every enum field; any other state must be set explicitly.
    ''' </summary>
    Public sSostojba As SostStavka
    ''' <summary>
    ''' Follows the same sharing rule as GStavUI.GFinZatv: assigning a GStavVrski to another
    ''' variable leaves both pointing at one FinZatv array.
    ''' </summary>
    Public GFinZatv() As FinZatv
    Public sDanok1 As Decimal
    Public sDanok2 As Decimal
    Public sOpis As String
    Public sKojaVal As String
    Public sKurs As Decimal
End Structure

''' <summary>
''' In this file FinZatv appears only as the element type of the GFinZatv arrays. Sifra_Nal and
''' Broj_Nal are Integer here but String in Nalozi, so moving a value between the two needs an
''' explicit conversion, and non-numeric text fails it.
''' </summary>
Public Structure FinZatv
    Public AnID As Integer
    Public Sifra_OE As String
    Public Sifra_Dok As String
    Public Broj_Dok As String
    Public Datum As Date
    Public EkstBrDok As String
    Public Rok As Integer
    Public NezatvIzn As Decimal
    Public IznZaZatv As Decimal
    Public IznDok As Decimal
    Public Sifra_Nal As Integer
    Public Broj_Nal As Integer
End Structure

Public Structure Staz
    Public Sifra_Rab As Integer
    Public DatumOd As Date
    Public DatumDo As Date
    Public Nova As String
    Public Zabeleska As String
    Public Staz_DrFirma As String
    Public Pricina_Zamin As String
End Structure

Public Structure SiteCeni
    Public ImeCena As String
    Public ImePole As String
    Public DaliDanok As String
End Structure

''' <summary>
''' Stavr, StavrKup, StaNaracSkr and StaNaracki repeat ST-prefixed line fields with matching types,
''' and each adds its own extras, so a line moves from one to another only by copying field by
''' field.
''' </summary>
Public Structure Stavr
    Public STRBr As Integer
    Public STVlIzl As String
    Public STSifra_Art As String
    Public STKolic As Decimal
    Public STDokCena As Decimal
    Public STMagCena As Decimal
    Public STNabCena As Decimal
    Public STPOsn As Decimal
    Public STPTar As String
    Public STUces As Decimal
    Public STDanDokCena As String
    Public STDanMagCena As String
    Public STCenaIznos As String
    Public STKod_Danok As String
    Public STTros As String
    Public STImeMat As String
    Public STEdMera As String
    Public STPOsnPren As Decimal
    Public STDobav As String
    Public STKontrSer As String
    Public STKaloProc As Decimal
    Public STImeArt As String
    Public STImeArt2 As String
    Public STSEdmera As String
End Structure

Public Structure StavrKup
    Public STRBr As Integer
    Public STVlIzl As String
    Public STSifra_Art As String
    Public STKolic As Decimal
    Public STDokCena As Decimal
    Public STMagCena As Decimal
    Public STNabCena As Decimal
    Public STPOsn As Decimal
    Public STPTar As String
    Public STUces As Decimal
    Public STDanDokCena As String
    Public STDanMagCena As String
    Public STPOsnPren As Decimal
    Public STDobav As String
    Public STSifra_Kup As String
    Public STSifra_Obj As Integer
End Structure

Public Structure StaNaracSkr
    'Dodadeno zatoa sto vo Naracki imame nekoi opis poliwa
    Public STRBr As Integer
    Public STSifra_Art As String
    Public STKolic As Decimal
    Public STDokCena As Decimal
    Public STMagCena As Decimal
    Public STPOsn As Decimal
    Public STPTar As String
    Public STUces As Decimal
    Public STDanDokCena As String
    Public STDanMagCena As String
    Public STCenaIznos As String
End Structure

''' <summary>
''' This is the widest line record here, with 39 fields. Its several Decimal price fields all start
''' at 0, so a zero alone cannot show whether a value was filled in.
''' </summary>
Public Structure StaNaracki
    Public STRBr As Integer
    Public STSifra_Art As String
    Public STKolic As Decimal
    Public STDokCena As Decimal
    Public STMagCena As Decimal
    Public STPOsn As Decimal
    Public STPOsnPren As Decimal
    Public STPTar As String
    Public STUces As Decimal
    Public STDanDokCena As String
    Public STDanMagCena As String
    Public STCenaIznos As String
    Public STImeMat As String
    Public STEdMera As String
    Public STNarIdOdNar As Integer
    Public STLokacija As String
    Public STKutijaBr As String
    Public STCarProc As Decimal
    Public STDrugiTros As Decimal
    Public STSrednaNabC As Decimal
    Public STTekProdC As Decimal
    Public STPrifPredlog As String
    Public STTekNabC As Decimal
    Public STDokNabC As Decimal
    Public STKatDogCena As Decimal
    Public STPaketi As Decimal
    Public STKontrSer As String
    Public StStaNarID As Integer
    Public StRealiziran As String
    Public StRealKolic As Decimal
    Public STTekKolic As Decimal
    Public STTekProsC As Decimal
    Public STPoDokNabC As Decimal
    Public STImeArt As String
    Public STSEdmera As String
    Public STMarzaGol As Decimal
    Public STMarzaMal As Decimal
    Public STTempNabc As Decimal
    Public STTempKolic As Decimal
End Structure

Public Structure StaKomp
    Public StSifra_Oe As String
    Public StSifra_dok As String
    Public StBroj_dok As String
    Public StBrojdok As String
    Public StDatum_dok As Date
    Public StDolzi As Decimal
    Public StPobaruva As Decimal
    Public StOrigDolzi As Decimal
    Public StOrigPobaruva As Decimal
End Structure

Public Structure StaClenovi
    Public bIme_Clen As String
    Public bMat_Br As String
    Public bSrodstvo As String
    Public bPol As String
    Public bDatum_Rag As Date
    Public bRbr As Integer
    Public bOsiguran As String
    Public bDatumPrijava As String
    Public bDatumOdjava As String
End Structure

Public Structure Nalozi
    Public Sifra_Nal As String
    Public Broj_Nal As String
    Public Datum_Nal As Date
    Public Dolzi As Decimal
    Public Pobaruva As Decimal
    Public VkStavki As Integer
End Structure

''' <summary>
''' Sifra_OE, Sifra_Dok and Broj_dok are Integers here, while FinZatv holds Sifra_OE and Sifra_Dok
''' as Strings. Values copied across need CInt or ToString, and CInt throws on non-numeric text.
''' </summary>
Public Structure PolinjaZaKluc
    Public Sifra_OE As Integer
    Public Sifra_Dok As Integer
    Public Broj_dok As Integer
    Public Sifra_Prim As Integer
    Public ImaDodatna As String
End Structure

Public Structure VnZarab
    Public Sif_Progr As String
    Public Ime_Progr As String
    Public Sifra_Prj As String
    Public ImePrj As String
    Public Br_Prijava As String
    Public Sif_Zarab As String
    Public Ime_Zarab As String
    Public Sifra_Oe As String
    Public Procent As Decimal
    ''' <summary>
    ''' Sati is an Integer, so CInt or an implicit conversion of a fractional value rounds half to
    ''' even (2.5 becomes 2, 3.5 becomes 4). Bodovi, Iznos and Kolicina keep their fractions as
    ''' Decimal.
    ''' </summary>
    Public Sati As Integer
    Public Bodovi As Decimal
    Public Iznos As Decimal
    Public Kolicina As Decimal
    Public KomentG As String
    Public PoleN As String
End Structure

Public Structure AvtKont
    Public SifNal As String
    Public Kto As String
    Public ImeKto As String
    Public DP As String
    Public Kumul As String
    Public FillRazl As String
    Public POsn As Decimal
    Public KojIznos As String
    Public PlusMinus As String
    Public OrgEd_OdPrima As String
    Public Kto_OdDok As String
End Structure

''' <summary>
''' FiID, RbrFi and Znak are the only fields that FiKonta, FiStavki and FiZbir have in common. Code
''' that handles all three together can rely on just those.
''' </summary>
Public Structure FiKonta
    Public FiID As Integer
    Public RbrFi As Integer
    Public Kto_Anal As String
    Public ImeKto As String
    Public Egzaktno_Kto As String
    Public TekPocVk As String
    Public D_P_SD_SP As String
    Public Raspredelba As String
    Public Znak As String

End Structure

Public Structure FiStavki
    Public FiID As Integer
    Public RbrFi As Integer
    Public Opis As String
    Public Sifra_OE As String
    Public Ime_OE As String
    Public Sifra_GrOrg As String
    Public Ime_GrOrg As String
    Public OdKade As String
    Public Znak As String
    Public Sifra As String
End Structure

Public Structure FiZbir
    Public FiID As Integer
    Public RbrFi As Integer
    Public OdRbrFi As Integer
    Public Znak As String
End Structure

Public Structure StNacPlak
    Public Sifra_Nac As String
    Public Ime_Nac As String
    Public Iznos As Decimal
End Structure

Public Structure NacIznos
    Public Sifra_Nac As String
    Public IznosPlakanje As Decimal
    Public Kamata As Decimal
End Structure

'Pocetok na Drugi Soft

Public Structure KoloniOdGridot
    Public KolonaID As String
    Public ImeKolona As String
    Public Sirina As Integer
    Public Align As Windows.Forms.HorizontalAlignment
    Public TipNaKolona As String
    Public ImeFont As String
    Public FormatStr As String
End Structure

Public Structure StavkiFakt
    Public Opis As String
    Public Iznos As Decimal
    Public Sifra As String
End Structure

Public Structure StavkiDvaDok
    Public SifArt As String
    Public ImeArt As String
    Public EdMera As String
    Public Kolic As Decimal
    Public Kolic2 As Decimal
    Public DokCena As Decimal
End Structure

Public Structure ABarKod
    Public Nom As String
    Public Drugo2 As String
    Public Ime_2 As String
End Structure

Public Structure KatCombo
    Public Nivo_Combo As Integer
    Public Reden_Combo As Integer
    Public Sifra_Art_Combo As String
    Public ImeArtCombo As String
    Public Aktivna As String
End Structure

Public Structure StaPoTarifi
    Public iRBr As Integer
    Public sTarifa As String
    Public dPosn As Decimal
    Public dNeto As Decimal
    Public dPrethDDV As Decimal
    Public dVkDDV As Decimal
    Public dBruto As Decimal
    Public dNetoRazl As Decimal
    Public dNetoZad As Decimal
End Structure

''' <summary>
''' The four rates are independent Decimals that start at 0. Dividing by one that was never filled
''' throws DivideByZeroException, because Decimal division, unlike Double, does not return infinity.
''' </summary>
Public Structure KursnaLista
    Public Datum As Date
    Public KojaVal As String
    Public ImeVal As String
    Public Kupoven As Decimal
    Public Prodazen As Decimal
    Public Sreden As Decimal
    Public Pazaren As Decimal
End Structure

Public Structure GSostav
    Public Sifra_Sur As String
    Public ImeSur As String
    Public EdMera As String
    Public Reden As Integer
    Public Kolicina As Decimal
End Structure

Public Structure Greski
    Public Kod As Integer
    Public NasKod As Integer
    Public Poraka As String
    Public ImaException As Boolean
End Structure

Public Structure StavkiCeni
    Public Sifra As String
    Public Ime As String
    Public Iznos As Decimal
    Public Fleg As String
    Public Ispraten As String
    Public StarIzn As Decimal
    ''' <summary>
    ''' This array of Strings is Nothing until sized, and copying a StavkiCeni shares it, just like
    ''' the GFinZatv arrays.
    ''' </summary>
    Public Sifra_OE() As String
    Public CenaR As Decimal
End Structure

Public Structure CarNaim
    Public CarBroj As String
    Public Ime As String
    Public Danok1 As Decimal
    Public Danok2 As Decimal
End Structure

Public Structure LPopis
    Public Sifra_Art As String
    Public Kolicina As Decimal
    Public ImeArt As String
    Public KolZaliha As Decimal
    Public Cena As Decimal
    Public DanCena As String
    Public Posn As Decimal
    Public Sifra_Tar As String
    Public EdMera As String
    Public KontrSer As String
    Public RokKontrDali As String
End Structure

Public Structure KLista
    Public BrojFak As String
    Public DatFak As Date
    Public Rok As Integer
    Public DatDosp As Date
    Public DatUpl As Date
    Public Iznos As Decimal
    Public Ekster As String
    Public AnIDF As Integer
    Public AnIDU As Integer
End Structure

''' <summary>
''' The ten numbered Decimal fields are not an array, so code that walks them by number has to pick
''' Den1 to Den10 by name, for example with Select Case. Adding an eleventh means a new field plus a
''' change to every such switch.
''' </summary>
Public Structure PlanPer
    Public Sifra_Art As String
    Public ImeArt As String
    Public Den1 As Decimal
    Public Den2 As Decimal
    Public Den3 As Decimal
    Public Den4 As Decimal
    Public Den5 As Decimal
    Public Den6 As Decimal
    Public Den7 As Decimal
    Public Den8 As Decimal
    Public Den9 As Decimal
    Public Den10 As Decimal
End Structure

Public Structure Koordinati
    Public Levo As Integer
    Public Gore As Integer
    Public Visina As Integer
    Public Sirina As Integer
End Structure

Public Structure ZaglPopis
    Public Sifra_OE As Integer
    Public Datum As Date
End Structure

''' <summary>
''' iDB is the only instance field; the Const members are shared and read through the type name, as
''' in DviziBaza.Napred. VB requires a Structure to declare at least one nonshared field or event,
''' and constants do not count, so without iDB this would not compile.
''' </summary>
Public Structure DviziBaza
    Public iDB As Int16 ' Vrednost Pozitivna -> Vrednost Negativna <- Vrednost
    ''' <summary>
    ''' These strings reuse member names from DviziNasoka (Napred, Nazad, Ednakvo, NapredEdnakvo)
    ''' but are independent values, so going between the enum and this text needs an explicit
    ''' mapping.
    ''' </summary>
    Public Const Napred As String = "Sleden"
    Public Const Nazad As String = "Prethoden"
    Public Const Ednakvo As String = "Tocen"
    Public Const NapredEdnakvo As String = "SledenEdnakov"
End Structure

''' <summary>
''' DevKonsStavkiRRR, DevFraStavki and DevStavki share StSifra_Art, StKolic, StDevCena, StUces,
''' StCenaIznos, StPTar, StPOsn, StKontrSer, StImeArt and StEdMera with the same types. DevFraStavki
''' spells one of them STKontrSer, which is the same identifier to VB.
''' </summary>
Public Structure DevKonsStavkiRRR
    Public StSifra_Art As String
    Public StKolic As Decimal
    Public StDevCena As Decimal
    Public StDenCena As Decimal
    Public StCenaIznos As String
    Public StPTar As String
    Public StPOsn As Decimal
    Public StCenaPak As Decimal
    Public StNeto As Decimal
    Public StBruto As Decimal
    Public StPakuv As Decimal
    Public StSifDokVlez As String
    Public StBrojKonsVlez As String
    Public StKontrSer As String
    Public StUces As Decimal
    Public StImeArt As String
    Public StEdMera As String
End Structure

Public Structure DevFraStavki
    Public StSifra_Art As String
    Public StKolic As Decimal
    Public StDevCena As Decimal
    Public StUces As Decimal
    Public StCenaIznos As String
    Public StPTar As String
    Public StPOsn As Decimal
    Public StDenCena As Decimal
    Public STImeMat As String
    Public STKontrSer As String
    Public StMagCena As Decimal
    Public StPaleti As Decimal
    Public StImeArt As String
    Public StEdMera As String
End Structure

Public Structure DevStavki
    Public StSifra_Art As String
    Public StKolic As Decimal
    Public StDevCena As Decimal
    Public StUces As Decimal
    Public StCenaIznos As String
    Public StPTar As String
    Public StPOsn As Decimal
    Public StPosnPren As Decimal
    Public StCarBroj As String
    Public StCarProc As Decimal
    Public StTrPredCar As Decimal
    Public StTrPoCar As Decimal
    Public StProdCena As Decimal
    Public StDanProdCena As String
    Public StNabCena As Decimal
    Public StEdPlatDan As Decimal
    Public StEdTrosok As Decimal
    Public StPrelev As Decimal
    Public StKaloProc As Decimal
    Public StCarina As Decimal
    Public StDrugiTros As Decimal
    Public StEdPrelevman As Decimal
    Public StEdSpedicija As Decimal
    Public StEdBankProviz As Decimal
    Public StEdKalo As Decimal
    Public StKontrSer As String
    Public StImeArt As String
    Public StEdMera As String
    Public StTrosPredCar As Decimal
    Public StTezina As Decimal
End Structure


''' <summary>
''' Follows the same pattern as DviziBaza: sss is the instance field a Structure needs, and Dim
''' inside a Structure makes it Public.
''' </summary>
Public Structure MaskaKonst
    Dim sss As Integer
    ''' <summary>
    ''' OznCepnat and OznCist are one-character strings. An = comparison is exact, so OznCist
    ''' matches a single space only, not a longer run of spaces.
    ''' </summary>
    Public Const OznCepnat As String = "*"
    Public Const OznCist As String = " "
End Structure

''' <summary>
''' Members are numbered from 0 in written order (Kupuvac = 0, Dobavuvac = 1, IKupIDob = 2), as in
''' every enum here without explicit values. Inserting or reordering members changes those numbers
''' for any code that stores or compares them as Integers.
''' </summary>
Public Enum KupuvacDobavuvac
    Kupuvac
    Dobavuvac
    IKupIDob
End Enum

Public Enum DaNe
    Da
    Ne
End Enum

Public Enum GrupirajPo
    PoArtkl
    PoImeArtikl
    PoDokument
    PoDatum
    PoKonto
    PoTarifa
    PoKomint
    PoKasa
    PoBrand
    PoNisto
    PoGrupa
    PoPodgrupa
End Enum

Public Enum Podvleci
    PodvlKrajna
    PodvlOsnovna
    PodvlSoRabat
End Enum

''' <summary>
''' Here Kupuvac is 1 (as in SpecTipKomint), but in KupuvacDobavuvac it is 0. Casting through
''' Integer from one of these enums to the other therefore changes the meaning.
''' </summary>
Public Enum TipKomintent
    Site
    Kupuvac
    Dobavuvac
End Enum

Public Enum SostStavka
    Nov
    Brisi
    Postoecki
    PostoeckiPromenet
End Enum

''' <summary>
''' Nema takes 0 and shifts every other member up by one compared with PodreduvanjeArtikli and
''' GOrgEdPodred. So PoSifra is 1 here and 0 there, and the values are not interchangeable; an unset
''' field reads Nema.
''' </summary>
Public Enum Podreduvanje
    Nema
    PoSifra
    PoIme
    PoGrupa
    PoPodgr
    PoLokacija
    PoKomintent
    PoDatum
    PoGrad
    PoSelo
    PoRegion
    PoOblast
    PoPodoblast
    PoKasa
    PoKonto
    PoDatNal
    PoDatDok
    PoPatnik
End Enum


Public Enum PodreduvanjeArtikli
    PoSifra
    PoIme
    PoGrupa
    PoPodgrupa
    PoBrend
    PoProizvoditel
End Enum

Public Enum PodreduvanjeKomerc
    PoSifra
    PoIme
    PoBrIzlezi
    PoKolic
    PoVrednost
    PoZaliha
    PoBrKomint
End Enum

Public Enum Sostojba
    Site
    Realizirani
    Nerealizirani
    Pozitivni
    Negativni
    RazlOdNula
End Enum

Public Enum KojaZaliha
    Site
    Pozitivni
    Negativni
    NeNula
    Nula
End Enum

''' <summary>
''' Values are explicit and out of declaration order. Red is 0, so a Flag left at its default reads
''' Red, not Blank, and sorting by value gives Red, Yellow, Blue, Blank.
''' </summary>
Public Enum Flag
    Blank = 3
    Red = 0
    Blue = 2
    Yellow = 1
End Enum

Public Enum KakovReport
    Detalen
    PoDen
    PoMesec
    PoKomintent
    PoDenIPoKomintent
    PoArtikl
    Zbiren
    ZbirPoDatum
    ZbirPoNalozi
    Standarden
    Skraten
    DinamickiGrupiran
    Dinamicki
    PoDokument
    Kontrolen
    PoNalog
    Devizen
    PoFakturi
    PoUplati
End Enum

Public Enum SpecTipKomint
    Site
    Kupuvac
    Dobavuvac
    Prenosnica
    InterenDokument
End Enum

Public Enum IzgledDugme
    CistKvadrat
    Zaobleno2
    Zaobleno4
    KontraZaobleno2
    Kvadrat2
    Kvadrat4
End Enum

''' <summary>
''' Site is last here (2), unlike Sostojba or PlatNeplat, so an unset VlezIzlez is Vlez, not Site;
''' MaterUsl behaves the same way.
''' </summary>
Public Enum VlezIzlez
    Vlez
    Izlez
    Site
End Enum

Public Enum PodigniOpcii
    PostoiNepostoi
    Postoecki
    Nepostoecki
End Enum

Public Enum TipObrazec
    Faktura
    Kalkulacija
    PLT
    PList
    IspratnicaSoVrednost
    IspratnicaBezVrednost
    Priemnica
    Trebuvanje
    DvaDok
    Odobrenie
End Enum

Public Enum TipoviEkrani
    Maska
    Podg
    Obr
    Pras
End Enum

Public Enum KojaCena
    Osnovna
    SoRabat
    Krajna
    DeviznaNPS
    DogCena
    MalCena
    GotCena
    SpeCena
    NNabCena
    NabCena
    Kataloska
End Enum

Public Enum SostDataObj
    Nedefiniran
    DefiniranNov
    DefiniranOdBaza
End Enum

Public Enum MaterUsl
    Materijali
    Uslugi
    Site
End Enum

Public Enum DviziNasoka
    Napred
    Nazad
    NapredEdnakvo
    NazadEdnakvo
    Ednakvo
End Enum

Public Enum RastiOpagja
    Rastecki
    Opagjacki
End Enum

Public Enum Kombin
    NasAND
    NasOR
End Enum

Public Enum GOrgEdPodred
    PoSifra
    PoIme
    PoGrupa
    PoPodgr
    PoLokacija
    PoKonto
End Enum


Public Enum ZgolemNamal
    Zgolemuvanje
    Namaluvanje
    ZgolNamal
End Enum

''' <summary>
''' The names carry numbers, but the values are 0, 1 and 2: CInt(KojaPromena.Prom903) gives 1, not
''' 903.
''' </summary>
Public Enum KojaPromena
    Prom902
    Prom903
    Prom904
End Enum

Public Enum KojVirman
    PP10
    PP30
    PP40
    PP50
End Enum

Public Enum KomintObjekt
    Komintent
    Objekt
End Enum

Public Enum PlatNeplat
    Site
    Plateni
    Neplateni
End Enum
