-- wPlata5 database `wtrg` for MariaDB 10.11: the tables.
--
-- THE CONVENTION between these procedures and the SQL Server stand-in (stubs/SqlServer):
-- - The program calls procedures by name through RPC with named parameters @X. The stand-in runs
--   CALL name(...), binding @X to the procedure parameter named p_X (preferred: it cannot shadow a
--   column) or X, case-insensitively. Omitted parameters arrive as NULL, so a procedure treats NULL
--   as the SQL Server default: IFNULL(p_x, default).
-- - OUTPUT parameters are OUT/INOUT parameters of the procedure.
-- - The return status (what the code reads as @Greska / RETURN) is the session variable @Greska.
--   The stand-in sets it to 0 before the call and reads it after; a procedure does SET @Greska = n;
--   to return n (e.g. 55500, or 1 for "exists"). It is read after an error too.
-- - An error with a number: SIGNAL SQLSTATE '45000' SET MYSQL_ERRNO = n, MESSAGE_TEXT = '...';
--   the stand-in sends SQL Server error n. Foreign-key refusals (MariaDB 1451/1452) become 547,
--   which the code checks on delete; the tables below use FOREIGN KEYs where a delete must be
--   refused because another table uses the row. "No code" is stored as NULL, never '' or 0
--   (write NULLIF(p_x, '')), or the foreign key refuses the row.
-- - Result sets are the procedure's SELECTs; "not found" is zero rows.
-- - Files db/*.sql are loaded in name order with the mariadb client (DELIMITER $$ blocks); one file
--   per area (02-security.sql, 03-seed.sql, 10-master.sql, 20-employees.sql ...).
-- - The server runs with lower_case_table_names=1, utf8mb4_general_ci (case-insensitive, like
--   SQL Server) and a non-strict sql_mode (so '' put into a number column gives 0 with a warning).
-- - Procedures run as their definer (root); inside one, the signed-in user is
--   SUBSTRING_INDEX(USER(), '@', 1). Users are MariaDB users, groups are MariaDB roles; the table
--   Korisnici gives each user the integer code (Sifra_Kor) the program works with.
--
-- Codes are INT unless the program pads them (Banki 6, Opstini 5, NacinPresmZ 4: CHAR) or allows
-- letters (Programi, Oprema, glsProekti, Anal, Katart: VARCHAR). GodMes is 'YYYY/MM'.

SET FOREIGN_KEY_CHECKS = 0;

-- ---------------------------------------------------------------- security
CREATE TABLE Korisnici (
  Sifra_Kor INT AUTO_INCREMENT PRIMARY KEY,
  ImeKor VARCHAR(80) NOT NULL UNIQUE
);
CREATE TABLE Operacii (
  Operacija VARCHAR(40) PRIMARY KEY,
  Opis VARCHAR(100),
  Dozv_Def CHAR(1)
);
CREATE TABLE Privilegii (
  Sifra_GrKor VARCHAR(80) NOT NULL,
  Operacija VARCHAR(40) NOT NULL,
  Gener_Moze CHAR(1), Vnes CHAR(1), Izmena CHAR(1), Brisenje CHAR(1), Pregled CHAR(1),
  PRIMARY KEY (Sifra_GrKor, Operacija),
  FOREIGN KEY (Operacija) REFERENCES Operacii (Operacija)
);
CREATE TABLE PrivOrgTip (
  ID INT AUTO_INCREMENT PRIMARY KEY,
  Sifra_GrKor VARCHAR(80) NOT NULL,
  Sifra_Oe INT, Sifra_Firma INT,
  Gener_Moze CHAR(1), Vnes CHAR(1), Izmena CHAR(1), Brisenje CHAR(1), Pregled CHAR(1)
);
CREATE TABLE PrivKoncept (
  Sifra_GrKor VARCHAR(80) PRIMARY KEY,
  VnesPlata CHAR(1)
);
CREATE TABLE Log (
  ID INT AUTO_INCREMENT PRIMARY KEY,
  ImeLog VARCHAR(60), Korisnik VARCHAR(80), Koga DATETIME, Izvor VARCHAR(100), Tekst TEXT,
  Kod VARCHAR(20), Tip VARCHAR(10)
);

-- ---------------------------------------------------------------- configuration and metadata
-- One row; TekParam reads it with SELECT * and pl_Konfig adds columns to it.
CREATE TABLE KonfPL (
  imepret VARCHAR(60), adresa VARCHAR(60), smesto VARCHAR(40), edb VARCHAR(20),
  slednasifartdo INT, slednasifkupdo INT, slednasifrabdo INT, kirlatimeart CHAR(1),
  max_dni_nanazad INT, max_dni_nanapred INT, ekrandef VARCHAR(20),
  def_org VARCHAR(10), def_grorg VARCHAR(10), def_firma VARCHAR(10),
  alfakatart CHAR(1), alfapodgrupa CHAR(1), kdec INT, deftimeout INT, deftimeoutizv INT,
  predupr_dni_nanapred INT, predupr_dni_nanazad INT, predupr_dni VARCHAR(10), meni_sistem VARCHAR(10),
  delov_god INT, artsir INT, kojafirma VARCHAR(20), ime2boja VARCHAR(20), kolkufirmimoze INT,
  potvplodtemplate VARCHAR(10), drzava VARCHAR(2), stazvomeseci CHAR(1), programopciimenija CHAR(1),
  imaprogrami CHAR(1), izvedpoprijava CHAR(1), namalibrutozastaz CHAR(1), patekacentrala VARCHAR(255),
  presmstazsamoodpreth CHAR(1), minattrudodbodovi CHAR(1), firmarpt VARCHAR(20),
  CasDocni VARCHAR(10), CijaIspLista VARCHAR(20), CijaNarac VARCHAR(20), CijaPotvrda VARCHAR(20),
  DaliAvic CHAR(1), DaliKartKorRab CHAR(1), DaliPlZk CHAR(1), DaliPrisuten CHAR(1), DaliSaem CHAR(1),
  DefOrgEdZaRabNal VARCHAR(10), FaktFont8 VARCHAR(10), FirmaOzn VARCHAR(20), IdentifOznaka VARCHAR(20),
  IgnorirajRbrVoMpin CHAR(1), ImaBenStaz CHAR(1), ImaKomentarZarab CHAR(1), IsklZaMPIN CHAR(1),
  KniziVoDrBaza VARCHAR(60), KnizVoPovBazi CHAR(1), koizarzadrpraznik VARCHAR(100),
  koizarzagododmor VARCHAR(100), KojaFirmaZennovo VARCHAR(20), kom_banki_sifr CHAR(1), KorSoOE CHAR(1),
  LogOutMinuti INT, mesprosplata DECIMAL(18,2), NajavaMetodIntegriran CHAR(1), Paralelna_Baza VARCHAR(60),
  PrikNetoVoZar CHAR(1), prikplspisok CHAR(1),
  Proc_PD1 DECIMAL(9,4), Proc_PD2 DECIMAL(9,4), Proc_PD3 DECIMAL(9,4), Proc_PIO DECIMAL(9,4),
  Proc_ZDR DECIMAL(9,4), Proc_VRAB DECIMAL(9,4), Proc_DopolZdr DECIMAL(9,4), Proc_Vodost DECIMAL(9,4),
  Proc_StopKom DECIMAL(9,4),
  programvorabotnik CHAR(1), SifBolCas16 VARCHAR(10), SifBolCas8 VARCHAR(10), SifDobZennovo VARCHAR(20),
  Sif_ZarabVoRab CHAR(1), SlikaRabPodigni CHAR(1), VnesiKorVoZar CHAR(1), vnzadr3 CHAR(1),
  PoslDatPrevz VARCHAR(30)
);
CREATE TABLE KonfPlFile (
  Rbr INT PRIMARY KEY, Smetka VARCHAR(20), PodSmetka VARCHAR(20), Konto VARCHAR(10)
);
CREATE TABLE KonfKolKartVrab (
  RbrKolonaKV INT PRIMARY KEY, ImeKolonaKV VARCHAR(40)
);
CREATE TABLE NasiBoi (
  Ime VARCHAR(40) PRIMARY KEY, Boja INT
);
-- Lookup browser (frmMatic) layouts: one row per code list, one row per column shown.
CREATE TABLE SITE1SIF (
  KIME VARCHAR(30) PRIMARY KEY, CIME VARCHAR(60), KIIME VARCHAR(100), CIIME VARCHAR(60),
  prefix VARCHAR(10), sOpen TEXT, KOD VARCHAR(40)
);
CREATE TABLE SITE11SI (
  KPIME VARCHAR(30) NOT NULL, REDICA INT NOT NULL, KIME VARCHAR(60), CIME VARCHAR(60), vkdolz INT,
  PRIMARY KEY (KPIME, REDICA)
);
CREATE TABLE FirParal (
  Rbr INT PRIMARY KEY, ImeBaza VARCHAR(60)
);

-- ---------------------------------------------------------------- code lists
CREATE TABLE StrSprema (
  Sif_StrSprema INT PRIMARY KEY, Ime_StrSprema VARCHAR(60), Koef_Sloz DECIMAL(9,4)
);
CREATE TABLE StsRabMesto (
  Sif_StsRabMesto INT PRIMARY KEY, Ime_StsRabMesto VARCHAR(60)
);
CREATE TABLE Obrazovanie (
  Sif_Obraz INT PRIMARY KEY, Ime_Obraz VARCHAR(60)
);
CREATE TABLE Jazici (
  Sif_Jazik INT PRIMARY KEY, ImeJazik VARCHAR(40)
);
CREATE TABLE Programi (
  Sif_Progr VARCHAR(11) PRIMARY KEY, Ime_Progr VARCHAR(60)
);
CREATE TABLE glsProekti (
  Sifra_Prj VARCHAR(20) PRIMARY KEY, ImePrj VARCHAR(60)
);
CREATE TABLE Isplati (
  Sif_Isplata INT PRIMARY KEY, Vid_Isplata VARCHAR(60)
);
CREATE TABLE Zadrski (
  Sif_Zadr INT PRIMARY KEY, Ime_Zadr VARCHAR(60), NacinObr CHAR(4), Valuta VARCHAR(3)
);
CREATE TABLE NacinPresmZ (
  Sif_NacPresZ CHAR(4) PRIMARY KEY, Ime_NacPresZ VARCHAR(60), Kolku_Pros INT
);
CREATE TABLE TipResenijaVrab (
  Sif_TipResVrab INT PRIMARY KEY, Ime_TipResVrab VARCHAR(60), Tip CHAR(1),
  Temp_Resenie VARCHAR(255), File_Resenie VARCHAR(255)
);
CREATE TABLE TipObuki (
  Sif_TipObuka INT PRIMARY KEY, Ime_TipObuka VARCHAR(60)
);
CREATE TABLE KritEvalRab (
  Sif_KritEval INT PRIMARY KEY, ImeKritEval VARCHAR(60), SkrImeKritEval VARCHAR(20), Tip CHAR(1),
  DozvVredC VARCHAR(100), DozvVredNOd DECIMAL(18,4), DozvVredNDo DECIMAL(18,4)
);
CREATE TABLE Oprema (
  Sif_Oprema VARCHAR(6) PRIMARY KEY, Ime VARCHAR(60), TekCena DECIMAL(18,2), RokTraenjeMes INT,
  Opis VARCHAR(255)
);
CREATE TABLE OperacGR (
  Sif_OperGr INT PRIMARY KEY, Bodovi DECIMAL(18,4), Iznos DECIMAL(18,2)
);
CREATE TABLE Operac (
  Sif_Oper INT PRIMARY KEY, ImeOper VARCHAR(60), Br_Norma DECIMAL(18,4), Vreme_Izrab DECIMAL(18,4),
  Sif_OperGr INT,
  FOREIGN KEY (Sif_OperGr) REFERENCES OperacGR (Sif_OperGr)
);
CREATE TABLE OrgEd (
  Sifra_Oe INT PRIMARY KEY, ImeOrg VARCHAR(60), BrDelEd VARCHAR(20), GolMal CHAR(1), SMatFin CHAR(1)
);
CREATE TABLE Banki (
  Sifra_Ban CHAR(6) PRIMARY KEY, ImeBanka VARCHAR(60), ZiroSkaNBRM VARCHAR(20), Zabeleska VARCHAR(255),
  DanocenBr VARCHAR(15), Oznaka VARCHAR(10)
);
CREATE TABLE PodGod (
  Godina INT PRIMARY KEY, Dan_Osl DECIMAL(18,2), Mes_Bruto_Limit1 DECIMAL(18,2),
  Mes_Bruto_Limit2 DECIMAL(18,2), Dan_Osl_Volonteri DECIMAL(18,2)
);
CREATE TABLE RabMesta (
  Sif_RabMesto INT PRIMARY KEY, Ime_RabMesto VARCHAR(60), Sif_StrSprema INT, Koef_Sloz DECIMAL(9,4),
  Br_Boda DECIMAL(18,4), Proc_BenStaz DECIMAL(9,4), Mes_BenStaz INT, Den_GodOdm INT, Mes_SistPregl INT,
  Opis VARCHAR(255),
  FOREIGN KEY (Sif_StrSprema) REFERENCES StrSprema (Sif_StrSprema)
);
CREATE TABLE Zarab (
  Sif_Zarab INT PRIMARY KEY, Ime_Zarab VARCHAR(60), Sif_NacPresZ CHAR(4), Procent DECIMAL(9,4),
  Osn_Izved CHAR(1), Prik_PriVnes CHAR(1), Osn_Danok CHAR(1), Osn_ProcZadr CHAR(1),
  Vo_MesFondSati CHAR(1), Za_Prosek_Bol CHAR(1), Za_Prosek_Odmor CHAR(1), Za_HranaPrevoz CHAR(1),
  KolonaVoKartica INT, Valuta VARCHAR(3), Sif_Staz VARCHAR(4), Sif_Nadomest VARCHAR(3), Vid_Sati CHAR(1),
  Kol_Sati_Oz VARCHAR(10), Kol_Izn_Oz DECIMAL(18,2), Sif_GrupaZarab VARCHAR(5),
  FOREIGN KEY (Sif_NacPresZ) REFERENCES NacinPresmZ (Sif_NacPresZ)
);
-- A derived earning (Osn_Izved) is computed from the listed base earnings.
CREATE TABLE ZarIzvedOsnovici (
  Sif_ZarabIzv INT NOT NULL, Sif_ZarabOsn INT NOT NULL,
  PRIMARY KEY (Sif_ZarabIzv, Sif_ZarabOsn),
  FOREIGN KEY (Sif_ZarabIzv) REFERENCES Zarab (Sif_Zarab),
  FOREIGN KEY (Sif_ZarabOsn) REFERENCES Zarab (Sif_Zarab)
);
-- Which earning takes each kind of attendance hours (13 rows, read in Sifra order).
CREATE TABLE ZarabMap (
  Sifra VARCHAR(10) PRIMARY KEY, Sif_Zarab INT, Ime VARCHAR(60),
  FOREIGN KEY (Sif_Zarab) REFERENCES Zarab (Sif_Zarab)
);
CREATE TABLE RabKalendar (
  Datum DATETIME PRIMARY KEY, Sto VARCHAR(60)
);
CREATE TABLE Grad (
  Sifra_Grad INT PRIMARY KEY, ImeGrad VARCHAR(60)
);
CREATE TABLE Smeni (
  Sifra_Smena INT PRIMARY KEY, ImeSmena VARCHAR(60), SmenaPoc DATETIME, SmenaKraj DATETIME
);
CREATE TABLE Anal (
  Kto_Anal VARCHAR(10) PRIMARY KEY, ImeAnal VARCHAR(60)
);
CREATE TABLE TipNal (
  Sifra_Nal INT PRIMARY KEY, ImeNal VARCHAR(60), Knizi CHAR(1), SvojNal CHAR(1), MoraSubAn CHAR(1),
  PrasDanok CHAR(1), PrasDanokDev CHAR(1), PredlDatNaDok CHAR(1), VoDDV_Knig CHAR(1),
  Kto_Blag VARCHAR(10), SimeVal_Blag VARCHAR(3), Kto_Anal_Def_Blag VARCHAR(10), Dozv_Kurs_Blag CHAR(1),
  Fors_Kurs CHAR(1), Predl_Nar_Nal CHAR(1)
);
-- Articles (products), used by piece-work (IzrabPoNorma) and work orders.
CREATE TABLE Katart (
  Sifra_Art VARCHAR(20) PRIMARY KEY, ImeArt VARCHAR(60), Nom VARCHAR(30)
);
CREATE TABLE RabNal (
  Broj_RabN INT NOT NULL, Sifra_Oe INT NOT NULL, Sifra_Art VARCHAR(20), Kolicina DECIMAL(18,4),
  PRIMARY KEY (Broj_RabN, Sifra_Oe),
  FOREIGN KEY (Sifra_Art) REFERENCES Katart (Sifra_Art)
);
CREATE TABLE OperacListaArt (
  Sifra_Art VARCHAR(20) NOT NULL, Sif_Oper INT NOT NULL, ImeOper VARCHAR(60), Br_Norma DECIMAL(18,4),
  Vreme_Izrab DECIMAL(18,4), Povtor INT,
  PRIMARY KEY (Sifra_Art, Sif_Oper),
  FOREIGN KEY (Sifra_Art) REFERENCES Katart (Sifra_Art),
  FOREIGN KEY (Sif_Oper) REFERENCES Operac (Sif_Oper)
);

-- ---------------------------------------------------------------- parties
CREATE TABLE Primateli (
  Sif_Primatel INT PRIMARY KEY, Ime_Primatel VARCHAR(60), Ime_Primatel2 VARCHAR(60), Adresa VARCHAR(60),
  Mesto VARCHAR(40), Smetka VARCHAR(20), Danocen VARCHAR(15), Prih_Sifra VARCHAR(10), Upl_Sm VARCHAR(20),
  Cel_Upl1 VARCHAR(60), Cel_Upl2 VARCHAR(60), Banka CHAR(6), Sif_Opstina CHAR(5), Pec_Rekap CHAR(1),
  Sif_Vir VARCHAR(10), File_Nal VARCHAR(60), NacProcIspl VARCHAR(10), IsplBanka VARCHAR(10),
  Konto VARCHAR(10),
  FOREIGN KEY (Banka) REFERENCES Banki (Sifra_Ban),
  FOREIGN KEY (Sif_Opstina) REFERENCES Opstini (Sif_Opstina)
);
CREATE TABLE Opstini (
  Sif_Opstina CHAR(5) PRIMARY KEY, Ime_Opstina VARCHAR(60), Red_Dogovor VARCHAR(20),
  Sif_Prim_PD INT, Sif_Prim_PIO INT, Sif_Prim_Zdr INT, Sif_Prim_Vrab INT, Sif_Prim_DopolZdr INT,
  Sif_Prim_Vodostop INT, Sif_Prim_KomoraRM INT, Sif_Prim_KomoraDr INT,
  Ozn_FZO VARCHAR(10), Ozn_PD VARCHAR(10), Sifra_Grad INT,
  FOREIGN KEY (Sif_Prim_PD) REFERENCES Primateli (Sif_Primatel),
  FOREIGN KEY (Sif_Prim_PIO) REFERENCES Primateli (Sif_Primatel),
  FOREIGN KEY (Sif_Prim_Zdr) REFERENCES Primateli (Sif_Primatel),
  FOREIGN KEY (Sif_Prim_Vrab) REFERENCES Primateli (Sif_Primatel),
  FOREIGN KEY (Sif_Prim_DopolZdr) REFERENCES Primateli (Sif_Primatel),
  FOREIGN KEY (Sif_Prim_Vodostop) REFERENCES Primateli (Sif_Primatel),
  FOREIGN KEY (Sif_Prim_KomoraRM) REFERENCES Primateli (Sif_Primatel),
  FOREIGN KEY (Sif_Prim_KomoraDr) REFERENCES Primateli (Sif_Primatel),
  FOREIGN KEY (Sifra_Grad) REFERENCES Grad (Sifra_Grad)
);
CREATE TABLE Firmi (
  Sifra_Firma INT PRIMARY KEY, ImeFirma VARCHAR(60), Adresa VARCHAR(60), Broj VARCHAR(10),
  Mesto VARCHAR(40), Opstina VARCHAR(40), Posta VARCHAR(10), Kod_Opstina VARCHAR(10),
  Pov_Br_Tel VARCHAR(10), Telefon VARCHAR(30), Fax VARCHAR(30), Kontakt_Lice VARCHAR(60),
  Tel_Kontakt VARCHAR(30), E_Mail VARCHAR(60), Dejnost VARCHAR(20), Vid_Obvrznik VARCHAR(10),
  Danocen VARCHAR(15), Mat_Br VARCHAR(13), Reg_Br VARCHAR(20), Smetka VARCHAR(20), Sifra_Ban CHAR(6),
  Proc_Staz DECIMAL(9,4), MaxProc_Staz DECIMAL(9,4), Nac_Pres_Staz CHAR(1), Ime_Dr_Komora VARCHAR(60),
  Bod_Smena1 DECIMAL(18,4), Bod_Smena2 DECIMAL(18,4), Bod_Smena3 DECIMAL(18,4), Bod_Smena4 DECIMAL(18,4),
  Bod_Smena5 DECIMAL(18,4),
  KartNsl1Kol VARCHAR(30), KartNsl2Kol VARCHAR(30), KartNsl3Kol VARCHAR(30), KartNsl4Kol VARCHAR(30),
  KartNsl5Kol VARCHAR(30), KartDopNsl1Kol VARCHAR(30), KartDopNsl2Kol VARCHAR(30), KartDopNsl3Kol VARCHAR(30),
  Tek_GodMes_Pres CHAR(7), PatekaExport VARCHAR(255), Sif_ZarabStaz INT, Pros_SatiMes DECIMAL(18,2),
  Presm_OdNeto CHAR(1), Smetka_Zadolz VARCHAR(20), PodSmetka_Zadolz VARCHAR(20), Ozn_Firma VARCHAR(20),
  Konto_Zadolz VARCHAR(10), Programa VARCHAR(20),
  FOREIGN KEY (Sifra_Ban) REFERENCES Banki (Sifra_Ban),
  FOREIGN KEY (Sif_ZarabStaz) REFERENCES Zarab (Sif_Zarab)
);
CREATE TABLE Komint (
  Sifra_Kup INT PRIMARY KEY, ImeKup VARCHAR(60), SMesto VARCHAR(40), Ziro VARCHAR(20), Banka VARCHAR(30),
  Ziro2 VARCHAR(20), Banka2 VARCHAR(30), Danocen VARCHAR(15), Adresa VARCHAR(60), Posta VARCHAR(10),
  ImaBanka CHAR(1), Mat_Br VARCHAR(13)
);
-- Bank accounts of a business partner.
CREATE TABLE KBanki (
  Sifra_Kup INT NOT NULL, RbrBan INT NOT NULL, Sifra_Ban CHAR(6), ZiroSka VARCHAR(20), ImeKor VARCHAR(60),
  PRIMARY KEY (Sifra_Kup, RbrBan),
  FOREIGN KEY (Sifra_Kup) REFERENCES Komint (Sifra_Kup),
  FOREIGN KEY (Sifra_Ban) REFERENCES Banki (Sifra_Ban)
);

-- ---------------------------------------------------------------- employees
CREATE TABLE Rabotnik (
  Sifra_Rab INT PRIMARY KEY, ImeRab VARCHAR(60), Sifra_Oe INT, Sif_Opst_Rab CHAR(5), Sif_Opst_Zivee CHAR(5),
  Mat_Br VARCHAR(13), Reg_Br VARCHAR(20), Dali_Danok CHAR(1), RabMesto VARCHAR(60), Smeni_Rab VARCHAR(10),
  Nacin_Ispl CHAR(1), Sif_Banka CHAR(6), Invalid CHAR(1), Rab_Smetka VARCHAR(30), Br_Boda DECIMAL(18,4),
  Koef_Sloz DECIMAL(9,4), Staz_Vk INT, Mes_Prom_Staz INT, Sifra_Firma INT, ClenVtorPenzStolb CHAR(1),
  Pov_Smetka VARCHAR(30), Sif_Progr VARCHAR(11), Sif_RabMesto INT, Sif_StrSprema INT, Sif_Obraz INT,
  Sif_StsRabMesto INT, DatumRag DATETIME, MestoRag VARCHAR(40), Adresa VARCHAR(60), Adresa2 VARCHAR(60),
  Telefon_Doma VARCHAR(30), Telefon_Mob VARCHAR(30), email_adr VARCHAR(60), Br_Obleka VARCHAR(10),
  Br_Cevli VARCHAR(10), Br_Kapa VARCHAR(10), Br_Dogovor_Rab VARCHAR(30), Bracen_Sts CHAR(1),
  Krvna_Grupa VARCHAR(10), Dog_brutoplata DECIMAL(18,2), Pol CHAR(1), Vid_Staz CHAR(1),
  Proc_0047 DECIMAL(9,4), Proc_BenStaz DECIMAL(9,4), Br_ZdrLeg VARCHAR(20), Id_Card VARCHAR(20),
  Voz_Dozvol VARCHAR(20), Vero_Isp VARCHAR(30), Opis VARCHAR(255), KonfFile VARCHAR(255), Sif_Zarab INT,
  Stepen_Zgol INT, SatiPrekuvremeni INT, Bonovi INT, Prevoz INT, Redosled INT, Prisuten_TekMesec CHAR(1),
  DaliRakov CHAR(1),
  DatumDodaden DATETIME, DatumIzmenet DATETIME,
  FOREIGN KEY (Sifra_Firma) REFERENCES Firmi (Sifra_Firma),
  FOREIGN KEY (Sifra_Oe) REFERENCES OrgEd (Sifra_Oe),
  FOREIGN KEY (Sif_Opst_Rab) REFERENCES Opstini (Sif_Opstina),
  FOREIGN KEY (Sif_Opst_Zivee) REFERENCES Opstini (Sif_Opstina),
  FOREIGN KEY (Sif_Banka) REFERENCES Banki (Sifra_Ban),
  FOREIGN KEY (Sif_Progr) REFERENCES Programi (Sif_Progr),
  FOREIGN KEY (Sif_RabMesto) REFERENCES RabMesta (Sif_RabMesto),
  FOREIGN KEY (Sif_StrSprema) REFERENCES StrSprema (Sif_StrSprema),
  FOREIGN KEY (Sif_Obraz) REFERENCES Obrazovanie (Sif_Obraz),
  FOREIGN KEY (Sif_StsRabMesto) REFERENCES StsRabMesto (Sif_StsRabMesto),
  FOREIGN KEY (Sif_Zarab) REFERENCES Zarab (Sif_Zarab)
);
CREATE TABLE RabSliki (
  Sifra_Rab INT PRIMARY KEY, SlikaRab LONGBLOB, ImeFile VARCHAR(255),
  FOREIGN KEY (Sifra_Rab) REFERENCES Rabotnik (Sifra_Rab)
);
CREATE TABLE RabJazici (
  Sifra_Rab INT NOT NULL, Sif_Jazik INT NOT NULL,
  PRIMARY KEY (Sifra_Rab, Sif_Jazik),
  FOREIGN KEY (Sifra_Rab) REFERENCES Rabotnik (Sifra_Rab),
  FOREIGN KEY (Sif_Jazik) REFERENCES Jazici (Sif_Jazik)
);
-- Access card number -> employee.
CREATE TABLE KartKor (
  Broj_Kart VARCHAR(20) PRIMARY KEY, Sifra_Rab INT,
  FOREIGN KEY (Sifra_Rab) REFERENCES Rabotnik (Sifra_Rab)
);
-- Periods of service (work experience).
CREATE TABLE Staz (
  Sifra_Rab INT NOT NULL, DatumOd DATETIME NOT NULL, DatumDo DATETIME, Nova CHAR(1), Zabeleska VARCHAR(255),
  Staz_DrFirma CHAR(1), Pricina_Zamin VARCHAR(100),
  PRIMARY KEY (Sifra_Rab, DatumOd),
  FOREIGN KEY (Sifra_Rab) REFERENCES Rabotnik (Sifra_Rab)
);
CREATE TABLE ClenSemejstvo (
  Sif_Rabot INT NOT NULL, RbrClen INT NOT NULL, Ime_Clen VARCHAR(60), Mat_Br VARCHAR(13), Pol CHAR(1),
  Srodstvo VARCHAR(30), Datum_Rag DATETIME, Osiguran CHAR(1), DatumPrijava DATETIME, DatumOdjava DATETIME,
  PRIMARY KEY (Sif_Rabot, RbrClen),
  FOREIGN KEY (Sif_Rabot) REFERENCES Rabotnik (Sifra_Rab)
);
-- Staffing needs (job vacancies).
CREATE TABLE EvPotRabot (
  Broj_Ev INT PRIMARY KEY, Datum DATETIME, Broj_Rabot INT, Opis VARCHAR(255), Sts_Pripravnik CHAR(1),
  Sif_StsRabMesto INT, Sif_Obraz INT, Sif_StrSprema INT, Str_Sposob VARCHAR(100), Poseb_Zn VARCHAR(255),
  Status CHAR(1), Sif_Zanim VARCHAR(20), Opis_Zanim VARCHAR(255), Rab_Iskustvo INT, Sifra_Firma INT,
  Sif_RabMesto INT,
  FOREIGN KEY (Sif_StsRabMesto) REFERENCES StsRabMesto (Sif_StsRabMesto),
  FOREIGN KEY (Sif_Obraz) REFERENCES Obrazovanie (Sif_Obraz),
  FOREIGN KEY (Sif_StrSprema) REFERENCES StrSprema (Sif_StrSprema),
  FOREIGN KEY (Sifra_Firma) REFERENCES Firmi (Sifra_Firma),
  FOREIGN KEY (Sif_RabMesto) REFERENCES RabMesta (Sif_RabMesto)
);
-- Employment decisions (contracts, transfers ...).
CREATE TABLE ResenijaVrab (
  Broj_Resenie INT PRIMARY KEY, Datum DATETIME, Sif_Rabot INT, Sif_TipResVrab INT, File_Resenie VARCHAR(255),
  Sif_RabMesto INT, Sifra_Oe INT, Sif_Progr VARCHAR(11), Sif_StsRabMesto INT, Dog_brutoplata DECIMAL(18,2),
  Datum_Od DATETIME, Datum_Do DATETIME, Za_Godina INT, Zabeleska VARCHAR(255),
  Sifra_OeNov INT, Sif_RabMestoNov INT, Sif_ProgrNov VARCHAR(11), Dog_brutoplatanov DECIMAL(18,2),
  Broj_Dogovor VARCHAR(30), Sif_StsRabMesNov INT,
  FOREIGN KEY (Sif_Rabot) REFERENCES Rabotnik (Sifra_Rab),
  FOREIGN KEY (Sif_TipResVrab) REFERENCES TipResenijaVrab (Sif_TipResVrab)
);
CREATE TABLE EvalRabot (
  Sif_Rabot INT NOT NULL, Datum_Eval DATETIME NOT NULL, Sif_KritEval INT NOT NULL,
  OcenaN DECIMAL(18,4), OcenaC VARCHAR(100), Ocenuvac VARCHAR(60),
  PRIMARY KEY (Sif_Rabot, Datum_Eval, Sif_KritEval),
  FOREIGN KEY (Sif_Rabot) REFERENCES Rabotnik (Sifra_Rab),
  FOREIGN KEY (Sif_KritEval) REFERENCES KritEvalRab (Sif_KritEval)
);
CREATE TABLE ObukiVrab (
  Sif_Obuka INT PRIMARY KEY, Ime_Obuka VARCHAR(60), Tip_Obuka CHAR(1), Datum_Od DATETIME, Datum_Do DATETIME,
  Vrsel_Obuka VARCHAR(60), Opis VARCHAR(255), Mesto VARCHAR(60), EksInt CHAR(1), Sif_TipObuka INT,
  FOREIGN KEY (Sif_TipObuka) REFERENCES TipObuki (Sif_TipObuka)
);
-- Employees who attended a training.
CREATE TABLE ObukiVrabSta (
  Sif_Obuka INT NOT NULL, Sif_Rabot INT NOT NULL, Ocena VARCHAR(20), Komentar VARCHAR(255),
  PRIMARY KEY (Sif_Obuka, Sif_Rabot),
  FOREIGN KEY (Sif_Obuka) REFERENCES ObukiVrab (Sif_Obuka),
  FOREIGN KEY (Sif_Rabot) REFERENCES Rabotnik (Sifra_Rab)
);
CREATE TABLE ZdravPreglVrab (
  Sif_Rabot INT NOT NULL, Datum DATETIME NOT NULL, Tip_Pregl CHAR(1), Sifra_Kup INT,
  Rezultat_Opis VARCHAR(255), Rezultat_Tip CHAR(1), Zaklucok VARCHAR(255),
  PRIMARY KEY (Sif_Rabot, Datum),
  FOREIGN KEY (Sif_Rabot) REFERENCES Rabotnik (Sifra_Rab),
  FOREIGN KEY (Sifra_Kup) REFERENCES Komint (Sifra_Kup)
);
-- Equipment handed over to an employee.
CREATE TABLE RabZadolzOprema (
  Sif_Rabot INT NOT NULL, DatumPredavanje DATETIME NOT NULL, Sif_Oprema VARCHAR(6) NOT NULL,
  Kolicina DECIMAL(18,4), Broj VARCHAR(30), Cena DECIMAL(18,2), DatumProcenka DATETIME,
  PRIMARY KEY (Sif_Rabot, DatumPredavanje, Sif_Oprema),
  FOREIGN KEY (Sif_Rabot) REFERENCES Rabotnik (Sifra_Rab),
  FOREIGN KEY (Sif_Oprema) REFERENCES Oprema (Sif_Oprema)
);
-- Annual leave: days due per year, and the parts taken.
CREATE TABLE GodOdmor (
  ID INT AUTO_INCREMENT PRIMARY KEY, Sif_Rabot INT NOT NULL, Godina INT NOT NULL, Sleduva INT,
  UNIQUE (Sif_Rabot, Godina),
  FOREIGN KEY (Sif_Rabot) REFERENCES Rabotnik (Sifra_Rab)
);
CREATE TABLE GodOdmorS (
  ID INT NOT NULL, DatumOd DATETIME NOT NULL, DatumDo DATETIME, Iskoristeno INT, DelOdOdmor INT,
  Zabeleska VARCHAR(255),
  PRIMARY KEY (ID, DatumOd),
  FOREIGN KEY (ID) REFERENCES GodOdmor (ID)
);

-- ---------------------------------------------------------------- working time and attendance
-- Clock events: Kod D = arrival, I = leaving, Z/V/S/P = other kinds of going out and back.
CREATE TABLE VlezIzlezRab (
  Sifra_Rab INT NOT NULL, Datum DATETIME NOT NULL, Kod CHAR(1), So_Ured CHAR(1),
  PRIMARY KEY (Sifra_Rab, Datum),
  FOREIGN KEY (Sifra_Rab) REFERENCES Rabotnik (Sifra_Rab)
);
-- Absences and presence by period (Kod = kind, Koef = share of the day).
CREATE TABLE EvPrisutnost (
  Sifra_Rab INT NOT NULL, Datum_Od DATETIME NOT NULL, Datum_Do DATETIME, Kod VARCHAR(5), Koef DECIMAL(9,4),
  Komentar VARCHAR(255),
  PRIMARY KEY (Sifra_Rab, Datum_Od),
  FOREIGN KEY (Sifra_Rab) REFERENCES Rabotnik (Sifra_Rab)
);
-- Planned shifts per employee and day.
CREATE TABLE Prisutnost (
  Sifra_Rab INT NOT NULL, Datum DATETIME NOT NULL, Sifra_Oe INT, Smena INT, SmenaPoc DATETIME,
  SmenaKraj DATETIME,
  PRIMARY KEY (Sifra_Rab, Datum),
  FOREIGN KEY (Sifra_Rab) REFERENCES Rabotnik (Sifra_Rab)
);
-- Piece-work output.
CREATE TABLE IzrabPoNorma (
  ID INT AUTO_INCREMENT PRIMARY KEY,
  Sif_Rabot INT NOT NULL, Sifra_Smena INT NOT NULL, Datum DATETIME NOT NULL, Sifra_Oe INT, Broj_RabN INT,
  Sifra_Art VARCHAR(20), Sif_Oper INT, IzrabKolic DECIMAL(18,4), VremeZastoj DECIMAL(18,4),
  PricinaZastoj VARCHAR(100), PresmIznos DECIMAL(18,2),
  FOREIGN KEY (Sif_Rabot) REFERENCES Rabotnik (Sifra_Rab),
  FOREIGN KEY (Sif_Oper) REFERENCES Operac (Sif_Oper)
);

-- ---------------------------------------------------------------- monthly payroll inputs
CREATE TABLE PodMes (
  Sifra_Firma INT NOT NULL, GodMes CHAR(7) NOT NULL, Sati_Mes INT, Min_Plata DECIMAL(18,2),
  Min_Plata_PIO DECIMAL(18,2), Vred_Bod DECIMAL(18,4), Kurs_EUR DECIMAL(18,4), Kurs_USD DECIMAL(18,4),
  Den_Ishrana DECIMAL(18,2), Den_Prevoz DECIMAL(18,2), MesProsPlata DECIMAL(18,2), Pros_Koef DECIMAL(9,4),
  Pros_Koef2 DECIMAL(9,4), Proc_PD1 DECIMAL(9,4), Proc_PD2 DECIMAL(9,4), Proc_PD3 DECIMAL(9,4),
  Proc_PIO DECIMAL(9,4), Proc_ZDR DECIMAL(9,4), Proc_Vrab DECIMAL(9,4), Proc_Vodostop DECIMAL(9,4),
  Proc_DopolZdr DECIMAL(9,4), Proc_Komora_RM DECIMAL(9,4), Proc_Komora_Dr DECIMAL(9,4),
  MaxPlataPrid DECIMAL(18,2), DatumIsp DATETIME,
  PRIMARY KEY (Sifra_Firma, GodMes),
  FOREIGN KEY (Sifra_Firma) REFERENCES Firmi (Sifra_Firma)
);
-- Monthly accounting file rows (bank transfer / posting lines).
CREATE TABLE PodMesFile (
  Rbr INT PRIMARY KEY, Smetka VARCHAR(20), PodSmetka VARCHAR(20), Konto VARCHAR(10), GodMes CHAR(7),
  Sifra_Firma INT, Rbr_Komb VARCHAR(10), Opis VARCHAR(100), Iznos DECIMAL(18,2), Konto_Prih VARCHAR(10),
  FOREIGN KEY (Sifra_Firma) REFERENCES Firmi (Sifra_Firma)
);
-- Monthly data of an employee (header of the earnings entry).
CREATE TABLE MesPodRab (
  Sifra_Firma INT NOT NULL, Sif_Rabot INT NOT NULL, GodMes CHAR(7) NOT NULL, Celo_Osl CHAR(1),
  Proc_Osl DECIMAL(9,4), Vred_Bod DECIMAL(18,4), Proc_Ostv DECIMAL(9,4), Br_Boda DECIMAL(18,4),
  Komentar VARCHAR(255), Korekcija DECIMAL(18,2),
  PRIMARY KEY (Sifra_Firma, Sif_Rabot, GodMes),
  FOREIGN KEY (Sifra_Firma) REFERENCES Firmi (Sifra_Firma),
  FOREIGN KEY (Sif_Rabot) REFERENCES Rabotnik (Sifra_Rab)
);
-- Entered earnings of an employee for a month (Br_Prijava 1 or 2: first or second registration).
CREATE TABLE VnZarab (
  ID INT AUTO_INCREMENT PRIMARY KEY,
  Sifra_Firma INT NOT NULL, Sif_Rabot INT NOT NULL, GodMes CHAR(7) NOT NULL, Br_Prijava SMALLINT,
  Sif_Zarab INT NOT NULL, Sifra_Oe INT, Sif_Progr VARCHAR(11), Sifra_Prj VARCHAR(20), Sati INT,
  Iznos DECIMAL(18,2), Bodovi DECIMAL(18,4), Procent DECIMAL(9,4), Kolicina DECIMAL(18,4),
  Komentar VARCHAR(255), PoleN VARCHAR(20),
  FOREIGN KEY (Sifra_Firma) REFERENCES Firmi (Sifra_Firma),
  FOREIGN KEY (Sif_Rabot) REFERENCES Rabotnik (Sifra_Rab),
  FOREIGN KEY (Sif_Zarab) REFERENCES Zarab (Sif_Zarab),
  FOREIGN KEY (Sifra_Oe) REFERENCES OrgEd (Sifra_Oe),
  FOREIGN KEY (Sif_Progr) REFERENCES Programi (Sif_Progr)
);
-- Fixed split of an employee's earning over programmes / projects.
CREATE TABLE ProgramiRasp (
  ID INT AUTO_INCREMENT PRIMARY KEY,
  Sif_Rabot INT NOT NULL, Sif_Zarab INT NOT NULL, Sif_Progr VARCHAR(11), Sifra_Prj VARCHAR(20),
  Procent DECIMAL(9,4), PoleN VARCHAR(20),
  FOREIGN KEY (Sif_Rabot) REFERENCES Rabotnik (Sifra_Rab),
  FOREIGN KEY (Sif_Zarab) REFERENCES Zarab (Sif_Zarab),
  FOREIGN KEY (Sif_Progr) REFERENCES Programi (Sif_Progr)
);
-- Advances (paid under a deduction code).
CREATE TABLE Avansi (
  Sifra_Firma INT NOT NULL, Sif_Rabot INT NOT NULL, GodMes CHAR(7) NOT NULL, Sif_Zadr INT NOT NULL,
  Iznos DECIMAL(18,2), Iznos_Neto DECIMAL(18,2), Procent DECIMAL(9,4),
  PRIMARY KEY (Sifra_Firma, Sif_Rabot, GodMes, Sif_Zadr),
  FOREIGN KEY (Sifra_Firma) REFERENCES Firmi (Sifra_Firma),
  FOREIGN KEY (Sif_Rabot) REFERENCES Rabotnik (Sifra_Rab),
  FOREIGN KEY (Sif_Zadr) REFERENCES Zadrski (Sif_Zadr)
);
-- Other payments (fees, bonuses) by kind of payment.
CREATE TABLE DrIsplati (
  ID INT AUTO_INCREMENT PRIMARY KEY,
  Sifra_Firma INT NOT NULL, Sif_Rabot INT NOT NULL, GodMes CHAR(7) NOT NULL, Sif_Isplata INT NOT NULL,
  Datum DATETIME, Sifra_Oe INT, Sif_Progr VARCHAR(11), Sifra_Prj VARCHAR(20), Dan_Osl DECIMAL(18,2),
  Iznos_Bruto DECIMAL(18,2), Odbitoci DECIMAL(18,2), Iznos_Neto DECIMAL(18,2), Izn_PD DECIMAL(18,2),
  Izn_PIO DECIMAL(18,2),
  Izn_Zdr DECIMAL(18,2), Izn_Vrab DECIMAL(18,2), Izn_DopolZdr DECIMAL(18,2), Opis VARCHAR(255),
  PoleN VARCHAR(20),
  FOREIGN KEY (Sifra_Firma) REFERENCES Firmi (Sifra_Firma),
  FOREIGN KEY (Sif_Rabot) REFERENCES Rabotnik (Sifra_Rab),
  FOREIGN KEY (Sif_Isplata) REFERENCES Isplati (Sif_Isplata),
  FOREIGN KEY (Sif_Progr) REFERENCES Programi (Sif_Progr)
);
-- One-off deductions of a month. The payee (Sif_Primatel) is a partner (Komint), as the forms look it up.
CREATE TABLE DrZadrski (
  ID INT AUTO_INCREMENT PRIMARY KEY,
  Sifra_Firma INT NOT NULL, Sif_Rabot INT NOT NULL, GodMes CHAR(7) NOT NULL, Sif_Zadr INT NOT NULL,
  Sifra_Oe INT, Sif_Primatel INT, Dogovor VARCHAR(30), Iznos DECIMAL(18,2),
  FOREIGN KEY (Sifra_Firma) REFERENCES Firmi (Sifra_Firma),
  FOREIGN KEY (Sif_Rabot) REFERENCES Rabotnik (Sifra_Rab),
  FOREIGN KEY (Sif_Zadr) REFERENCES Zadrski (Sif_Zadr),
  FOREIGN KEY (Sif_Primatel) REFERENCES Komint (Sifra_Kup)
);
-- Standing deductions (loans, instalments) from Poc_Mesec to Kr_Mesec, to a partner (Komint).
CREATE TABLE VnZadr (
  Sifra_Firma INT NOT NULL, Sif_Rabot INT NOT NULL, Sif_Zadr INT NOT NULL, Poc_Mesec CHAR(7) NOT NULL,
  Sif_Primatel INT, Dogovor_Br VARCHAR(30), Kr_Mesec CHAR(7), Vk_Iznos DECIMAL(18,2),
  Prva_Rata DECIMAL(18,2), Mes_Rata DECIMAL(18,2),
  PRIMARY KEY (Sifra_Firma, Sif_Rabot, Sif_Zadr, Poc_Mesec),
  FOREIGN KEY (Sifra_Firma) REFERENCES Firmi (Sifra_Firma),
  FOREIGN KEY (Sif_Rabot) REFERENCES Rabotnik (Sifra_Rab),
  FOREIGN KEY (Sif_Zadr) REFERENCES Zadrski (Sif_Zadr),
  FOREIGN KEY (Sif_Primatel) REFERENCES Komint (Sifra_Kup)
);

-- ---------------------------------------------------------------- payroll results (pl_PresmPlata, pl_PresmAvans)
-- Calculated earning lines of an employee for a month.
CREATE TABLE PresmZarab (
  ID INT AUTO_INCREMENT PRIMARY KEY,
  Sifra_Firma INT NOT NULL, GodMes CHAR(7) NOT NULL, Sif_Rabot INT NOT NULL, Br_Prijava SMALLINT,
  Sif_Zarab INT NOT NULL, Sifra_Oe INT, Sif_Progr VARCHAR(11), Sifra_Prj VARCHAR(20), Sati INT,
  Bodovi DECIMAL(18,4), Procent DECIMAL(9,4), Dopl DECIMAL(18,2), Iznos DECIMAL(18,2), Izn_Bruto DECIMAL(18,2),
  FOREIGN KEY (Sifra_Firma) REFERENCES Firmi (Sifra_Firma),
  FOREIGN KEY (Sif_Rabot) REFERENCES Rabotnik (Sifra_Rab),
  FOREIGN KEY (Sif_Zarab) REFERENCES Zarab (Sif_Zarab)
);
-- Calculated pay of an employee for a month: Sif_Zadr 0 is the month's pay, otherwise an advance
-- paid under that deduction code.
CREATE TABLE Pres_mak (
  Sifra_Firma INT NOT NULL, GodMes CHAR(7) NOT NULL, Sif_Rabot INT NOT NULL, Sif_Zadr INT NOT NULL DEFAULT 0,
  Sifra_Oe INT, Sif_Progr VARCHAR(11), Sif_RabMesto INT, Sif_Opst_Rab CHAR(5), Sif_Opst_Zivee CHAR(5),
  Sif_Banka CHAR(6), Rab_Smetka VARCHAR(30), Br_Boda DECIMAL(18,4), Koef_Sloz DECIMAL(9,4),
  Vred_Bod DECIMAL(18,4), VkStaz DECIMAL(9,2), Proc_Staz DECIMAL(9,4), Dog_brutoplata DECIMAL(18,2),
  SatiFond INT, R_Dena INT, R_Sati INT, R_Iznos DECIMAL(18,2), B_Dena INT, B_Sati INT, B_Iznos DECIMAL(18,2),
  Procent DECIMAL(9,4), Izn_Bruto DECIMAL(18,2), Osnovica DECIMAL(18,2),
  Izn_PIO DECIMAL(18,2), Izn_Zdr DECIMAL(18,2), Izn_Vrab DECIMAL(18,2), Izn_DopolZdr DECIMAL(18,2),
  Izn_Dopl_PIO DECIMAL(18,2), Izn_Dopl_Zdr DECIMAL(18,2), Izn_Dopl_Vrab DECIMAL(18,2),
  Izn_Dopl_DopolZdr DECIMAL(18,2), Izn_Vodostop DECIMAL(18,2), Izn_KomoraRM DECIMAL(18,2),
  Izn_KomoraDr DECIMAL(18,2), Izn_ProfZ DECIMAL(18,2), Dan_Osl DECIMAL(18,2), PD_Osn DECIMAL(18,2),
  Izn_PD DECIMAL(18,2), Izn_Neto DECIMAL(18,2), Avans DECIMAL(18,2), Zadrski DECIMAL(18,2),
  Za_Isplata DECIMAL(18,2), DatumIspl DATETIME,
  PRIMARY KEY (Sifra_Firma, GodMes, Sif_Rabot, Sif_Zadr),
  FOREIGN KEY (Sifra_Firma) REFERENCES Firmi (Sifra_Firma),
  FOREIGN KEY (Sif_Rabot) REFERENCES Rabotnik (Sifra_Rab)
);
-- Deductions taken from the month's pay, to their payee (a partner, Komint).
CREATE TABLE PresmZadr (
  ID INT AUTO_INCREMENT PRIMARY KEY,
  Sifra_Firma INT NOT NULL, GodMes CHAR(7) NOT NULL, Sif_Rabot INT NOT NULL, Sif_Zadr INT NOT NULL,
  Sifra_Oe INT, Sif_Primatel INT, Dogovor_Br VARCHAR(30), Iznos DECIMAL(18,2),
  FOREIGN KEY (Sifra_Firma) REFERENCES Firmi (Sifra_Firma),
  FOREIGN KEY (Sif_Rabot) REFERENCES Rabotnik (Sifra_Rab),
  FOREIGN KEY (Sif_Zadr) REFERENCES Zadrski (Sif_Zadr)
);

-- ---------------------------------------------------------------- accounting link
-- Automatic posting rules: which amount (KojIznos) goes to which account, debit or credit (DP).
CREATE TABLE AvtKont (
  ID INT AUTO_INCREMENT PRIMARY KEY,
  Kto_Anal VARCHAR(10), KojIznos VARCHAR(20), Sif_GrupaZarab VARCHAR(5), Sif_Opstina CHAR(5), DP CHAR(1),
  Sifra_Oe INT,
  FOREIGN KEY (Kto_Anal) REFERENCES Anal (Kto_Anal)
);
CREATE TABLE Nalozi (
  Sifra_Nal INT NOT NULL, Broj_Nal INT NOT NULL, Datum_Nal DATETIME, Sts_Kniz CHAR(1),
  VleguvaVoRekap CHAR(1),
  PRIMARY KEY (Sifra_Nal, Broj_Nal)
);
CREATE TABLE GStav (
  GStID INT AUTO_INCREMENT PRIMARY KEY,
  Sifra_Nal INT, Broj_Nal INT, Datum_Nal DATETIME, Datum_Dok DATETIME, Sifra_OE INT,
  FDrugo1 VARCHAR(20), FDrugo2 VARCHAR(20), FDrugo3 VARCHAR(20), Kto_Anal VARCHAR(10),
  Dolzi DECIMAL(18,2), Pobaruva DECIMAL(18,2), Dev_Dolzi DECIMAL(18,2), Dev_Pobaruva DECIMAL(18,2),
  Kurs DECIMAL(18,4), KojaVal VARCHAR(3), Str_Kto VARCHAR(10), Bazna_Dolzi DECIMAL(18,2),
  Bazna_Pobaruva DECIMAL(18,2), OdKade VARCHAR(10), Sts_Kniz CHAR(1), KolkuVrski INT, RbrNalog INT,
  Opis VARCHAR(100), Opis2 VARCHAR(100), Sifra_Div INT
);
-- Payment orders.
CREATE TABLE Virmani (
  VirID INT AUTO_INCREMENT PRIMARY KEY,
  Sifra_Virman VARCHAR(10), Sifra_Nal VARCHAR(10), Sifra_Ban_Nal CHAR(6), Sifra_Prim VARCHAR(10),
  Sifra_Ban_Prim CHAR(6), Pov_Nal VARCHAR(30), Pov_Prim VARCHAR(30), Banka_Nal VARCHAR(60),
  Banka_Prim VARCHAR(60), Ska_Nal VARCHAR(30), Ska_Prim VARCHAR(30), Iznos DECIMAL(18,2), Cel VARCHAR(100),
  Sifra VARCHAR(10), Nacin VARCHAR(10), Dat_Pec DATETIME, Dat_Dok DATETIME, Dat_Upl DATETIME,
  Dat_Val DATETIME, Broj_Db_Lk VARCHAR(30), Budzet VARCHAR(20), Uplatna VARCHAR(30), Prihodna VARCHAR(10),
  Sifra_Oe INT, Sifra_Dok INT, Broj_Dok INT, Prioritet CHAR(1)
);

SET FOREIGN_KEY_CHECKS = 1;
