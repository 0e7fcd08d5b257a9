-- What a first start needs: the KonfPL row, the operations (menu keys, default right D as
-- MeniDef.PoDefaultDozvolenaOpcija gives), the attendance-to-earning map rows, and a first user
-- `admin` (password admin123) in the group (role) ADMINI.
-- IgnorirajRbrVoMpin stays blank: the program leaves the sequence number out of the MPIN file for any
-- other value.

INSERT INTO KonfPL (imepret, adresa, smesto, edb, slednasifartdo, slednasifkupdo, slednasifrabdo,
  kirlatimeart, max_dni_nanazad, max_dni_nanapred, ekrandef, def_org, def_grorg, def_firma,
  alfakatart, alfapodgrupa, kdec, deftimeout, deftimeoutizv, predupr_dni_nanapred, predupr_dni_nanazad,
  predupr_dni, meni_sistem, delov_god, artsir, kojafirma, ime2boja, kolkufirmimoze, potvplodtemplate,
  drzava, stazvomeseci, programopciimenija, imaprogrami, izvedpoprijava, namalibrutozastaz,
  patekacentrala, presmstazsamoodpreth, minattrudodbodovi, firmarpt,
  CasDocni, CijaIspLista, CijaNarac, CijaPotvrda, DaliAvic, DaliKartKorRab, DaliPlZk, DaliPrisuten,
  DaliSaem, DefOrgEdZaRabNal, FaktFont8, FirmaOzn, IdentifOznaka, IgnorirajRbrVoMpin, ImaBenStaz,
  ImaKomentarZarab, IsklZaMPIN, KniziVoDrBaza, KnizVoPovBazi, koizarzadrpraznik, koizarzagododmor,
  KojaFirmaZennovo, kom_banki_sifr, KorSoOE, LogOutMinuti, mesprosplata, NajavaMetodIntegriran,
  Paralelna_Baza, PrikNetoVoZar, prikplspisok,
  Proc_PD1, Proc_PD2, Proc_PD3, Proc_PIO, Proc_ZDR, Proc_VRAB, Proc_DopolZdr, Proc_Vodost, Proc_StopKom,
  programvorabotnik, SifBolCas16, SifBolCas8, SifDobZennovo, Sif_ZarabVoRab, SlikaRabPodigni,
  VnesiKorVoZar, vnzadr3, PoslDatPrevz)
VALUES ('wPlata5', '', '', '', 0, 0, 0,
  'K', 4000, 5, '', NULL, NULL, NULL,
  'N', 'N', 2, 30, 60, 0, 0,
  '', '', YEAR(CURDATE()), 6, '', '', 0, '',
  'MK', 'N', '2', 'N', 'N', 'N',
  'C:\\ib', 'N', 'N', '',
  '08:00', '', '', '', 'N', 'N', 'N', 'N',
  'N', '', '', '', '', '', 'N',
  'N', 'N', '', 'N', '', '',
  '', 'N', 'N', 0, 0, 'N',
  '', 'N', 'N',
  10, 8, 10, 18, 7.5, 1.4, 0.5, 0, 0,
  'N', '', '', '', 'N', 'D',
  'N', 'N', '');

-- Rows in the order PodgPreglKod reads them by position.
INSERT INTO ZarabMap (Sifra, Sif_Zarab, Ime) VALUES
  ('01', NULL, 'Redovna rabota'), ('02', NULL, 'Boleduvanje na tovar na fond'),
  ('03', NULL, 'Neopravdano otsustvo'), ('04', NULL, 'Rabota vo nedela'),
  ('05', NULL, 'Redovna rabota bez karticka'), ('06', NULL, 'Nokna rabota'),
  ('07', NULL, 'Praznik dnevna rabota'), ('08', NULL, 'Praznik nokna rabota'),
  ('09', NULL, 'Privatno otsustvo'), ('10', NULL, 'Godisen odmor'),
  ('11', NULL, 'Prekuvremena rabota'), ('12', NULL, 'Sluzben pat'),
  ('13', NULL, 'Boleduvanje na tovar na firma');

INSERT INTO Operacii (Operacija, Opis, Dozv_Def) VALUES
  ('a-about', NULL, 'D'), ('a-akt-levo', NULL, 'D'), ('a-analfindok', NULL, 'D'),
  ('a-analmatdok', NULL, 'D'), ('a-avansieden', NULL, 'D'), ('a-avansisite', NULL, 'D'),
  ('a-avtkont', NULL, 'D'), ('a-backupbaza', NULL, 'D'), ('a-banki', NULL, 'D'),
  ('a-clensemejstvo', NULL, 'D'), ('a-danociknizi', NULL, 'D'), ('a-dob', NULL, 'D'),
  ('a-dosievrab', NULL, 'D'), ('a-drugimat', NULL, 'D'), ('a-edenkod', NULL, 'D'),
  ('a-evalrabot', NULL, 'D'), ('a-evpotrabot', NULL, 'D'), ('a-expxml', NULL, 'D'),
  ('a-expzadr', NULL, 'D'), ('a-fin_razl', NULL, 'D'), ('a-firmi', NULL, 'D'),
  ('a-frmvlizl', NULL, 'D'), ('a-gododmori', NULL, 'D'), ('a-impxls', NULL, 'D'),
  ('a-isplataobvrznik', NULL, 'D'), ('a-isplati', NULL, 'D'), ('a-ispllisti', NULL, 'D'),
  ('a-izrabponorma', NULL, 'D'), ('a-izvkadrovo', NULL, 'D'), ('a-izvstaz', NULL, 'D'),
  ('a-izvzadocneti', NULL, 'D'), ('a-jazici', NULL, 'D'), ('a-kalk', NULL, 'D'),
  ('a-kartart', NULL, 'D'), ('a-kartdrisplati', NULL, 'D'), ('a-kartvrab', NULL, 'D'),
  ('a-kartzadrs', NULL, 'D'), ('a-katart', NULL, 'D'), ('a-kniziplata', NULL, 'D'),
  ('a-komint', NULL, 'D'), ('a-kompenzacii', NULL, 'D'), ('a-konfigizm', NULL, 'D'),
  ('a-konfkolkartvrab', NULL, 'D'), ('a-konfplfile', NULL, 'D'), ('a-kor_po_grupi', NULL, 'D'),
  ('a-korekprethstaz', NULL, 'D'), ('a-koreksati', NULL, 'D'), ('a-kraj', NULL, 'D'),
  ('a-kritevalrab', NULL, 'D'), ('a-kup', NULL, 'D'), ('a-logoff-on', NULL, 'D'),
  ('a-matdok', NULL, 'D'), ('a-mesparam', NULL, 'D'), ('a-mpinavans', NULL, 'D'),
  ('a-mppp', NULL, 'D'), ('a-nacpresz', NULL, 'D'), ('a-obrazecnp', NULL, 'D'),
  ('a-obrazovanie', NULL, 'D'), ('a-obrpopisi', NULL, 'D'), ('a-obrvlizlrab', NULL, 'D'),
  ('a-obrvnzaraborged', NULL, 'D'), ('a-obrvnzarsitedopl', NULL, 'D'), ('a-obukivrab', NULL, 'D'),
  ('a-operac', NULL, 'D'), ('a-operacgr', NULL, 'D'), ('a-operaclistaart', NULL, 'D'),
  ('a-oprema', NULL, 'D'), ('a-opstini', NULL, 'D'), ('a-orged', NULL, 'D'),
  ('a-password', NULL, 'D'), ('a-pddgi', NULL, 'D'), ('a-pdrugimat', NULL, 'D'),
  ('a-pecdok', NULL, 'D'), ('a-pecresvrab', NULL, 'D'), ('a-plata', NULL, 'D'),
  ('a-podgevalrabot', NULL, 'D'), ('a-podgod', NULL, 'D'), ('a-podgrabzadolzoprema', NULL, 'D'),
  ('a-podgrekapobrasci', NULL, 'D'), ('a-podmes', NULL, 'D'), ('a-podmesfile', NULL, 'D'),
  ('a-pomos', NULL, 'D'), ('a-popravivlizl', NULL, 'D'), ('a-potvrdav', NULL, 'D'),
  ('a-preg_popisi_se', NULL, 'D'), ('a-pregaktrabotgodmes', NULL, 'D'), ('a-pregbanki', NULL, 'D'),
  ('a-pregclenovi', NULL, 'D'), ('a-pregdogvrab', NULL, 'D'), ('a-pregevpotrabot', NULL, 'D'),
  ('a-pregfirmi', NULL, 'D'), ('a-pregkomint', NULL, 'D'), ('a-pregkritevalrab', NULL, 'D'),
  ('a-preglIzmRab', NULL, 'D'), ('a-preglfiletrezor', NULL, 'D'), ('a-preglizrabponorma', NULL, 'D'),
  ('a-preglobraz', NULL, 'D'), ('a-preglobukivrab', NULL, 'D'), ('a-pregloperaclistaart', NULL, 'D'),
  ('a-preglpersdanok', NULL, 'D'), ('a-preglprogramigodmes', NULL, 'D'),
  ('a-preglrabmesta', NULL, 'D'), ('a-preglresvrab', NULL, 'D'), ('a-preglstsrabmesta', NULL, 'D'),
  ('a-preglstssprema', NULL, 'D'), ('a-pregltipres', NULL, 'D'), ('a-preglvnzadr', NULL, 'D'),
  ('a-preglvnzarab', NULL, 'D'), ('a-preglzdravpregl', NULL, 'D'), ('a-pregnacpresz', NULL, 'D'),
  ('a-pregoprema', NULL, 'D'), ('a-pregopstini', NULL, 'D'), ('a-pregorged', NULL, 'D'),
  ('a-pregpodgod', NULL, 'D'), ('a-pregpodmes', NULL, 'D'), ('a-pregprimateli', NULL, 'D'),
  ('a-pregprogrami', NULL, 'D'), ('a-pregrabotnik', NULL, 'D'), ('a-pregvlzil', NULL, 'D'),
  ('a-pregzadrOe', NULL, 'D'), ('a-pregzadrski', NULL, 'D'), ('a-pregzarab', NULL, 'D'),
  ('a-prekuvremeno', NULL, 'D'), ('a-prevzrabvreme', NULL, 'D'), ('a-prijavapddgi', NULL, 'D'),
  ('a-primateli', NULL, 'D'), ('a-primrab', NULL, 'D'), ('a-prisutnost', NULL, 'D'),
  ('a-priv-koncept', NULL, 'D'), ('a-privil', NULL, 'D'), ('a-privorgtip', NULL, 'D'),
  ('a-procostv', NULL, 'D'), ('a-programi', NULL, 'D'), ('a-proiz', NULL, 'D'),
  ('a-promstaz', NULL, 'D'), ('a-prosbrvrab', NULL, 'D'), ('a-rabkalendar', NULL, 'D'),
  ('a-rabmesta', NULL, 'D'), ('a-rabotnici', NULL, 'D'), ('a-rabotnicikr', NULL, 'D'),
  ('a-rabzadolzoprema', NULL, 'D'), ('a-rekapavansi', NULL, 'D'), ('a-rekapdrisplati', NULL, 'D'),
  ('a-rekappddmp', NULL, 'D'), ('a-rekapplata', NULL, 'D'), ('a-rekapprogrami', NULL, 'D'),
  ('a-rekapsati', NULL, 'D'), ('a-rekapzadrs', NULL, 'D'), ('a-resenijavrab', NULL, 'D'),
  ('a-site1sif', NULL, 'D'), ('a-specifdob', NULL, 'D'), ('a-specifkup', NULL, 'D'),
  ('a-spectrezor', NULL, 'D'), ('a-spisbanka', NULL, 'D'), ('a-spisokfzo', NULL, 'D'),
  ('a-spiszarab', NULL, 'D'), ('a-statizv', NULL, 'D'), ('a-strsprema', NULL, 'D'),
  ('a-stsrabmesto', NULL, 'D'), ('a-tekopc', NULL, 'D'), ('a-tekzal', NULL, 'D'),
  ('a-tipobuki', NULL, 'D'), ('a-tipreseniavrab', NULL, 'D'), ('a-toplistaboled', NULL, 'D'),
  ('a-truncatelog', NULL, 'D'), ('a-virman', NULL, 'D'), ('a-vlizl', NULL, 'D'),
  ('a-vnavansipresmzadr', NULL, 'D'), ('a-vndatisp', NULL, 'D'), ('a-vndrisplati', NULL, 'D'),
  ('a-vndrisplatisite', NULL, 'D'), ('a-vndrzadrski', NULL, 'D'), ('a-vnprogr', NULL, 'D'),
  ('a-zadrski', NULL, 'D'), ('a-zadrzsite', NULL, 'D'), ('a-zarab', NULL, 'D'),
  ('a-zarabeden', NULL, 'D'), ('a-zarabmap', NULL, 'D'), ('a-zarabsite', NULL, 'D'),
  ('a-zarabsiteodrab', NULL, 'D'), ('a-zardzeden', NULL, 'D'), ('a-zdravpreglvrab', NULL, 'D');

-- The first user and its group. The group's rights come from the operations' defaults; a
-- Privilegii row for ADMINI would override one.
CREATE ROLE IF NOT EXISTS ADMINI;
GRANT ALL PRIVILEGES ON wtrg.* TO ADMINI;
CREATE USER IF NOT EXISTS 'admin'@'127.0.0.1' IDENTIFIED BY 'admin123';
CREATE USER IF NOT EXISTS 'admin'@'localhost' IDENTIFIED BY 'admin123';
GRANT ALL PRIVILEGES ON wtrg.* TO 'admin'@'127.0.0.1';
GRANT ALL PRIVILEGES ON wtrg.* TO 'admin'@'localhost';
GRANT ADMINI TO 'admin'@'127.0.0.1';
GRANT ADMINI TO 'admin'@'localhost';
SET DEFAULT ROLE ADMINI FOR 'admin'@'127.0.0.1';
SET DEFAULT ROLE ADMINI FOR 'admin'@'localhost';
INSERT INTO Korisnici (Sifra_Kor, ImeKor) VALUES (1, 'admin');
INSERT INTO PrivKoncept (Sifra_GrKor, VnesPlata) VALUES ('ADMINI', 'D');
