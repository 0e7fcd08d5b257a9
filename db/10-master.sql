-- Master data (Sifrarnici menu masks, Pregledi menu list printouts), the lookups and the generic procedures driven by a
-- table name (BazaOpstObj, Kluc/BridanoSifra, frmMatic, combo and list boxes, IzvMatic).
-- See 01-tables.sql for the convention. Table names come from the program in mixed case and
-- sometimes blank-padded (Char(15)); they are trimmed and checked against the tables and views of
-- the current database before they go into a statement, and values always go in as parameters.

-- Fixed options of a field (sp_podigni_fixopt): the allowed values of TblName.FldName.
CREATE TABLE FixOpt (
  TblName VARCHAR(40) NOT NULL, FldName VARCHAR(40) NOT NULL, FldKey VARCHAR(20) NOT NULL,
  FldValue VARCHAR(100),
  PRIMARY KEY (TblName, FldName, FldKey)
);

-- The user groups (database roles), as the lookup list SYSUSERS of the rights masks.
CREATE VIEW SYSUSERS AS
  SELECT CONVERT(u.User USING utf8mb4) AS name, CONVERT(u.User USING utf8mb4) AS Ime
  FROM mysql.user u WHERE u.is_role = 'Y';

DELIMITER $$

-- ---------------------------------------------------------------- table-name helpers
-- The table @Tabela names (its stored, lower-case name); error 208 when there is none.
CREATE PROCEDURE pl_MaticNajdi (IN p_Tabela VARCHAR(128), OUT p_Tab VARCHAR(64))
BEGIN
  DECLARE v_Por VARCHAR(200) DEFAULT CONCAT('Nepostoecka tabela: ', IFNULL(TRIM(p_Tabela), ''));
  SET p_Tab = (SELECT t.TABLE_NAME FROM information_schema.TABLES t
               WHERE t.TABLE_SCHEMA = DATABASE() AND t.TABLE_NAME = LOWER(TRIM(p_Tabela)));
  IF p_Tab IS NULL THEN
    SIGNAL SQLSTATE '42S02' SET MYSQL_ERRNO = 208, MESSAGE_TEXT = v_Por;
  END IF;
END$$

-- The code column of a table: the first primary-key column (the first column of a view).
CREATE FUNCTION pl_MaticSifPole (p_Tab VARCHAR(64)) RETURNS VARCHAR(64)
READS SQL DATA
RETURN IFNULL(
  (SELECT k.COLUMN_NAME FROM information_schema.KEY_COLUMN_USAGE k
   WHERE k.TABLE_SCHEMA = DATABASE() AND k.TABLE_NAME = p_Tab AND k.CONSTRAINT_NAME = 'PRIMARY'
   ORDER BY k.ORDINAL_POSITION LIMIT 1),
  (SELECT c.COLUMN_NAME FROM information_schema.COLUMNS c
   WHERE c.TABLE_SCHEMA = DATABASE() AND c.TABLE_NAME = p_Tab ORDER BY c.ORDINAL_POSITION LIMIT 1))$$

-- The name column of a table: the first column after the code (every code list keeps its name
-- right after its code).
CREATE FUNCTION pl_MaticImePole (p_Tab VARCHAR(64)) RETURNS VARCHAR(64)
READS SQL DATA
RETURN (SELECT c.COLUMN_NAME FROM information_schema.COLUMNS c
        WHERE c.TABLE_SCHEMA = DATABASE() AND c.TABLE_NAME = p_Tab AND c.COLUMN_NAME <> pl_MaticSifPole(p_Tab)
        ORDER BY c.ORDINAL_POSITION LIMIT 1)$$

-- The order of codes: all-digit codes compare as numbers ('000005' is code 5: the code boxes pad
-- numeric codes with zeros, also for codes kept in text columns), the others as text after them.
CREATE FUNCTION pl_SifKluc (p_Sif VARCHAR(100)) RETURNS VARCHAR(100)
DETERMINISTIC
RETURN IF(TRIM(p_Sif) REGEXP '^[0-9]+$', LPAD(TRIM(LEADING '0' FROM TRIM(p_Sif)), 30, '0'), TRIM(p_Sif))$$

-- Select-list part giving the name of the code in column p_Pole of the row t, from table p_Tab,
-- under the alias p_Alias ('' when there is none).
CREATE FUNCTION pl_MaticImeOd (p_Alias VARCHAR(64), p_Tab VARCHAR(64), p_Pole VARCHAR(64)) RETURNS TEXT
READS SQL DATA
RETURN CONCAT(', IFNULL((SELECT x.`', pl_MaticImePole(p_Tab), '` FROM `', p_Tab, '` x WHERE x.`',
  pl_MaticSifPole(p_Tab), '` = t.`', p_Pole, '`), '''') AS `', p_Alias, '`')$$

-- The names of the codes a record refers to, read by name by the masks (always returned: extra
-- columns are harmless, and EvPotRabot reads them without asking).
CREATE FUNCTION pl_MaticIminja (p_Tab VARCHAR(64)) RETURNS TEXT
READS SQL DATA
RETURN CASE p_Tab
  WHEN 'firmi' THEN CONCAT(pl_MaticImeOd('ImeBanka', 'banki', 'Sifra_Ban'),
    pl_MaticImeOd('Ime_Zarab', 'zarab', 'Sif_ZarabStaz'))
  WHEN 'opstini' THEN CONCAT(pl_MaticImeOd('ImePrim_PD', 'primateli', 'Sif_Prim_PD'),
    pl_MaticImeOd('ImePrim_PIO', 'primateli', 'Sif_Prim_PIO'),
    pl_MaticImeOd('ImePrim_Zdr', 'primateli', 'Sif_Prim_Zdr'),
    pl_MaticImeOd('ImePrim_Vrab', 'primateli', 'Sif_Prim_Vrab'),
    pl_MaticImeOd('ImePrim_DopolZdr', 'primateli', 'Sif_Prim_DopolZdr'),
    pl_MaticImeOd('ImePrim_Vodostop', 'primateli', 'Sif_Prim_Vodostop'),
    pl_MaticImeOd('ImePrim_KomoraRM', 'primateli', 'Sif_Prim_KomoraRM'),
    pl_MaticImeOd('ImePrim_KomoraDr', 'primateli', 'Sif_Prim_KomoraDr'))
  WHEN 'primateli' THEN pl_MaticImeOd('Ime_Opstina', 'opstini', 'Sif_Opstina')
  WHEN 'rabmesta' THEN pl_MaticImeOd('Ime_StrSprema', 'strsprema', 'Sif_StrSprema')
  WHEN 'rabotnik' THEN CONCAT(pl_MaticImeOd('ImeOrg', 'orged', 'Sifra_Oe'),
    pl_MaticImeOd('ImeOpstRab', 'opstini', 'Sif_Opst_Rab'),
    pl_MaticImeOd('ImeOpstZivee', 'opstini', 'Sif_Opst_Zivee'),
    pl_MaticImeOd('ImeBanka', 'banki', 'Sif_Banka'),
    pl_MaticImeOd('ImeFirma', 'firmi', 'Sifra_Firma'),
    pl_MaticImeOd('Ime_Progr', 'programi', 'Sif_Progr'),
    pl_MaticImeOd('Ime_RabMesto', 'rabmesta', 'Sif_RabMesto'),
    pl_MaticImeOd('Ime_StrSprema', 'strsprema', 'Sif_StrSprema'),
    pl_MaticImeOd('Ime_Obraz', 'obrazovanie', 'Sif_Obraz'),
    pl_MaticImeOd('Ime_StsRabMesto', 'stsrabmesto', 'Sif_StsRabMesto'))
  WHEN 'evpotrabot' THEN CONCAT(pl_MaticImeOd('Ime_StrSprema', 'strsprema', 'Sif_StrSprema'),
    pl_MaticImeOd('Ime_Obraz', 'obrazovanie', 'Sif_Obraz'),
    pl_MaticImeOd('Ime_StsRabMesto', 'stsrabmesto', 'Sif_StsRabMesto'),
    pl_MaticImeOd('Ime_RabMesto', 'rabmesta', 'Sif_RabMesto'))
  ELSE '' END$$

-- ---------------------------------------------------------------- generic procedures
-- One record of a table by its code (BazaOpstObj loads), with the names of the codes it refers to.
-- Text columns come back '' instead of NULL: the masks read them with CStr. Zero rows = new record.
CREATE PROCEDURE pl_PodigniMatic (IN p_Sifra VARCHAR(60), IN p_Tabela VARCHAR(128), IN p_ImeBridanoSifra CHAR(1))
BEGIN
  DECLARE v_Tab VARCHAR(64);
  CALL pl_MaticNajdi(p_Tabela, v_Tab);
  SET @pl_sql = (SELECT GROUP_CONCAT(IF(c.DATA_TYPE IN ('char', 'varchar', 'text'),
                   CONCAT('IFNULL(t.`', c.COLUMN_NAME, '`, '''') AS `', c.COLUMN_NAME, '`'),
                   CONCAT('t.`', c.COLUMN_NAME, '`')) ORDER BY c.ORDINAL_POSITION)
                 FROM information_schema.COLUMNS c WHERE c.TABLE_SCHEMA = DATABASE() AND c.TABLE_NAME = v_Tab);
  SET @pl_sql = CONCAT('SELECT ', @pl_sql, pl_MaticIminja(v_Tab), ' FROM `', v_Tab, '` t WHERE t.`',
                       pl_MaticSifPole(v_Tab), '` = ? LIMIT 1');
  SET @pl_p1 = p_Sifra;
  PREPARE pl_st FROM @pl_sql;
  EXECUTE pl_st USING @pl_p1;
  DEALLOCATE PREPARE pl_st;
END$$

-- Deletes the record(s) of a code. A row in use elsewhere is refused by its foreign key (547 in
-- the program). ZarIzvedOsnovici by the derived earning removes all its base links; PodMes comes
-- with the month and the company (BazaPodMes), and only that company's month goes.
CREATE PROCEDURE pl_BrisiMatic (IN p_Sifra VARCHAR(60), IN p_Tabela VARCHAR(128), IN p_Sifra_Firma INT)
BEGIN
  DECLARE v_Tab VARCHAR(64);
  CALL pl_MaticNajdi(p_Tabela, v_Tab);
  IF v_Tab = 'podmes' THEN
    DELETE FROM PodMes WHERE GodMes = p_Sifra AND Sifra_Firma = p_Sifra_Firma;
  ELSE
    SET @pl_sql = CONCAT('DELETE FROM `', v_Tab, '` WHERE `', pl_MaticSifPole(v_Tab), '` = ?');
    SET @pl_p1 = p_Sifra;
    PREPARE pl_st FROM @pl_sql;
    EXECUTE pl_st USING @pl_p1;
    DEALLOCATE PREPARE pl_st;
  END IF;
END$$

-- Deletes a bank account of a business partner (BazaKBanki); with @Tabela it is pl_BrisiMatic.
CREATE PROCEDURE SP_BrisiMatic (IN p_Sifra_kup INT, IN p_RbrBan INT, IN p_Sifra VARCHAR(60), IN p_Tabela VARCHAR(128))
BEGIN
  IF p_Tabela IS NOT NULL THEN
    CALL pl_BrisiMatic(p_Sifra, p_Tabela, NULL);
  ELSE
    DELETE FROM KBanki WHERE Sifra_Kup = p_Sifra_kup AND RbrBan = p_RbrBan;
  END IF;
END$$

-- The whole table in code order: the list printouts (IzvMatic, report plPr<Tabela>) and the list
-- boxes, which read code and name from the first two columns.
CREATE PROCEDURE pl_Matic_Pregled (IN p_Tabela VARCHAR(128))
BEGIN
  DECLARE v_Tab VARCHAR(64);
  -- The criteria mask's list button sends its internal name, cut to 15 characters.
  CALL pl_MaticNajdi(IF(TRIM(p_Tabela) = 'Kriteriumi za e', 'KritEvalRab', p_Tabela), v_Tab);
  SET @pl_sql = CONCAT('SELECT * FROM `', v_Tab, '` ORDER BY pl_SifKluc(`', pl_MaticSifPole(v_Tab), '`)');
  PREPARE pl_st FROM @pl_sql;
  EXECUTE pl_st;
  DEALLOCATE PREPARE pl_st;
END$$

-- The employee list printout of the firm marked PKB (KonfPL FirmaOzn): the same overview.
CREATE PROCEDURE pl_Rabotnik_Pregled (IN p_Tabela VARCHAR(128))
BEGIN
  CALL pl_Matic_Pregled(p_Tabela);
END$$

-- Code and name of every row, for the combo boxes (column 0 = code, 1 = name). The optional
-- filters are sent by no caller and have no meaning here.
CREATE PROCEDURE pl_podigni_sifrovnik (IN p_Tabela VARCHAR(128), IN p_OpcParam VARCHAR(100), IN p_OpcParam2 VARCHAR(100))
BEGIN
  DECLARE v_Tab VARCHAR(64);
  CALL pl_MaticNajdi(p_Tabela, v_Tab);
  SET @pl_sql = CONCAT('SELECT `', pl_MaticSifPole(v_Tab), '`, `', pl_MaticImePole(v_Tab), '` FROM `', v_Tab,
                       '` ORDER BY pl_SifKluc(`', pl_MaticSifPole(v_Tab), '`)');
  PREPARE pl_st FROM @pl_sql;
  EXECUTE pl_st;
  DEALLOCATE PREPARE pl_st;
END$$

-- The code box's navigation by code: @Nacin Tocen = this code, Sleden = the next, Prethoden = the
-- previous, SledenEdnakov = this or the next. Returns the code and name found, RETURN 1 when none.
CREATE PROCEDURE pl_lkpSleden (IN p_Sifra VARCHAR(100), IN p_Tabela VARCHAR(128), IN p_Nacin VARCHAR(20),
  IN p_AlfaMoze CHAR(1), OUT p_SlednaSifra VARCHAR(100), OUT p_SlednoIme VARCHAR(200), OUT p_SlednoIme2 VARCHAR(200))
BEGIN
  DECLARE v_Tab VARCHAR(64);
  DECLARE v_Kluc VARCHAR(200);
  CALL pl_MaticNajdi(p_Tabela, v_Tab);
  SET v_Kluc = CONCAT('pl_SifKluc(`', pl_MaticSifPole(v_Tab), '`)');
  SET @pl_sql = CONCAT('SELECT `', pl_MaticSifPole(v_Tab), '`, `', pl_MaticImePole(v_Tab), '` INTO @pl_s, @pl_i FROM `',
    v_Tab, '` WHERE ', v_Kluc, CASE p_Nacin WHEN 'Sleden' THEN ' > ' WHEN 'Prethoden' THEN ' < '
    WHEN 'SledenEdnakov' THEN ' >= ' ELSE ' = ' END, 'pl_SifKluc(?) ORDER BY ', v_Kluc,
    IF(p_Nacin = 'Prethoden', ' DESC', ''), ' LIMIT 1');
  SET @pl_s = NULL, @pl_i = NULL, @pl_p1 = p_Sifra;
  PREPARE pl_st FROM @pl_sql;
  EXECUTE pl_st USING @pl_p1;
  DEALLOCATE PREPARE pl_st;
  IF @pl_s IS NULL THEN
    SET @Greska = 1;
  ELSE
    SET p_SlednaSifra = @pl_s, p_SlednoIme = @pl_i;
  END IF;
END$$

-- The same by name, in the order name then code: Sleden/Prethoden step from the name @Ime and the
-- code @OpcPrethSifra shown now, SledenEdnakov finds the first name from @Ime on, Tocen the name.
CREATE PROCEDURE pl_lkpSleden_Ime (IN p_Ime VARCHAR(200), IN p_Tabela VARCHAR(128), IN p_Nacin VARCHAR(20),
  IN p_OpcPrethSifra VARCHAR(100), OUT p_SlednaSifra VARCHAR(100), OUT p_SlednoIme VARCHAR(200),
  OUT p_SlednoIme2 VARCHAR(200))
BEGIN
  DECLARE v_Tab VARCHAR(64);
  DECLARE v_Kluc, v_Ime VARCHAR(200);
  CALL pl_MaticNajdi(p_Tabela, v_Tab);
  SET v_Kluc = CONCAT('pl_SifKluc(`', pl_MaticSifPole(v_Tab), '`)'), v_Ime = CONCAT('`', pl_MaticImePole(v_Tab), '`');
  SET @pl_sql = CONCAT('SELECT `', pl_MaticSifPole(v_Tab), '`, ', v_Ime, ' INTO @pl_s, @pl_i FROM `', v_Tab, '` WHERE ',
    CASE p_Nacin
      WHEN 'Sleden' THEN CONCAT('(', v_Ime, ' > ? OR ', v_Ime, ' = ? AND ', v_Kluc, ' > pl_SifKluc(?))')
      WHEN 'Prethoden' THEN CONCAT('(', v_Ime, ' < ? OR ', v_Ime, ' = ? AND ', v_Kluc, ' < pl_SifKluc(?))')
      WHEN 'SledenEdnakov' THEN CONCAT(v_Ime, ' >= ?')
      ELSE CONCAT(v_Ime, ' = ?') END,
    ' ORDER BY ', v_Ime, IF(p_Nacin = 'Prethoden', ' DESC, ', ', '), v_Kluc, IF(p_Nacin = 'Prethoden', ' DESC', ''),
    ' LIMIT 1');
  SET @pl_s = NULL, @pl_i = NULL, @pl_p1 = p_Ime, @pl_p2 = IFNULL(p_OpcPrethSifra, '');
  PREPARE pl_st FROM @pl_sql;
  IF p_Nacin IN ('Sleden', 'Prethoden') THEN
    EXECUTE pl_st USING @pl_p1, @pl_p1, @pl_p2;
  ELSE
    EXECUTE pl_st USING @pl_p1;
  END IF;
  DEALLOCATE PREPARE pl_st;
  IF @pl_s IS NULL THEN
    SET @Greska = 1;
  ELSE
    SET p_SlednaSifra = @pl_s, p_SlednoIme = @pl_i;
  END IF;
END$$

-- The name (column @ImePole) of a code (column @SifraPole) of another table, for the grids.
-- @AlfaSifra D compares the code as typed, otherwise as a number when it is all digits.
CREATE PROCEDURE pl_najdi_ime_od_sifra_tugo_pole (IN p_Sifra VARCHAR(100), IN p_Tabela VARCHAR(128),
  IN p_SifraPole VARCHAR(64), IN p_ImePole VARCHAR(64), IN p_AlfaSifra CHAR(1), OUT p_Ime VARCHAR(200))
BEGIN
  DECLARE v_Tab, v_SP, v_IP VARCHAR(64);
  DECLARE v_Por VARCHAR(200) DEFAULT CONCAT('Nepostoecka kolona: ', IFNULL(p_SifraPole, ''), ', ', IFNULL(p_ImePole, ''));
  CALL pl_MaticNajdi(p_Tabela, v_Tab);
  SET v_SP = (SELECT c.COLUMN_NAME FROM information_schema.COLUMNS c
              WHERE c.TABLE_SCHEMA = DATABASE() AND c.TABLE_NAME = v_Tab AND c.COLUMN_NAME = TRIM(p_SifraPole));
  SET v_IP = (SELECT c.COLUMN_NAME FROM information_schema.COLUMNS c
              WHERE c.TABLE_SCHEMA = DATABASE() AND c.TABLE_NAME = v_Tab AND c.COLUMN_NAME = TRIM(p_ImePole));
  IF v_SP IS NULL OR v_IP IS NULL THEN
    SIGNAL SQLSTATE '42S22' SET MYSQL_ERRNO = 207, MESSAGE_TEXT = v_Por;
  END IF;
  SET @pl_sql = CONCAT('SELECT `', v_IP, '` INTO @pl_i FROM `', v_Tab, '` WHERE ',
    IF(p_AlfaSifra = 'D', CONCAT('`', v_SP, '` = ?'), CONCAT('pl_SifKluc(`', v_SP, '`) = pl_SifKluc(?)')), ' LIMIT 1');
  SET @pl_i = NULL, @pl_p1 = p_Sifra;
  PREPARE pl_st FROM @pl_sql;
  EXECUTE pl_st USING @pl_p1;
  DEALLOCATE PREPARE pl_st;
  SET p_Ime = @pl_i;
  IF @pl_i IS NULL THEN SET @Greska = 1; END IF;
END$$

-- The fixed options of a field as FldKey/FldValue (the extra parameters are sent by no caller).
CREATE PROCEDURE sp_podigni_fixopt (IN p_TblName VARCHAR(40), IN p_FldName VARCHAR(40), IN p_Param1 VARCHAR(100),
  IN p_Param2 VARCHAR(100), IN p_Param3 VARCHAR(100))
BEGIN
  SELECT f.FldKey, f.FldValue FROM FixOpt f
  WHERE f.TblName = p_TblName AND f.FldName = p_FldName ORDER BY pl_SifKluc(f.FldKey);
END$$

-- The empty header step of the detail-only data objects: nothing to save, RETURN 0.
CREATE PROCEDURE sp_ZacuvajNisto ()
BEGIN
END$$

CREATE PROCEDURE pl_ZacuvajNisto ()
BEGIN
END$$

-- ---------------------------------------------------------------- per entity
CREATE PROCEDURE pl_ZacuvajPodGod (IN p_Godina INT, IN p_Dan_Osl DECIMAL(18,2), IN p_Mes_Bruto_Limit1 DECIMAL(18,2),
  IN p_Mes_Bruto_Limit2 DECIMAL(18,2), IN p_Dan_Osl_Volonteri DECIMAL(18,2))
BEGIN
  INSERT INTO PodGod (Godina, Dan_Osl, Mes_Bruto_Limit1, Mes_Bruto_Limit2, Dan_Osl_Volonteri)
  VALUES (p_Godina, p_Dan_Osl, p_Mes_Bruto_Limit1, p_Mes_Bruto_Limit2, p_Dan_Osl_Volonteri);
END$$

CREATE PROCEDURE pl_IzmeniPodGod (IN p_Godina INT, IN p_Dan_Osl DECIMAL(18,2), IN p_Mes_Bruto_Limit1 DECIMAL(18,2),
  IN p_Mes_Bruto_Limit2 DECIMAL(18,2), IN p_Dan_Osl_Volonteri DECIMAL(18,2))
BEGIN
  UPDATE PodGod SET Dan_Osl = p_Dan_Osl, Mes_Bruto_Limit1 = p_Mes_Bruto_Limit1, Mes_Bruto_Limit2 = p_Mes_Bruto_Limit2,
    Dan_Osl_Volonteri = p_Dan_Osl_Volonteri
  WHERE Godina = p_Godina;
END$$

-- Companies. The cap KonfPL.kolkufirmimoze is checked by the mask (SELECT Count(*) FROM Firmi).
CREATE PROCEDURE pl_ZacuvajFirmi (IN p_Sifra_Firma INT, IN p_ImeFirma VARCHAR(60), IN p_Adresa VARCHAR(60),
  IN p_Broj VARCHAR(10), IN p_Mesto VARCHAR(40), IN p_Opstina VARCHAR(40), IN p_Posta VARCHAR(10),
  IN p_Kod_Opstina VARCHAR(10), IN p_Pov_Br_Tel VARCHAR(10), IN p_Telefon VARCHAR(30), IN p_Fax VARCHAR(30),
  IN p_Kontakt_Lice VARCHAR(60), IN p_Tel_Kontakt VARCHAR(30), IN p_E_Mail VARCHAR(60), IN p_Dejnost VARCHAR(20),
  IN p_Vid_Obvrznik VARCHAR(10), IN p_Danocen VARCHAR(15), IN p_Mat_Br VARCHAR(13), IN p_Reg_Br VARCHAR(20),
  IN p_Smetka VARCHAR(20), IN p_Sifra_Ban VARCHAR(6), IN p_Proc_Staz DECIMAL(9,4), IN p_MaxProc_Staz DECIMAL(9,4),
  IN p_Nac_Pres_Staz CHAR(1), IN p_Ime_Dr_Komora VARCHAR(60), IN p_Bod_Smena1 DECIMAL(18,4),
  IN p_Bod_Smena2 DECIMAL(18,4), IN p_Bod_Smena3 DECIMAL(18,4), IN p_Bod_Smena4 DECIMAL(18,4),
  IN p_Bod_Smena5 DECIMAL(18,4), IN p_KartNsl1Kol VARCHAR(30), IN p_KartNsl2Kol VARCHAR(30),
  IN p_KartNsl3Kol VARCHAR(30), IN p_KartNsl4Kol VARCHAR(30), IN p_KartNsl5Kol VARCHAR(30),
  IN p_KartDopNsl1Kol VARCHAR(30), IN p_KartDopNsl2Kol VARCHAR(30), IN p_KartDopNsl3Kol VARCHAR(30),
  IN p_PatekaExport VARCHAR(255), IN p_Sif_ZarabStaz VARCHAR(11), IN p_Pros_SatiMes DECIMAL(18,2),
  IN p_Presm_OdNeto CHAR(1), IN p_Smetka_Zadolz VARCHAR(20), IN p_PodSmetka_Zadolz VARCHAR(20),
  IN p_Ozn_Firma VARCHAR(20), IN p_Konto_Zadolz VARCHAR(10), IN p_Programa VARCHAR(20))
BEGIN
  INSERT INTO Firmi (Sifra_Firma, ImeFirma, Adresa, Broj, Mesto, Opstina, Posta, Kod_Opstina, Pov_Br_Tel, Telefon,
    Fax, Kontakt_Lice, Tel_Kontakt, E_Mail, Dejnost, Vid_Obvrznik, Danocen, Mat_Br, Reg_Br, Smetka, Sifra_Ban,
    Proc_Staz, MaxProc_Staz, Nac_Pres_Staz, Ime_Dr_Komora, Bod_Smena1, Bod_Smena2, Bod_Smena3, Bod_Smena4,
    Bod_Smena5, KartNsl1Kol, KartNsl2Kol, KartNsl3Kol, KartNsl4Kol, KartNsl5Kol, KartDopNsl1Kol, KartDopNsl2Kol,
    KartDopNsl3Kol, PatekaExport, Sif_ZarabStaz, Pros_SatiMes, Presm_OdNeto, Smetka_Zadolz, PodSmetka_Zadolz,
    Ozn_Firma, Konto_Zadolz, Programa)
  VALUES (p_Sifra_Firma, p_ImeFirma, p_Adresa, p_Broj, p_Mesto, p_Opstina, p_Posta, p_Kod_Opstina, p_Pov_Br_Tel,
    p_Telefon, p_Fax, p_Kontakt_Lice, p_Tel_Kontakt, p_E_Mail, p_Dejnost, p_Vid_Obvrznik, p_Danocen, p_Mat_Br,
    p_Reg_Br, p_Smetka, NULLIF(p_Sifra_Ban, ''), p_Proc_Staz, p_MaxProc_Staz, p_Nac_Pres_Staz, p_Ime_Dr_Komora,
    p_Bod_Smena1, p_Bod_Smena2, p_Bod_Smena3, p_Bod_Smena4, p_Bod_Smena5, p_KartNsl1Kol, p_KartNsl2Kol,
    p_KartNsl3Kol, p_KartNsl4Kol, p_KartNsl5Kol, p_KartDopNsl1Kol, p_KartDopNsl2Kol, p_KartDopNsl3Kol,
    p_PatekaExport, NULLIF(p_Sif_ZarabStaz, ''), p_Pros_SatiMes, p_Presm_OdNeto, p_Smetka_Zadolz,
    p_PodSmetka_Zadolz, p_Ozn_Firma, p_Konto_Zadolz, p_Programa);
END$$

CREATE PROCEDURE pl_IzmeniFirmi (IN p_Sifra_Firma INT, IN p_ImeFirma VARCHAR(60), IN p_Adresa VARCHAR(60),
  IN p_Broj VARCHAR(10), IN p_Mesto VARCHAR(40), IN p_Opstina VARCHAR(40), IN p_Posta VARCHAR(10),
  IN p_Kod_Opstina VARCHAR(10), IN p_Pov_Br_Tel VARCHAR(10), IN p_Telefon VARCHAR(30), IN p_Fax VARCHAR(30),
  IN p_Kontakt_Lice VARCHAR(60), IN p_Tel_Kontakt VARCHAR(30), IN p_E_Mail VARCHAR(60), IN p_Dejnost VARCHAR(20),
  IN p_Vid_Obvrznik VARCHAR(10), IN p_Danocen VARCHAR(15), IN p_Mat_Br VARCHAR(13), IN p_Reg_Br VARCHAR(20),
  IN p_Smetka VARCHAR(20), IN p_Sifra_Ban VARCHAR(6), IN p_Proc_Staz DECIMAL(9,4), IN p_MaxProc_Staz DECIMAL(9,4),
  IN p_Nac_Pres_Staz CHAR(1), IN p_Ime_Dr_Komora VARCHAR(60), IN p_Bod_Smena1 DECIMAL(18,4),
  IN p_Bod_Smena2 DECIMAL(18,4), IN p_Bod_Smena3 DECIMAL(18,4), IN p_Bod_Smena4 DECIMAL(18,4),
  IN p_Bod_Smena5 DECIMAL(18,4), IN p_KartNsl1Kol VARCHAR(30), IN p_KartNsl2Kol VARCHAR(30),
  IN p_KartNsl3Kol VARCHAR(30), IN p_KartNsl4Kol VARCHAR(30), IN p_KartNsl5Kol VARCHAR(30),
  IN p_KartDopNsl1Kol VARCHAR(30), IN p_KartDopNsl2Kol VARCHAR(30), IN p_KartDopNsl3Kol VARCHAR(30),
  IN p_PatekaExport VARCHAR(255), IN p_Sif_ZarabStaz VARCHAR(11), IN p_Pros_SatiMes DECIMAL(18,2),
  IN p_Presm_OdNeto CHAR(1), IN p_Smetka_Zadolz VARCHAR(20), IN p_PodSmetka_Zadolz VARCHAR(20),
  IN p_Ozn_Firma VARCHAR(20), IN p_Konto_Zadolz VARCHAR(10), IN p_Programa VARCHAR(20))
BEGIN
  UPDATE Firmi SET ImeFirma = p_ImeFirma, Adresa = p_Adresa, Broj = p_Broj, Mesto = p_Mesto, Opstina = p_Opstina,
    Posta = p_Posta, Kod_Opstina = p_Kod_Opstina, Pov_Br_Tel = p_Pov_Br_Tel, Telefon = p_Telefon, Fax = p_Fax,
    Kontakt_Lice = p_Kontakt_Lice, Tel_Kontakt = p_Tel_Kontakt, E_Mail = p_E_Mail, Dejnost = p_Dejnost,
    Vid_Obvrznik = p_Vid_Obvrznik, Danocen = p_Danocen, Mat_Br = p_Mat_Br, Reg_Br = p_Reg_Br, Smetka = p_Smetka,
    Sifra_Ban = NULLIF(p_Sifra_Ban, ''), Proc_Staz = p_Proc_Staz, MaxProc_Staz = p_MaxProc_Staz,
    Nac_Pres_Staz = p_Nac_Pres_Staz, Ime_Dr_Komora = p_Ime_Dr_Komora, Bod_Smena1 = p_Bod_Smena1,
    Bod_Smena2 = p_Bod_Smena2, Bod_Smena3 = p_Bod_Smena3, Bod_Smena4 = p_Bod_Smena4, Bod_Smena5 = p_Bod_Smena5,
    KartNsl1Kol = p_KartNsl1Kol, KartNsl2Kol = p_KartNsl2Kol, KartNsl3Kol = p_KartNsl3Kol,
    KartNsl4Kol = p_KartNsl4Kol, KartNsl5Kol = p_KartNsl5Kol, KartDopNsl1Kol = p_KartDopNsl1Kol,
    KartDopNsl2Kol = p_KartDopNsl2Kol, KartDopNsl3Kol = p_KartDopNsl3Kol, PatekaExport = p_PatekaExport,
    Sif_ZarabStaz = NULLIF(p_Sif_ZarabStaz, ''), Pros_SatiMes = p_Pros_SatiMes, Presm_OdNeto = p_Presm_OdNeto,
    Smetka_Zadolz = p_Smetka_Zadolz, PodSmetka_Zadolz = p_PodSmetka_Zadolz, Ozn_Firma = p_Ozn_Firma,
    Konto_Zadolz = p_Konto_Zadolz, Programa = p_Programa
  WHERE Sifra_Firma = p_Sifra_Firma;
END$$

CREATE PROCEDURE pl_ZacuvajPrimateli (IN p_Sif_Primatel INT, IN p_Ime_Primatel VARCHAR(60),
  IN p_Ime_Primatel2 VARCHAR(60), IN p_Adresa VARCHAR(60), IN p_Mesto VARCHAR(40), IN p_Smetka VARCHAR(20),
  IN p_Danocen VARCHAR(15), IN p_Prih_Sifra VARCHAR(10), IN p_Upl_Sm VARCHAR(20), IN p_Cel_Upl1 VARCHAR(60),
  IN p_Banka VARCHAR(6), IN p_Sif_Opstina VARCHAR(5), IN p_Pec_Rekap CHAR(1), IN p_Cel_Upl2 VARCHAR(60),
  IN p_Sif_Vir VARCHAR(10), IN p_File_Nal VARCHAR(60), IN p_NacProcIspl VARCHAR(10), IN p_IsplBanka VARCHAR(10),
  IN p_Konto VARCHAR(10))
BEGIN
  INSERT INTO Primateli (Sif_Primatel, Ime_Primatel, Ime_Primatel2, Adresa, Mesto, Smetka, Danocen, Prih_Sifra,
    Upl_Sm, Cel_Upl1, Banka, Sif_Opstina, Pec_Rekap, Cel_Upl2, Sif_Vir, File_Nal, NacProcIspl, IsplBanka, Konto)
  VALUES (p_Sif_Primatel, p_Ime_Primatel, p_Ime_Primatel2, p_Adresa, p_Mesto, p_Smetka, p_Danocen, p_Prih_Sifra,
    p_Upl_Sm, p_Cel_Upl1, NULLIF(p_Banka, ''), NULLIF(p_Sif_Opstina, ''), p_Pec_Rekap, p_Cel_Upl2, p_Sif_Vir,
    p_File_Nal, p_NacProcIspl, p_IsplBanka, p_Konto);
END$$

CREATE PROCEDURE pl_IzmeniPrimateli (IN p_Sif_Primatel INT, IN p_Ime_Primatel VARCHAR(60),
  IN p_Ime_Primatel2 VARCHAR(60), IN p_Adresa VARCHAR(60), IN p_Mesto VARCHAR(40), IN p_Smetka VARCHAR(20),
  IN p_Danocen VARCHAR(15), IN p_Prih_Sifra VARCHAR(10), IN p_Upl_Sm VARCHAR(20), IN p_Cel_Upl1 VARCHAR(60),
  IN p_Banka VARCHAR(6), IN p_Sif_Opstina VARCHAR(5), IN p_Pec_Rekap CHAR(1), IN p_Cel_Upl2 VARCHAR(60),
  IN p_Sif_Vir VARCHAR(10), IN p_File_Nal VARCHAR(60), IN p_NacProcIspl VARCHAR(10), IN p_IsplBanka VARCHAR(10),
  IN p_Konto VARCHAR(10))
BEGIN
  UPDATE Primateli SET Ime_Primatel = p_Ime_Primatel, Ime_Primatel2 = p_Ime_Primatel2, Adresa = p_Adresa,
    Mesto = p_Mesto, Smetka = p_Smetka, Danocen = p_Danocen, Prih_Sifra = p_Prih_Sifra, Upl_Sm = p_Upl_Sm,
    Cel_Upl1 = p_Cel_Upl1, Banka = NULLIF(p_Banka, ''), Sif_Opstina = NULLIF(p_Sif_Opstina, ''),
    Pec_Rekap = p_Pec_Rekap, Cel_Upl2 = p_Cel_Upl2, Sif_Vir = p_Sif_Vir, File_Nal = p_File_Nal,
    NacProcIspl = p_NacProcIspl, IsplBanka = p_IsplBanka, Konto = p_Konto
  WHERE Sif_Primatel = p_Sif_Primatel;
END$$

CREATE PROCEDURE pl_ZacuvajBanki (IN p_Sifra_Ban VARCHAR(6), IN p_ImeBanka VARCHAR(60), IN p_ZiroSkaNBRM VARCHAR(20),
  IN p_Zabeleska VARCHAR(255), IN p_DanocenBr VARCHAR(15), IN p_Oznaka VARCHAR(10))
BEGIN
  INSERT INTO Banki (Sifra_Ban, ImeBanka, ZiroSkaNBRM, Zabeleska, DanocenBr, Oznaka)
  VALUES (p_Sifra_Ban, p_ImeBanka, p_ZiroSkaNBRM, p_Zabeleska, p_DanocenBr, p_Oznaka);
END$$

CREATE PROCEDURE pl_IzmeniBanki (IN p_Sifra_Ban VARCHAR(6), IN p_ImeBanka VARCHAR(60), IN p_ZiroSkaNBRM VARCHAR(20),
  IN p_Zabeleska VARCHAR(255), IN p_DanocenBr VARCHAR(15), IN p_Oznaka VARCHAR(10))
BEGIN
  UPDATE Banki SET ImeBanka = p_ImeBanka, ZiroSkaNBRM = p_ZiroSkaNBRM, Zabeleska = p_Zabeleska,
    DanocenBr = p_DanocenBr, Oznaka = p_Oznaka
  WHERE Sifra_Ban = p_Sifra_Ban;
END$$

-- Business partners; their bank accounts (KBanki) are saved row by row after the partner.
CREATE PROCEDURE pl_ZacuvajKomint (IN p_Sifra_Kup INT, IN p_ImeKup VARCHAR(60), IN p_SMesto VARCHAR(40),
  IN p_Ziro VARCHAR(20), IN p_Banka VARCHAR(30), IN p_Ziro2 VARCHAR(20), IN p_Banka2 VARCHAR(30),
  IN p_Danocen VARCHAR(15), IN p_Adresa VARCHAR(60), IN p_Posta VARCHAR(10), IN p_ImaBanka CHAR(1))
BEGIN
  INSERT INTO Komint (Sifra_Kup, ImeKup, SMesto, Ziro, Banka, Ziro2, Banka2, Danocen, Adresa, Posta, ImaBanka)
  VALUES (p_Sifra_Kup, p_ImeKup, p_SMesto, p_Ziro, NULLIF(p_Banka, ''), p_Ziro2, NULLIF(p_Banka2, ''), p_Danocen,
    p_Adresa, p_Posta, p_ImaBanka);
END$$

CREATE PROCEDURE pl_IzmeniKomint (IN p_Sifra_Kup INT, IN p_ImeKup VARCHAR(60), IN p_SMesto VARCHAR(40),
  IN p_Ziro VARCHAR(20), IN p_Banka VARCHAR(30), IN p_Ziro2 VARCHAR(20), IN p_Banka2 VARCHAR(30),
  IN p_Danocen VARCHAR(15), IN p_Adresa VARCHAR(60), IN p_Posta VARCHAR(10), IN p_ImaBanka CHAR(1))
BEGIN
  UPDATE Komint SET ImeKup = p_ImeKup, SMesto = p_SMesto, Ziro = p_Ziro, Banka = NULLIF(p_Banka, ''),
    Ziro2 = p_Ziro2, Banka2 = NULLIF(p_Banka2, ''), Danocen = p_Danocen, Adresa = p_Adresa, Posta = p_Posta,
    ImaBanka = p_ImaBanka
  WHERE Sifra_Kup = p_Sifra_Kup;
END$$

CREATE PROCEDURE pl_ZacuvajKBanki (IN p_Sifra_Kup INT, IN p_RbrBan INT, IN p_Sifra_Ban VARCHAR(6),
  IN p_ZiroSka VARCHAR(20), IN p_ImeKor VARCHAR(60))
BEGIN
  INSERT INTO KBanki (Sifra_Kup, RbrBan, Sifra_Ban, ZiroSka, ImeKor)
  VALUES (p_Sifra_Kup, p_RbrBan, NULLIF(p_Sifra_Ban, ''), p_ZiroSka, p_ImeKor);
END$$

CREATE PROCEDURE pl_IzmeniKBanki (IN p_Sifra_Kup INT, IN p_RbrBan INT, IN p_Sifra_Ban VARCHAR(6),
  IN p_ZiroSka VARCHAR(20), IN p_ImeKor VARCHAR(60))
BEGIN
  UPDATE KBanki SET Sifra_Ban = NULLIF(p_Sifra_Ban, ''), ZiroSka = p_ZiroSka, ImeKor = p_ImeKor
  WHERE Sifra_Kup = p_Sifra_Kup AND RbrBan = p_RbrBan;
END$$

CREATE PROCEDURE pl_BrisiKBanki (IN p_Sifra_Kup INT)
BEGIN
  DELETE FROM KBanki WHERE Sifra_Kup = p_Sifra_Kup;
END$$

CREATE PROCEDURE pl_PodigniKBanki (IN p_Sifra_Kup INT, IN p_RbrBan INT)
BEGIN
  SELECT k.Sifra_Kup, k.RbrBan, IFNULL(k.Sifra_Ban, '') AS Sifra_Ban, IFNULL(k.ZiroSka, '') AS ZiroSka,
    IFNULL(k.ImeKor, '') AS ImeKor
  FROM KBanki k WHERE k.Sifra_Kup = p_Sifra_Kup AND k.RbrBan = p_RbrBan;
END$$

CREATE PROCEDURE pl_PodigniKBankiSite (IN p_Sifra_Kup INT)
BEGIN
  SELECT IFNULL(k.Sifra_Ban, '') AS Sifra_Ban, IFNULL(b.ImeBanka, '') AS ImeBanka, k.RbrBan,
    IFNULL(k.ZiroSka, '') AS ZiroSka, IFNULL(k.ImeKor, '') AS ImeKor
  FROM KBanki k LEFT JOIN Banki b ON b.Sifra_Ban = k.Sifra_Ban
  WHERE k.Sifra_Kup = p_Sifra_Kup ORDER BY k.RbrBan;
END$$

CREATE PROCEDURE pl_ZacuvajOpstini (IN p_Sif_Opstina VARCHAR(5), IN p_Ime_Opstina VARCHAR(60),
  IN p_Red_Dogovor VARCHAR(20), IN p_Sif_Prim_PD VARCHAR(11), IN p_Sif_Prim_PIO VARCHAR(11),
  IN p_Sif_Prim_Zdr VARCHAR(11), IN p_Sif_Prim_Vrab VARCHAR(11), IN p_Sif_Prim_DopolZdr VARCHAR(11),
  IN p_Sif_Prim_Vodostop VARCHAR(11), IN p_Sif_Prim_KomoraRM VARCHAR(11), IN p_Sif_Prim_KomoraDr VARCHAR(11),
  IN p_Ozn_FZO VARCHAR(10), IN p_Ozn_PD VARCHAR(10), IN p_Sifra_Grad VARCHAR(11))
BEGIN
  INSERT INTO Opstini (Sif_Opstina, Ime_Opstina, Red_Dogovor, Sif_Prim_PD, Sif_Prim_PIO, Sif_Prim_Zdr,
    Sif_Prim_Vrab, Sif_Prim_DopolZdr, Sif_Prim_Vodostop, Sif_Prim_KomoraRM, Sif_Prim_KomoraDr, Ozn_FZO, Ozn_PD,
    Sifra_Grad)
  VALUES (p_Sif_Opstina, p_Ime_Opstina, p_Red_Dogovor, NULLIF(p_Sif_Prim_PD, ''), NULLIF(p_Sif_Prim_PIO, ''),
    NULLIF(p_Sif_Prim_Zdr, ''), NULLIF(p_Sif_Prim_Vrab, ''), NULLIF(p_Sif_Prim_DopolZdr, ''),
    NULLIF(p_Sif_Prim_Vodostop, ''), NULLIF(p_Sif_Prim_KomoraRM, ''), NULLIF(p_Sif_Prim_KomoraDr, ''), p_Ozn_FZO,
    p_Ozn_PD, NULLIF(p_Sifra_Grad, ''));
END$$

CREATE PROCEDURE pl_IzmeniOpstini (IN p_Sif_Opstina VARCHAR(5), IN p_Ime_Opstina VARCHAR(60),
  IN p_Red_Dogovor VARCHAR(20), IN p_Sif_Prim_PD VARCHAR(11), IN p_Sif_Prim_PIO VARCHAR(11),
  IN p_Sif_Prim_Zdr VARCHAR(11), IN p_Sif_Prim_Vrab VARCHAR(11), IN p_Sif_Prim_DopolZdr VARCHAR(11),
  IN p_Sif_Prim_Vodostop VARCHAR(11), IN p_Sif_Prim_KomoraRM VARCHAR(11), IN p_Sif_Prim_KomoraDr VARCHAR(11),
  IN p_Ozn_FZO VARCHAR(10), IN p_Ozn_PD VARCHAR(10), IN p_Sifra_Grad VARCHAR(11))
BEGIN
  UPDATE Opstini SET Ime_Opstina = p_Ime_Opstina, Red_Dogovor = p_Red_Dogovor,
    Sif_Prim_PD = NULLIF(p_Sif_Prim_PD, ''), Sif_Prim_PIO = NULLIF(p_Sif_Prim_PIO, ''),
    Sif_Prim_Zdr = NULLIF(p_Sif_Prim_Zdr, ''), Sif_Prim_Vrab = NULLIF(p_Sif_Prim_Vrab, ''),
    Sif_Prim_DopolZdr = NULLIF(p_Sif_Prim_DopolZdr, ''), Sif_Prim_Vodostop = NULLIF(p_Sif_Prim_Vodostop, ''),
    Sif_Prim_KomoraRM = NULLIF(p_Sif_Prim_KomoraRM, ''), Sif_Prim_KomoraDr = NULLIF(p_Sif_Prim_KomoraDr, ''),
    Ozn_FZO = p_Ozn_FZO, Ozn_PD = p_Ozn_PD, Sifra_Grad = NULLIF(p_Sifra_Grad, '')
  WHERE Sif_Opstina = p_Sif_Opstina;
END$$

-- Org units: a new one is sent with size G and financial flag M, a change keeps them.
CREATE PROCEDURE pl_ZacuvajOE (IN p_Sifra_OE INT, IN p_ImeOrg VARCHAR(60), IN p_BrDelEd VARCHAR(20),
  IN p_GolMal CHAR(1), IN p_SMatFin CHAR(1))
BEGIN
  INSERT INTO OrgEd (Sifra_Oe, ImeOrg, BrDelEd, GolMal, SMatFin)
  VALUES (p_Sifra_OE, p_ImeOrg, p_BrDelEd, p_GolMal, p_SMatFin);
END$$

CREATE PROCEDURE pl_IzmeniOE (IN p_Sifra_OE INT, IN p_ImeOrg VARCHAR(60), IN p_BrDelEd VARCHAR(20))
BEGIN
  UPDATE OrgEd SET ImeOrg = p_ImeOrg, BrDelEd = p_BrDelEd WHERE Sifra_Oe = p_Sifra_OE;
END$$

CREATE PROCEDURE pl_ZacuvajProgrami (IN p_Sif_Progr VARCHAR(11), IN p_Ime_Progr VARCHAR(60))
BEGIN
  INSERT INTO Programi (Sif_Progr, Ime_Progr) VALUES (p_Sif_Progr, p_Ime_Progr);
END$$

CREATE PROCEDURE pl_IzmeniProgrami (IN p_Sif_Progr VARCHAR(11), IN p_Ime_Progr VARCHAR(60))
BEGIN
  UPDATE Programi SET Ime_Progr = p_Ime_Progr WHERE Sif_Progr = p_Sif_Progr;
END$$

CREATE PROCEDURE pl_ZacuvajNacinPresmZ (IN p_Sif_NacPresZ VARCHAR(4), IN p_Ime_NacPresZ VARCHAR(60), IN p_Kolku_Pros INT)
BEGIN
  INSERT INTO NacinPresmZ (Sif_NacPresZ, Ime_NacPresZ, Kolku_Pros) VALUES (p_Sif_NacPresZ, p_Ime_NacPresZ, p_Kolku_Pros);
END$$

CREATE PROCEDURE pl_IzmeniNacinPresmZ (IN p_Sif_NacPresZ VARCHAR(4), IN p_Ime_NacPresZ VARCHAR(60), IN p_Kolku_Pros INT)
BEGIN
  UPDATE NacinPresmZ SET Ime_NacPresZ = p_Ime_NacPresZ, Kolku_Pros = p_Kolku_Pros WHERE Sif_NacPresZ = p_Sif_NacPresZ;
END$$

CREATE PROCEDURE pl_ZacuvajZadrski (IN p_Sif_Zadr INT, IN p_Ime_Zadr VARCHAR(60), IN p_NacinObr CHAR(4), IN p_Valuta VARCHAR(3))
BEGIN
  INSERT INTO Zadrski (Sif_Zadr, Ime_Zadr, NacinObr, Valuta) VALUES (p_Sif_Zadr, p_Ime_Zadr, p_NacinObr, p_Valuta);
END$$

CREATE PROCEDURE pl_IzmeniZadrski (IN p_Sif_Zadr INT, IN p_Ime_Zadr VARCHAR(60), IN p_NacinObr CHAR(4), IN p_Valuta VARCHAR(3))
BEGIN
  UPDATE Zadrski SET Ime_Zadr = p_Ime_Zadr, NacinObr = p_NacinObr, Valuta = p_Valuta WHERE Sif_Zadr = p_Sif_Zadr;
END$$

-- Earnings; a derived earning (Osn_Izved) lists its base earnings in ZarIzvedOsnovici, written
-- after the earning and removed with pl_BrisiMatic ZARIZVEDOSNOVICI before a change or delete.
CREATE PROCEDURE pl_ZacuvajZarab (IN p_Sif_Zarab INT, IN p_Ime_Zarab VARCHAR(60), IN p_Sif_NacPresZ VARCHAR(4),
  IN p_Procent DECIMAL(9,4), IN p_Osn_Izved CHAR(1), IN p_Prik_PriVnes CHAR(1), IN p_Osn_Danok CHAR(1),
  IN p_Osn_ProcZadr CHAR(1), IN p_Vo_MesFondSati CHAR(1), IN p_Za_Prosek_Bol CHAR(1), IN p_Za_Prosek_Odmor CHAR(1),
  IN p_Za_HranaPrevoz CHAR(1), IN p_KolonaVoKartica INT, IN p_Valuta VARCHAR(3), IN p_Sif_Staz VARCHAR(4),
  IN p_Sif_Nadomest VARCHAR(3), IN p_Vid_Sati CHAR(1), IN p_Kol_Sati_Oz VARCHAR(10), IN p_Kol_Izn_Oz DECIMAL(18,2),
  IN p_Sif_GrupaZarab VARCHAR(5))
BEGIN
  INSERT INTO Zarab (Sif_Zarab, Ime_Zarab, Sif_NacPresZ, Procent, Osn_Izved, Prik_PriVnes, Osn_Danok, Osn_ProcZadr,
    Vo_MesFondSati, Za_Prosek_Bol, Za_Prosek_Odmor, Za_HranaPrevoz, KolonaVoKartica, Valuta, Sif_Staz,
    Sif_Nadomest, Vid_Sati, Kol_Sati_Oz, Kol_Izn_Oz, Sif_GrupaZarab)
  VALUES (p_Sif_Zarab, p_Ime_Zarab, NULLIF(p_Sif_NacPresZ, ''), p_Procent, p_Osn_Izved, p_Prik_PriVnes, p_Osn_Danok,
    p_Osn_ProcZadr, p_Vo_MesFondSati, p_Za_Prosek_Bol, p_Za_Prosek_Odmor, p_Za_HranaPrevoz, p_KolonaVoKartica,
    p_Valuta, p_Sif_Staz, p_Sif_Nadomest, p_Vid_Sati, p_Kol_Sati_Oz, p_Kol_Izn_Oz, p_Sif_GrupaZarab);
END$$

CREATE PROCEDURE pl_IzmeniZarab (IN p_Sif_Zarab INT, IN p_Ime_Zarab VARCHAR(60), IN p_Sif_NacPresZ VARCHAR(4),
  IN p_Procent DECIMAL(9,4), IN p_Osn_Izved CHAR(1), IN p_Prik_PriVnes CHAR(1), IN p_Osn_Danok CHAR(1),
  IN p_Osn_ProcZadr CHAR(1), IN p_Vo_MesFondSati CHAR(1), IN p_Za_Prosek_Bol CHAR(1), IN p_Za_Prosek_Odmor CHAR(1),
  IN p_Za_HranaPrevoz CHAR(1), IN p_KolonaVoKartica INT, IN p_Valuta VARCHAR(3), IN p_Sif_Staz VARCHAR(4),
  IN p_Sif_Nadomest VARCHAR(3), IN p_Vid_Sati CHAR(1), IN p_Kol_Sati_Oz VARCHAR(10), IN p_Kol_Izn_Oz DECIMAL(18,2),
  IN p_Sif_GrupaZarab VARCHAR(5))
BEGIN
  UPDATE Zarab SET Ime_Zarab = p_Ime_Zarab, Sif_NacPresZ = NULLIF(p_Sif_NacPresZ, ''), Procent = p_Procent,
    Osn_Izved = p_Osn_Izved, Prik_PriVnes = p_Prik_PriVnes, Osn_Danok = p_Osn_Danok, Osn_ProcZadr = p_Osn_ProcZadr,
    Vo_MesFondSati = p_Vo_MesFondSati, Za_Prosek_Bol = p_Za_Prosek_Bol, Za_Prosek_Odmor = p_Za_Prosek_Odmor,
    Za_HranaPrevoz = p_Za_HranaPrevoz, KolonaVoKartica = p_KolonaVoKartica, Valuta = p_Valuta,
    Sif_Staz = p_Sif_Staz, Sif_Nadomest = p_Sif_Nadomest, Vid_Sati = p_Vid_Sati, Kol_Sati_Oz = p_Kol_Sati_Oz,
    Kol_Izn_Oz = p_Kol_Izn_Oz, Sif_GrupaZarab = p_Sif_GrupaZarab
  WHERE Sif_Zarab = p_Sif_Zarab;
END$$

CREATE PROCEDURE pl_ZacuvajZarIzvedOsnovici (IN p_Sif_ZarabIzv INT, IN p_Sif_ZarabOsn INT)
BEGIN
  INSERT INTO ZarIzvedOsnovici (Sif_ZarabIzv, Sif_ZarabOsn) VALUES (p_Sif_ZarabIzv, p_Sif_ZarabOsn);
END$$

-- The base earnings of a derived earning.
CREATE PROCEDURE pl_lkpZarIzvedOsnovici (IN p_Sif_ZarabIzv INT)
BEGIN
  SELECT o.Sif_ZarabOsn, z.Ime_Zarab
  FROM ZarIzvedOsnovici o JOIN Zarab z ON z.Sif_Zarab = o.Sif_ZarabOsn
  WHERE o.Sif_ZarabIzv = p_Sif_ZarabIzv ORDER BY o.Sif_ZarabOsn;
END$$

CREATE PROCEDURE pl_ZacuvajIsplati (IN p_Sif_Isplata INT, IN p_Vid_Isplata VARCHAR(60))
BEGIN
  INSERT INTO Isplati (Sif_Isplata, Vid_Isplata) VALUES (p_Sif_Isplata, p_Vid_Isplata);
END$$

CREATE PROCEDURE pl_IzmeniIsplati (IN p_Sif_Isplata INT, IN p_Vid_Isplata VARCHAR(60))
BEGIN
  UPDATE Isplati SET Vid_Isplata = p_Vid_Isplata WHERE Sif_Isplata = p_Sif_Isplata;
END$$

CREATE PROCEDURE pl_ZacuvajStrSprema (IN p_Sif_StrSprema INT, IN p_Ime_StrSprema VARCHAR(60), IN p_Koef_Sloz DECIMAL(9,4))
BEGIN
  INSERT INTO StrSprema (Sif_StrSprema, Ime_StrSprema, Koef_Sloz) VALUES (p_Sif_StrSprema, p_Ime_StrSprema, p_Koef_Sloz);
END$$

CREATE PROCEDURE pl_IzmeniStrSprema (IN p_Sif_StrSprema INT, IN p_Ime_StrSprema VARCHAR(60), IN p_Koef_Sloz DECIMAL(9,4))
BEGIN
  UPDATE StrSprema SET Ime_StrSprema = p_Ime_StrSprema, Koef_Sloz = p_Koef_Sloz WHERE Sif_StrSprema = p_Sif_StrSprema;
END$$

CREATE PROCEDURE pl_ZacuvajRabMesta (IN p_Sif_RabMesto INT, IN p_Ime_RabMesto VARCHAR(60), IN p_Sif_StrSprema VARCHAR(11),
  IN p_Koef_Sloz DECIMAL(9,4), IN p_Br_Boda DECIMAL(18,4), IN p_Proc_BenStaz DECIMAL(9,4), IN p_Mes_BenStaz INT,
  IN p_Den_GodOdm INT, IN p_Mes_SistPregl INT, IN p_Opis VARCHAR(255))
BEGIN
  INSERT INTO RabMesta (Sif_RabMesto, Ime_RabMesto, Sif_StrSprema, Koef_Sloz, Br_Boda, Proc_BenStaz, Mes_BenStaz,
    Den_GodOdm, Mes_SistPregl, Opis)
  VALUES (p_Sif_RabMesto, p_Ime_RabMesto, NULLIF(p_Sif_StrSprema, ''), p_Koef_Sloz, p_Br_Boda, p_Proc_BenStaz,
    p_Mes_BenStaz, p_Den_GodOdm, p_Mes_SistPregl, p_Opis);
END$$

CREATE PROCEDURE pl_IzmeniRabMesta (IN p_Sif_RabMesto INT, IN p_Ime_RabMesto VARCHAR(60), IN p_Sif_StrSprema VARCHAR(11),
  IN p_Koef_Sloz DECIMAL(9,4), IN p_Br_Boda DECIMAL(18,4), IN p_Proc_BenStaz DECIMAL(9,4), IN p_Mes_BenStaz INT,
  IN p_Den_GodOdm INT, IN p_Mes_SistPregl INT, IN p_Opis VARCHAR(255))
BEGIN
  UPDATE RabMesta SET Ime_RabMesto = p_Ime_RabMesto, Sif_StrSprema = NULLIF(p_Sif_StrSprema, ''),
    Koef_Sloz = p_Koef_Sloz, Br_Boda = p_Br_Boda, Proc_BenStaz = p_Proc_BenStaz, Mes_BenStaz = p_Mes_BenStaz,
    Den_GodOdm = p_Den_GodOdm, Mes_SistPregl = p_Mes_SistPregl, Opis = p_Opis
  WHERE Sif_RabMesto = p_Sif_RabMesto;
END$$

CREATE PROCEDURE pl_ZacuvajObrazovanie (IN p_Sif_Obraz INT, IN p_Ime_Obraz VARCHAR(60))
BEGIN
  INSERT INTO Obrazovanie (Sif_Obraz, Ime_Obraz) VALUES (p_Sif_Obraz, p_Ime_Obraz);
END$$

CREATE PROCEDURE pl_IzmeniObrazovanie (IN p_Sif_Obraz INT, IN p_Ime_Obraz VARCHAR(60))
BEGIN
  UPDATE Obrazovanie SET Ime_Obraz = p_Ime_Obraz WHERE Sif_Obraz = p_Sif_Obraz;
END$$

CREATE PROCEDURE pl_ZacuvajStsRabMesto (IN p_Sif_StsRabMesto INT, IN p_Ime_StsRabMesto VARCHAR(60))
BEGIN
  INSERT INTO StsRabMesto (Sif_StsRabMesto, Ime_StsRabMesto) VALUES (p_Sif_StsRabMesto, p_Ime_StsRabMesto);
END$$

CREATE PROCEDURE pl_IzmeniStsRabMesto (IN p_Sif_StsRabMesto INT, IN p_Ime_StsRabMesto VARCHAR(60))
BEGIN
  UPDATE StsRabMesto SET Ime_StsRabMesto = p_Ime_StsRabMesto WHERE Sif_StsRabMesto = p_Sif_StsRabMesto;
END$$

CREATE PROCEDURE pl_ZacuvajTipResenijaVrab (IN p_Sif_TipResVrab INT, IN p_Ime_TipResVrab VARCHAR(60),
  IN p_Temp_Resenie VARCHAR(255), IN p_File_Resenie VARCHAR(255), IN p_Tip CHAR(1))
BEGIN
  INSERT INTO TipResenijaVrab (Sif_TipResVrab, Ime_TipResVrab, Tip, Temp_Resenie, File_Resenie)
  VALUES (p_Sif_TipResVrab, p_Ime_TipResVrab, p_Tip, p_Temp_Resenie, p_File_Resenie);
END$$

CREATE PROCEDURE pl_IzmeniTipResenijaVrab (IN p_Sif_TipResVrab INT, IN p_Ime_TipResVrab VARCHAR(60),
  IN p_Temp_Resenie VARCHAR(255), IN p_File_Resenie VARCHAR(255), IN p_Tip CHAR(1))
BEGIN
  UPDATE TipResenijaVrab SET Ime_TipResVrab = p_Ime_TipResVrab, Tip = p_Tip, Temp_Resenie = p_Temp_Resenie,
    File_Resenie = p_File_Resenie
  WHERE Sif_TipResVrab = p_Sif_TipResVrab;
END$$

-- Training types load and delete through their own procedures, keyed by @Sif_TipObuka.
CREATE PROCEDURE pl_PodigniTipObuki (IN p_Sif_TipObuka INT)
BEGIN
  SELECT t.Sif_TipObuka, IFNULL(t.Ime_TipObuka, '') AS Ime_TipObuka FROM TipObuki t WHERE t.Sif_TipObuka = p_Sif_TipObuka;
END$$

CREATE PROCEDURE pl_ZacuvajTipObuki (IN p_Sif_TipObuka INT, IN p_Ime_TipObuka VARCHAR(60))
BEGIN
  INSERT INTO TipObuki (Sif_TipObuka, Ime_TipObuka) VALUES (p_Sif_TipObuka, p_Ime_TipObuka);
END$$

CREATE PROCEDURE pl_IzmeniTipObuki (IN p_Sif_TipObuka INT, IN p_Ime_TipObuka VARCHAR(60))
BEGIN
  UPDATE TipObuki SET Ime_TipObuka = p_Ime_TipObuka WHERE Sif_TipObuka = p_Sif_TipObuka;
END$$

CREATE PROCEDURE pl_BrisiTipObuki (IN p_Sif_TipObuka INT)
BEGIN
  DELETE FROM TipObuki WHERE Sif_TipObuka = p_Sif_TipObuka;
END$$

CREATE PROCEDURE pl_ZacuvajOprema (IN p_Sif_Oprema VARCHAR(6), IN p_Ime VARCHAR(60), IN p_TekCena DECIMAL(18,2),
  IN p_RokTraenjeMes INT, IN p_Opis VARCHAR(255))
BEGIN
  INSERT INTO Oprema (Sif_Oprema, Ime, TekCena, RokTraenjeMes, Opis)
  VALUES (p_Sif_Oprema, p_Ime, p_TekCena, p_RokTraenjeMes, p_Opis);
END$$

CREATE PROCEDURE pl_IzmeniOprema (IN p_Sif_Oprema VARCHAR(6), IN p_Ime VARCHAR(60), IN p_TekCena DECIMAL(18,2),
  IN p_RokTraenjeMes INT, IN p_Opis VARCHAR(255))
BEGIN
  UPDATE Oprema SET Ime = p_Ime, TekCena = p_TekCena, RokTraenjeMes = p_RokTraenjeMes, Opis = p_Opis
  WHERE Sif_Oprema = p_Sif_Oprema;
END$$

CREATE PROCEDURE pl_BrisiOprema (IN p_Sifra VARCHAR(6))
BEGIN
  DELETE FROM Oprema WHERE Sif_Oprema = p_Sifra;
END$$

CREATE PROCEDURE pl_ZacuvajKritEvalRab (IN p_Sif_KritEval INT, IN p_ImeKritEval VARCHAR(60),
  IN p_SkrImeKritEval VARCHAR(20), IN p_Tip CHAR(1), IN p_DozvVredC VARCHAR(100), IN p_DozvVredNOd DECIMAL(18,4),
  IN p_DozvVredNDo DECIMAL(18,4))
BEGIN
  INSERT INTO KritEvalRab (Sif_KritEval, ImeKritEval, SkrImeKritEval, Tip, DozvVredC, DozvVredNOd, DozvVredNDo)
  VALUES (p_Sif_KritEval, p_ImeKritEval, p_SkrImeKritEval, p_Tip, p_DozvVredC, p_DozvVredNOd, p_DozvVredNDo);
END$$

CREATE PROCEDURE pl_IzmeniKritEvalRab (IN p_Sif_KritEval INT, IN p_ImeKritEval VARCHAR(60),
  IN p_SkrImeKritEval VARCHAR(20), IN p_Tip CHAR(1), IN p_DozvVredC VARCHAR(100), IN p_DozvVredNOd DECIMAL(18,4),
  IN p_DozvVredNDo DECIMAL(18,4))
BEGIN
  UPDATE KritEvalRab SET ImeKritEval = p_ImeKritEval, SkrImeKritEval = p_SkrImeKritEval, Tip = p_Tip,
    DozvVredC = p_DozvVredC, DozvVredNOd = p_DozvVredNOd, DozvVredNDo = p_DozvVredNDo
  WHERE Sif_KritEval = p_Sif_KritEval;
END$$

CREATE PROCEDURE pl_ZacuvajJazici (IN p_Sif_Jazik INT, IN p_ImeJazik VARCHAR(40))
BEGIN
  INSERT INTO Jazici (Sif_Jazik, ImeJazik) VALUES (p_Sif_Jazik, p_ImeJazik);
END$$

CREATE PROCEDURE pl_IzmeniJazici (IN p_Sif_Jazik INT, IN p_ImeJazik VARCHAR(40))
BEGIN
  UPDATE Jazici SET ImeJazik = p_ImeJazik WHERE Sif_Jazik = p_Sif_Jazik;
END$$

-- ---------------------------------------------------------------- employee lists (Pregledi menu)
-- The employee list and its address labels (a-pregrabotnik: IzvIzvestai.PreglRabotnik, PecEtikNov): the
-- employees of the company (all when NULL) and the checked org units (@Sifra_Oe "1, 2"), with their
-- address, unit, programme and latest service period at the company (Staz: DatumOd, DatumDo). Each
-- filter only when given: @Rab_Odnos D in employment today, N not, S all (pl_fRabOdnos); @Invalid D or N,
-- S all; @Sif_Progr; a service period at the company
-- starting in @DatVrabOd..@DatVrabDo; one ending in @DatPresOd..@DatPresDo; added in
-- @DatDodadeniOd..@DatDodadeniDo or changed in @DatDodIzmOd..@DatDodIzmDo.
CREATE PROCEDURE pl_DajRabotnik (IN p_Sifra_Firma INT, IN p_Rab_Odnos VARCHAR(2), IN p_Sifra_Oe TEXT,
  IN p_Sif_Progr VARCHAR(11), IN p_DatVrabOd DATETIME, IN p_DatVrabDo DATETIME, IN p_DatPresOd DATETIME,
  IN p_DatPresDo DATETIME, IN p_DatDodadeniOd DATETIME, IN p_DatDodadeniDo DATETIME, IN p_DatDodIzmOd DATETIME,
  IN p_DatDodIzmDo DATETIME, IN p_Invalid VARCHAR(2))
BEGIN
  SELECT r.Sifra_Rab, r.ImeRab, r.Sifra_Firma, f.ImeFirma, r.Sifra_Oe, o.ImeOrg, r.Mat_Br, r.Adresa, r.Adresa2,
         op.Ime_Opstina AS ImeOpstZivee, r.Telefon_Mob, r.Rab_Smetka, IFNULL(r.Invalid, 'N') AS Invalid, r.Sif_Progr,
         p.Ime_Progr, s.DatumOd, s.DatumDo, r.DatumDodaden, r.DatumIzmenet
  FROM Rabotnik r
  LEFT JOIN Firmi f ON f.Sifra_Firma = r.Sifra_Firma
  LEFT JOIN OrgEd o ON o.Sifra_Oe = r.Sifra_Oe
  LEFT JOIN Opstini op ON op.Sif_Opstina = r.Sif_Opst_Zivee
  LEFT JOIN Programi p ON p.Sif_Progr = r.Sif_Progr
  LEFT JOIN Staz s ON s.Sifra_Rab = r.Sifra_Rab AND s.DatumOd = (SELECT MAX(t.DatumOd) FROM Staz t
    WHERE t.Sifra_Rab = r.Sifra_Rab AND IFNULL(t.Staz_DrFirma, 'N') <> 'D')
  WHERE (p_Sifra_Firma IS NULL OR r.Sifra_Firma = p_Sifra_Firma) AND pl_fVoLista(p_Sifra_Oe, r.Sifra_Oe)
    AND (NULLIF(p_Sif_Progr, '') IS NULL OR r.Sif_Progr = p_Sif_Progr)
    AND (IFNULL(TRIM(p_Invalid), 'S') IN ('', 'S') OR IFNULL(r.Invalid, 'N') = TRIM(p_Invalid))
    AND pl_fRabOdnos(p_Rab_Odnos, r.Sifra_Rab)
    AND (p_DatVrabOd IS NULL AND p_DatVrabDo IS NULL OR EXISTS (SELECT 1 FROM Staz t WHERE t.Sifra_Rab = r.Sifra_Rab
           AND IFNULL(t.Staz_DrFirma, 'N') <> 'D'
           AND DATE(t.DatumOd) BETWEEN IFNULL(DATE(p_DatVrabOd), DATE(t.DatumOd)) AND IFNULL(DATE(p_DatVrabDo), DATE(t.DatumOd))))
    AND (p_DatPresOd IS NULL AND p_DatPresDo IS NULL OR EXISTS (SELECT 1 FROM Staz t WHERE t.Sifra_Rab = r.Sifra_Rab
           AND IFNULL(t.Staz_DrFirma, 'N') <> 'D'
           AND DATE(t.DatumDo) BETWEEN IFNULL(DATE(p_DatPresOd), DATE(t.DatumDo)) AND IFNULL(DATE(p_DatPresDo), DATE(t.DatumDo))))
    AND (p_DatDodadeniOd IS NULL
         OR DATE(r.DatumDodaden) BETWEEN DATE(p_DatDodadeniOd) AND DATE(p_DatDodadeniDo)
         OR DATE(r.DatumIzmenet) BETWEEN DATE(p_DatDodIzmOd) AND DATE(p_DatDodIzmDo))
  ORDER BY r.Sifra_Rab;
END$$

-- The employees active in a month (a-pregaktrabotgodmes, also for the blank timesheets): working in it by
-- their service periods (RabVoMesec), of the company and the checked org units, with the period that
-- runs in the month; @Podred I orders by name, else by code.
CREATE PROCEDURE pl_AktRabotGodMes (IN p_Sifra_Firma INT, IN p_Sifra_Oe TEXT, IN p_GodMes CHAR(7), IN p_Podred CHAR(1))
BEGIN
  SELECT r.Sifra_Rab, r.ImeRab, o.ImeOrg, r.Rab_Smetka, s.DatumOd, r.Mat_Br, s.DatumDo
  FROM Rabotnik r
  LEFT JOIN OrgEd o ON o.Sifra_Oe = r.Sifra_Oe
  LEFT JOIN Staz s ON s.Sifra_Rab = r.Sifra_Rab AND s.DatumOd = (SELECT MAX(t.DatumOd) FROM Staz t
    WHERE t.Sifra_Rab = r.Sifra_Rab AND IFNULL(t.Staz_DrFirma, 'N') <> 'D' AND t.DatumOd <= LAST_DAY(PrvDenMesec(p_GodMes)))
  WHERE (p_Sifra_Firma IS NULL OR r.Sifra_Firma = p_Sifra_Firma) AND pl_fVoLista(p_Sifra_Oe, r.Sifra_Oe)
    AND RabVoMesec(r.Sifra_Rab, p_GodMes, 'N') = 1
  ORDER BY IF(p_Podred = 'I', r.ImeRab, NULL), r.Sifra_Rab;
END$$

-- The same in summary: the number of active employees per org unit.
CREATE PROCEDURE pl_AktRabotGodMesZB (IN p_Sifra_Firma INT, IN p_Sifra_Oe TEXT, IN p_GodMes CHAR(7), IN p_Podred CHAR(1))
BEGIN
  SELECT r.Sifra_Oe, o.ImeOrg, COUNT(*) AS Br_Rabot
  FROM Rabotnik r
  LEFT JOIN OrgEd o ON o.Sifra_Oe = r.Sifra_Oe
  WHERE (p_Sifra_Firma IS NULL OR r.Sifra_Firma = p_Sifra_Firma) AND pl_fVoLista(p_Sifra_Oe, r.Sifra_Oe)
    AND RabVoMesec(r.Sifra_Rab, p_GodMes, 'N') = 1
  GROUP BY r.Sifra_Oe, o.ImeOrg
  ORDER BY IF(p_Podred = 'I', o.ImeOrg, NULL), r.Sifra_Oe;
END$$

-- ---------------------------------------------------------------- quick search and barcode of the code boxes
-- The search panel of an employee code box (NasPanelPopUpRabotnik, End): only the criteria typed are
-- sent: part of the name, position, org unit, ID card, the start of the EMBG. Columns as SITE11SI lists
-- them for RABOTNIK (code, name).
CREATE PROCEDURE pl_NajdiRabotnik (IN p_Ime VARCHAR(60), IN p_rabmes VARCHAR(10), IN p_OrgEd VARCHAR(10),
  IN p_IdCArd VARCHAR(20), IN p_Mat_Br VARCHAR(13))
BEGIN
  SELECT r.Sifra_Rab, r.ImeRab
  FROM Rabotnik r
  WHERE (p_Ime IS NULL OR LOCATE(p_Ime, r.ImeRab) > 0) AND (p_rabmes IS NULL OR r.Sif_RabMesto = p_rabmes)
    AND (p_OrgEd IS NULL OR r.Sifra_Oe = p_OrgEd) AND (p_IdCArd IS NULL OR r.Id_Card = p_IdCArd)
    AND (p_Mat_Br IS NULL OR LEFT(r.Mat_Br, CHAR_LENGTH(p_Mat_Br)) = p_Mat_Br)
  ORDER BY r.ImeRab, r.Sifra_Rab;
END$$

-- The search panel of a partner code box (NasPanelPopUpKomint, End): part of an account (the partner's
-- or one of its banks, KBanki), the tax number, the registration number, part of the address or place.
CREATE PROCEDURE sp_NajdiKomint (IN p_smetka VARCHAR(30), IN p_danocen VARCHAR(15), IN p_matbr VARCHAR(13),
  IN p_adresa VARCHAR(60))
BEGIN
  SELECT k.Sifra_Kup, k.ImeKup
  FROM Komint k
  WHERE (p_smetka IS NULL OR LOCATE(p_smetka, IFNULL(k.Ziro, '')) > 0 OR LOCATE(p_smetka, IFNULL(k.Ziro2, '')) > 0
         OR EXISTS (SELECT 1 FROM KBanki b WHERE b.Sifra_Kup = k.Sifra_Kup AND LOCATE(p_smetka, b.ZiroSka) > 0))
    AND (p_danocen IS NULL OR k.Danocen = p_danocen) AND (p_matbr IS NULL OR k.Mat_Br = p_matbr)
    AND (p_adresa IS NULL OR LOCATE(p_adresa, IFNULL(k.Adresa, '')) > 0 OR LOCATE(p_adresa, IFNULL(k.SMesto, '')) > 0)
  ORDER BY k.ImeKup, k.Sifra_Kup;
END$$

-- An employee code read as a barcode ("+" or Ctrl+B in an employee code box, BarKod.NajdiSifraOdBar): the
-- labels of the employee list carry the employee's code. Columns as BarKod reads them.
CREATE PROCEDURE pl_RabKod (IN p_Nom VARCHAR(30))
BEGIN
  SELECT r.Sifra_Rab AS sifra_art, r.ImeRab AS imeart
  FROM Rabotnik r
  WHERE TRIM(p_Nom) REGEXP '^[0-9]+$' AND r.Sifra_Rab = TRIM(p_Nom);
END$$

DELIMITER ;

-- ---------------------------------------------------------------- lookup browser (frmMatic)
-- One row per code list (KIME = the list name upper-cased): caption, code column (KIIME), name
-- column searched by name (CIIME), and the menu key its "to the mask" button opens when it is not
-- "a-" + the list name. Katart has its own column list (sOpen): without one frmMatic builds a
-- stock query over tables this program does not have.
INSERT INTO SITE1SIF (KIME, CIME, KIIME, CIIME, prefix, sOpen, KOD) VALUES
  ('ANAL', 'Analiticki konta', 'Kto_Anal', 'ImeAnal', '', '', NULL),
  ('BANKI', 'Banki', 'Sifra_Ban', 'ImeBanka', '', '', NULL),
  ('EVPOTRABOT', 'Potrebi od rabotnici', 'Broj_Ev', 'Datum', '', '', NULL),
  ('FIRMI', 'Firmi', 'Sifra_Firma', 'ImeFirma', '', '', NULL),
  ('GLSPROEKTI', 'Proekti', 'Sifra_Prj', 'ImePrj', '', '', NULL),
  ('GRAD', 'Gradovi', 'Sifra_Grad', 'ImeGrad', '', '', NULL),
  ('ISPLATI', 'Vidovi isplati', 'Sif_Isplata', 'Vid_Isplata', '', '', NULL),
  ('JAZICI', 'Jazici', 'Sif_Jazik', 'ImeJazik', '', '', NULL),
  ('KARTKOR', 'Karticki', 'Broj_Kart', 'Sifra_Rab', '', '', NULL),
  ('KATART', 'Artikli', 'Sifra_Art', 'ImeArt', '',
   'SELECT TOP 1000 Sifra_Art AS Sifra_____, ImeArt AS Ime_na_artikal______________ FROM Katart', NULL),
  ('KOMINT', 'Komintenti', 'Sifra_Kup', 'ImeKup', '', '', NULL),
  ('KONFKOLKARTVRAB', 'Koloni na karticka', 'RbrKolonaKV', 'ImeKolonaKV', '', '', NULL),
  ('KONFPLFILE', 'Smetki za datoteka', 'Rbr', 'Smetka', '', '', NULL),
  ('KRITEVALRAB', 'Kriteriumi za evaluacija', 'Sif_KritEval', 'ImeKritEval', '', '', NULL),
  ('NACINPRESMZ', 'Nacini na presmetka', 'Sif_NacPresZ', 'Ime_NacPresZ', '', '', 'a-nacpresz'),
  ('OBRAZOVANIE', 'Obrazovanie', 'Sif_Obraz', 'Ime_Obraz', '', '', NULL),
  ('OBUKIVRAB', 'Obuki', 'Sif_Obuka', 'Ime_Obuka', '', '', NULL),
  ('OPERAC', 'Operacii', 'Sif_Oper', 'ImeOper', '', '', NULL),
  ('OPERACGR', 'Grupi operacii', 'Sif_OperGr', 'Bodovi', '', '', NULL),
  ('OPERACLISTAART', 'Operacii na artikal', 'Sif_Oper', 'ImeOper', '', '', NULL),
  ('OPREMA', 'Oprema', 'Sif_Oprema', 'Ime', '', '', NULL),
  ('OPSTINI', 'Opstini', 'Sif_Opstina', 'Ime_Opstina', '', '', NULL),
  ('ORGED', 'Organizacioni edinici', 'Sifra_Oe', 'ImeOrg', '', '', NULL),
  ('PODGOD', 'Podatoci za godina', 'Godina', 'Dan_Osl', '', '', NULL),
  ('PODMESFILE', 'Knizenja za mesec', 'Rbr', 'Smetka', '', '', NULL),
  ('PRIMATELI', 'Primateli', 'Sif_Primatel', 'Ime_Primatel', '', '', NULL),
  ('PROGRAMI', 'Programi', 'Sif_Progr', 'Ime_Progr', '', '', NULL),
  ('RABMESTA', 'Rabotni mesta', 'Sif_RabMesto', 'Ime_RabMesto', '', '', NULL),
  ('RABOTNIK', 'Rabotnici', 'Sifra_Rab', 'ImeRab', '', '', 'a-rabotnici'),
  ('RESENIJAVRAB', 'Resenija za vraboteni', 'Broj_Resenie', 'Datum', '', '', NULL),
  ('SMENI', 'Smeni', 'Sifra_Smena', 'ImeSmena', '', '', NULL),
  ('STRSPREMA', 'Strucna sprema', 'Sif_StrSprema', 'Ime_StrSprema', '', '', NULL),
  ('STSRABMESTO', 'Status na rabotno mesto', 'Sif_StsRabMesto', 'Ime_StsRabMesto', '', '', NULL),
  ('SYSUSERS', 'Grupi na korisnici', 'name', 'Ime', '', '', NULL),
  ('TIPNAL', 'Tipovi nalozi', 'Sifra_Nal', 'ImeNal', '', '', NULL),
  ('TIPOBUKI', 'Tipovi obuki', 'Sif_TipObuka', 'Ime_TipObuka', '', '', NULL),
  ('TIPRESENIJAVRAB', 'Tipovi resenija', 'Sif_TipResVrab', 'Ime_TipResVrab', '', '', 'a-tipreseniavrab'),
  ('ZADRSKI', 'Zadrski', 'Sif_Zadr', 'Ime_Zadr', '', '', NULL),
  ('ZARAB', 'Zarabotki', 'Sif_Zarab', 'Ime_Zarab', '', '', NULL);

-- The columns shown for the lists without a column list: frmMatic runs SELECT * and reads the
-- columns by position, so these are the table's leading columns in order (code, name; the
-- operations of an article also show the operation's code, which the choice returns).
INSERT INTO SITE11SI (KPIME, REDICA, KIME, CIME, vkdolz)
SELECT s.KIME, c.ORDINAL_POSITION, c.COLUMN_NAME, IF(c.ORDINAL_POSITION = 1, 'Sifra', c.COLUMN_NAME),
  IF(c.ORDINAL_POSITION = 1, 8, 30)
FROM SITE1SIF s
JOIN information_schema.COLUMNS c ON c.TABLE_SCHEMA = DATABASE() AND c.TABLE_NAME = LOWER(s.KIME)
WHERE s.sOpen = '' AND c.ORDINAL_POSITION <= IF(s.KIME = 'OPERACLISTAART', 3, 2);
