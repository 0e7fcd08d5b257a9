-- Administration and utilities (Sistem menu): configuration fields, the lookup definitions, the log, the rights
-- of the user groups (operations, org units and companies, salary entry), the users-by-group and
-- changed-employees reports, and the posting set-up (AvtKont, KonfPlFile, PodMesFile, KonfKolKartVrab).
-- Groups are MariaDB roles (see 02-security.sql). See 01-tables.sql for the convention.

DELIMITER $$

-- ---------------------------------------------------------------- configuration (ObrKonfigIzm)
-- Adds a KonfPL field when it is missing (type char, varchar, int, smallint, decimal or smalldatetime,
-- size as "n" or "p,s") and stores the value in it. Runs only when @Akcija is D. The program sends a
-- value that is not all digits in quotes ('A1'); the quotes are taken off and the value bound.
CREATE PROCEDURE pl_Konfig (IN p_Pole VARCHAR(64), IN p_DataType VARCHAR(20), IN p_Golemina VARCHAR(10),
  IN p_Vrednost VARCHAR(255), IN p_Akcija CHAR(1))
BEGIN
  DECLARE v_Pole VARCHAR(64) DEFAULT TRIM(IFNULL(p_Pole, ''));
  DECLARE v_Tip VARCHAR(20) DEFAULT LOWER(TRIM(IFNULL(p_DataType, '')));
  DECLARE v_Gol VARCHAR(10) DEFAULT REPLACE(IFNULL(p_Golemina, ''), ' ', '');
  IF IFNULL(p_Akcija, '') = 'D' THEN
    IF v_Pole NOT REGEXP '^[A-Za-z_][A-Za-z0-9_]*$' THEN
      SIGNAL SQLSTATE '45000' SET MYSQL_ERRNO = 50001, MESSAGE_TEXT = 'Neispravno ime na pole';
    END IF;
    IF NOT EXISTS (SELECT 1 FROM information_schema.COLUMNS c WHERE c.TABLE_SCHEMA = DATABASE()
                   AND c.TABLE_NAME = 'konfpl' AND c.COLUMN_NAME = v_Pole) THEN
      IF v_Tip NOT IN ('char', 'varchar', 'int', 'smallint', 'decimal', 'smalldatetime')
         OR (v_Tip IN ('char', 'varchar') AND v_Gol NOT REGEXP '^[0-9]+$')
         OR (v_Gol <> '' AND v_Gol NOT REGEXP '^[0-9]+(,[0-9]+)?$') THEN
        SIGNAL SQLSTATE '45000' SET MYSQL_ERRNO = 50002, MESSAGE_TEXT = 'Neispraven tip ili golemina na pole';
      END IF;
      SET @pl_sql = CONCAT('ALTER TABLE KonfPL ADD COLUMN `', v_Pole, '` ',
        CASE v_Tip WHEN 'smalldatetime' THEN 'DATETIME'
                   WHEN 'int' THEN 'INT' WHEN 'smallint' THEN 'SMALLINT'
                   ELSE CONCAT(UPPER(v_Tip), IF(v_Gol = '', '', CONCAT('(', v_Gol, ')'))) END);
      PREPARE pl_st FROM @pl_sql;
      EXECUTE pl_st;
      DEALLOCATE PREPARE pl_st;
    END IF;
    SET @pl_p1 = IF(p_Vrednost LIKE '''%''' AND CHAR_LENGTH(p_Vrednost) > 1,
                    REPLACE(SUBSTRING(p_Vrednost, 2, CHAR_LENGTH(p_Vrednost) - 2), '''''', ''''), p_Vrednost);
    SET @pl_sql = CONCAT('UPDATE KonfPL SET `', v_Pole, '` = ?');
    PREPARE pl_st FROM @pl_sql;
    EXECUTE pl_st USING @pl_p1;
    DEALLOCATE PREPARE pl_st;
  END IF;
END$$

-- The value of a KonfPL field as text (NULL when the field or its value is missing).
CREATE PROCEDURE pl_KonfigPole (IN p_Pole VARCHAR(64), OUT p_Vred VARCHAR(50))
BEGIN
  SET p_Vred = NULL;
  IF EXISTS (SELECT 1 FROM information_schema.COLUMNS c WHERE c.TABLE_SCHEMA = DATABASE()
             AND c.TABLE_NAME = 'konfpl' AND c.COLUMN_NAME = TRIM(p_Pole)) THEN
    SET @pl_sql = CONCAT('SELECT LEFT(CAST(`', TRIM(p_Pole), '` AS CHAR), 50) INTO @pl_v FROM KonfPL LIMIT 1');
    SET @pl_v = NULL;
    PREPARE pl_st FROM @pl_sql;
    EXECUTE pl_st;
    DEALLOCATE PREPARE pl_st;
    SET p_Vred = @pl_v;
  END IF;
END$$

-- ---------------------------------------------------------------- utilities
-- Rebuilds the column lists of the lookup browser (SITE11SI) from the table definitions, for every
-- list in SITE1SIF without its own query, as db/10-master.sql first fills them.
CREATE PROCEDURE sp_tlk_polni_Site1Sif ()
BEGIN
  DELETE FROM SITE11SI WHERE KPIME IN (SELECT s.KIME FROM SITE1SIF s WHERE IFNULL(s.sOpen, '') = '');
  INSERT INTO SITE11SI (KPIME, REDICA, KIME, CIME, vkdolz)
  SELECT s.KIME, c.ORDINAL_POSITION, c.COLUMN_NAME, IF(c.ORDINAL_POSITION = 1, 'Sifra', c.COLUMN_NAME),
    IF(c.ORDINAL_POSITION = 1, 8, 30)
  FROM SITE1SIF s
  JOIN information_schema.COLUMNS c ON c.TABLE_SCHEMA = DATABASE() AND c.TABLE_NAME = LOWER(s.KIME)
  WHERE IFNULL(s.sOpen, '') = '' AND c.ORDINAL_POSITION <= IF(s.KIME = 'OPERACLISTAART', 3, 2);
END$$

-- Truncates the log of database @Baza: MariaDB keeps no log per database, so the server's binary
-- logs (when on) are purged. An unknown database is SQL Server's error 911.
CREATE PROCEDURE sp_tlk_Truncate_Log (IN p_Baza VARCHAR(128))
BEGIN
  IF NOT EXISTS (SELECT 1 FROM information_schema.SCHEMATA s WHERE s.SCHEMA_NAME = TRIM(p_Baza)) THEN
    SIGNAL SQLSTATE '45000' SET MYSQL_ERRNO = 911, MESSAGE_TEXT = 'Nepostoecka baza';
  END IF;
  IF @@log_bin THEN
    PURGE BINARY LOGS BEFORE NOW();
  END IF;
END$$

-- One line of the program's log (OpstLog).
CREATE PROCEDURE SP_ZacuvajLog (IN p_imelog VARCHAR(60), IN p_korisnik VARCHAR(80), IN p_koga DATETIME,
  IN p_izvor VARCHAR(100), IN p_tekst TEXT, IN p_kod VARCHAR(20), IN p_tip VARCHAR(10))
BEGIN
  INSERT INTO Log (ImeLog, Korisnik, Koga, Izvor, Tekst, Kod, Tip)
  VALUES (p_imelog, p_korisnik, p_koga, p_izvor, p_tekst, p_kod, p_tip);
END$$

-- ---------------------------------------------------------------- rights on the operations (BazaPriv)
-- One row: the operations exist (BazaPriv and BazaPrivOrgTip then load the group's rows).
CREATE PROCEDURE sp_PodigniOperacija ()
BEGIN
  SELECT COUNT(*) AS BrOperacii FROM Operacii;
END$$

CREATE PROCEDURE sp_PodigniOperaciiSite ()
BEGIN
  SELECT o.Operacija, o.Dozv_Def FROM Operacii o ORDER BY o.Operacija;
END$$

CREATE PROCEDURE sp_PodigniPrivilegii (IN p_Sifra_GrKor VARCHAR(80))
BEGIN
  SELECT p.Operacija, p.Gener_Moze, p.Vnes, p.Izmena, p.Brisenje, p.Pregled
  FROM Privilegii p WHERE p.Sifra_GrKor = p_Sifra_GrKor;
END$$

-- A right that differs from the operation's default (Gener_Moze D / N, or blank with the four flags).
CREATE PROCEDURE sp_ZacuvajPrivilegija (IN p_Sifra_GrKor VARCHAR(80), IN p_Operacija VARCHAR(40),
  IN p_Gener_moze CHAR(1), IN p_Vnes CHAR(1), IN p_Izmena CHAR(1), IN p_Brisenje CHAR(1), IN p_Pregled CHAR(1))
BEGIN
  REPLACE INTO Privilegii (Sifra_GrKor, Operacija, Gener_Moze, Vnes, Izmena, Brisenje, Pregled)
  VALUES (p_Sifra_GrKor, p_Operacija, p_Gener_moze, p_Vnes, p_Izmena, p_Brisenje, p_Pregled);
END$$

CREATE PROCEDURE sp_BrisiPrivilegii (IN p_Sifra_GrKor VARCHAR(80))
BEGIN
  DELETE FROM Privilegii WHERE Sifra_GrKor = p_Sifra_GrKor;
END$$

-- ---------------------------------------------------------------- rights per org unit / company (BazaPrivOrgTip)
CREATE PROCEDURE pl_PodigniGrOrgTip (IN p_Sifra_GrKor VARCHAR(80))
BEGIN
  SELECT p.Sifra_Oe, p.Sifra_Firma, p.Gener_Moze, p.Vnes, p.Izmena, p.Brisenje, p.Pregled
  FROM PrivOrgTip p WHERE p.Sifra_GrKor = p_Sifra_GrKor;
END$$

CREATE PROCEDURE pl_ZacuvajPrivOrgTip (IN p_Sifra_GrKor VARCHAR(80), IN p_Sifra_oe INT, IN p_Sifra_firma INT,
  IN p_Gener_moze CHAR(1), IN p_Vnes CHAR(1), IN p_Izmena CHAR(1), IN p_Brisenje CHAR(1), IN p_Pregled CHAR(1))
BEGIN
  INSERT INTO PrivOrgTip (Sifra_GrKor, Sifra_Oe, Sifra_Firma, Gener_Moze, Vnes, Izmena, Brisenje, Pregled)
  VALUES (p_Sifra_GrKor, p_Sifra_oe, p_Sifra_firma, p_Gener_moze, p_Vnes, p_Izmena, p_Brisenje, p_Pregled);
END$$

CREATE PROCEDURE pl_BrisiSitePrivOrgTip (IN p_Sifra_GrKor VARCHAR(80))
BEGIN
  DELETE FROM PrivOrgTip WHERE Sifra_GrKor = p_Sifra_GrKor;
END$$

-- ---------------------------------------------------------------- "may enter salaries" (BazaPrivKoncept)
CREATE PROCEDURE pl_PodigniPrivKoncept (IN p_Sifra_GrKor VARCHAR(80))
BEGIN
  SELECT p.Sifra_GrKor, p.VnesPlata FROM PrivKoncept p WHERE p.Sifra_GrKor = p_Sifra_GrKor;
END$$

CREATE PROCEDURE pl_ZacuvajPrivKoncept (IN p_Sifra_GrKor VARCHAR(80), IN p_VnesPlata CHAR(1))
BEGIN
  INSERT INTO PrivKoncept (Sifra_GrKor, VnesPlata) VALUES (p_Sifra_GrKor, p_VnesPlata);
END$$

CREATE PROCEDURE pl_IzmeniPrivKoncept (IN p_Sifra_GrKor VARCHAR(80), IN p_VnesPlata CHAR(1))
BEGIN
  UPDATE PrivKoncept SET VnesPlata = p_VnesPlata WHERE Sifra_GrKor = p_Sifra_GrKor;
END$$

CREATE PROCEDURE pl_BrisiPrivKoncept (IN p_Sifra_GrKor VARCHAR(80))
BEGIN
  DELETE FROM PrivKoncept WHERE Sifra_GrKor = p_Sifra_GrKor;
END$$

-- The flag of a user from the rows of the user's groups: with several groups the most generous one
-- counts (anything but N allows). No row when none of the groups has one.
CREATE PROCEDURE pl_KorPrivKoncept (IN p_Sifra_Kor INT)
SQL SECURITY DEFINER
BEGIN
  DECLARE v_Grupi TEXT DEFAULT GrupiNaKorisnik(IFNULL(
    (SELECT k.ImeKor FROM Korisnici k WHERE k.Sifra_Kor = p_Sifra_Kor), SUBSTRING_INDEX(USER(), '@', 1)));
  SELECT IF(SUM(IFNULL(p.VnesPlata, '') <> 'N') > 0, 'D', 'N') AS VnesPlata
  FROM PrivKoncept p WHERE FIND_IN_SET(p.Sifra_GrKor, v_Grupi)
  HAVING COUNT(*) > 0;
END$$

-- ---------------------------------------------------------------- reports
-- Users by group: every group (role) with the users it is granted to (the grants a role's creator
-- holds to administer it, Admin_option Y, are not memberships).
CREATE PROCEDURE sp_KorVoGrupi ()
SQL SECURITY DEFINER
BEGIN
  SELECT DISTINCT g.name AS Grupa, k.Sifra_Kor, CONVERT(rm.User USING utf8mb4) AS Korisnik
  FROM SYSUSERS g
  LEFT JOIN mysql.roles_mapping rm ON CONVERT(rm.Role USING utf8mb4) = g.name AND rm.Host <> ''
    AND rm.Admin_option = 'N'
  LEFT JOIN Korisnici k ON k.ImeKor = CONVERT(rm.User USING utf8mb4) COLLATE utf8mb4_bin
  ORDER BY Grupa, Korisnik;
END$$

-- Employees added or changed from @DatumOd up to (not including) @DatumDo, by org unit and code range.
CREATE PROCEDURE pl_ListIzmenetiRabotnici (IN p_Sifra_Oe INT, IN p_DatumOd DATETIME, IN p_DatumDo DATETIME,
  IN p_Sifra_Rab_Od INT, IN p_Sifra_Rab_Do INT)
BEGIN
  SELECT r.Sifra_Rab, r.ImeRab, r.Sifra_Oe, IFNULL(o.ImeOrg, '') AS ImeOrg, r.DatumDodaden, r.DatumIzmenet
  FROM Rabotnik r
  LEFT JOIN OrgEd o ON o.Sifra_Oe = r.Sifra_Oe
  WHERE (p_Sifra_Oe IS NULL OR r.Sifra_Oe = p_Sifra_Oe)
    AND r.Sifra_Rab BETWEEN IFNULL(p_Sifra_Rab_Od, r.Sifra_Rab) AND IFNULL(p_Sifra_Rab_Do, r.Sifra_Rab)
    AND ((r.DatumIzmenet >= IFNULL(p_DatumOd, r.DatumIzmenet) AND r.DatumIzmenet < IFNULL(p_DatumDo, r.DatumIzmenet + INTERVAL 1 DAY))
      OR (r.DatumDodaden >= IFNULL(p_DatumOd, r.DatumDodaden) AND r.DatumDodaden < IFNULL(p_DatumDo, r.DatumDodaden + INTERVAL 1 DAY)))
  ORDER BY r.Sifra_Rab;
END$$

-- ---------------------------------------------------------------- posting set-up
CREATE PROCEDURE pl_ZacuvajKonfKolKartVrab (IN p_RbrKolonaKV INT, IN p_ImeKolonaKV VARCHAR(40))
BEGIN
  INSERT INTO KonfKolKartVrab (RbrKolonaKV, ImeKolonaKV) VALUES (p_RbrKolonaKV, p_ImeKolonaKV);
END$$

CREATE PROCEDURE pl_IzmeniKonfKolKartVrab (IN p_RbrKolonaKV INT, IN p_ImeKolonaKV VARCHAR(40))
BEGIN
  UPDATE KonfKolKartVrab SET ImeKolonaKV = p_ImeKolonaKV WHERE RbrKolonaKV = p_RbrKolonaKV;
END$$

CREATE PROCEDURE pl_ZacuvajKonfPlFile (IN p_Rbr INT, IN p_Smetka VARCHAR(20), IN p_PodSmetka VARCHAR(20),
  IN p_Konto VARCHAR(10))
BEGIN
  INSERT INTO KonfPlFile (Rbr, Smetka, PodSmetka, Konto) VALUES (p_Rbr, p_Smetka, p_PodSmetka, p_Konto);
END$$

CREATE PROCEDURE pl_IzmeniKonfPlFile (IN p_Rbr INT, IN p_Smetka VARCHAR(20), IN p_PodSmetka VARCHAR(20),
  IN p_Konto VARCHAR(10))
BEGIN
  UPDATE KonfPlFile SET Smetka = p_Smetka, PodSmetka = p_PodSmetka, Konto = p_Konto WHERE Rbr = p_Rbr;
END$$

CREATE PROCEDURE pl_ZacuvajPodMesFile (IN p_Rbr INT, IN p_Smetka VARCHAR(20), IN p_PodSmetka VARCHAR(20),
  IN p_Konto VARCHAR(10), IN p_GodMes VARCHAR(7), IN p_Sifra_Firma VARCHAR(10), IN p_Rbr_Komb VARCHAR(10),
  IN p_Opis VARCHAR(100), IN p_Iznos DECIMAL(18,2), IN p_Konto_Prih VARCHAR(10))
BEGIN
  INSERT INTO PodMesFile (Rbr, Smetka, PodSmetka, Konto, GodMes, Sifra_Firma, Rbr_Komb, Opis, Iznos, Konto_Prih)
  VALUES (p_Rbr, p_Smetka, p_PodSmetka, p_Konto, NULLIF(p_GodMes, ''), NULLIF(p_Sifra_Firma, ''), p_Rbr_Komb, p_Opis,
    p_Iznos, p_Konto_Prih);
END$$

CREATE PROCEDURE pl_IzmeniPodMesFile (IN p_Rbr INT, IN p_Smetka VARCHAR(20), IN p_PodSmetka VARCHAR(20),
  IN p_Konto VARCHAR(10), IN p_GodMes VARCHAR(7), IN p_Sifra_Firma VARCHAR(10), IN p_Rbr_Komb VARCHAR(10),
  IN p_Opis VARCHAR(100), IN p_Iznos DECIMAL(18,2), IN p_Konto_Prih VARCHAR(10))
BEGIN
  UPDATE PodMesFile SET Smetka = p_Smetka, PodSmetka = p_PodSmetka, Konto = p_Konto, GodMes = NULLIF(p_GodMes, ''),
    Sifra_Firma = NULLIF(p_Sifra_Firma, ''), Rbr_Komb = p_Rbr_Komb, Opis = p_Opis, Iznos = p_Iznos,
    Konto_Prih = p_Konto_Prih
  WHERE Rbr = p_Rbr;
END$$

-- The posting rules with the names of their account, org unit and municipality; DaliOrg D marks a
-- rule for one org unit.
CREATE PROCEDURE pl_PodigniAvtKont ()
BEGIN
  SELECT a.Kto_Anal, IFNULL(n.ImeAnal, '') AS ImeAnal, a.KojIznos, a.Sif_GrupaZarab, a.Sifra_Oe,
    IFNULL(o.ImeOrg, '') AS ImeOrg, a.Sif_Opstina, IFNULL(s.Ime_Opstina, '') AS Ime_Opstina, a.DP,
    IF(a.Sifra_Oe IS NULL, 'N', 'D') AS DaliOrg
  FROM AvtKont a
  LEFT JOIN Anal n ON n.Kto_Anal = a.Kto_Anal
  LEFT JOIN OrgEd o ON o.Sifra_Oe = a.Sifra_Oe
  LEFT JOIN Opstini s ON s.Sif_Opstina = a.Sif_Opstina
  ORDER BY a.ID;
END$$

CREATE PROCEDURE pl_ZacuvajAvtKont (IN p_Kto_Anal VARCHAR(10), IN p_KojIznos VARCHAR(20),
  IN p_Sif_GrupaZarab VARCHAR(5), IN p_Sif_Opstina VARCHAR(5), IN p_DP CHAR(1), IN p_Sifra_Oe INT)
BEGIN
  INSERT INTO AvtKont (Kto_Anal, KojIznos, Sif_GrupaZarab, Sif_Opstina, DP, Sifra_Oe)
  VALUES (p_Kto_Anal, p_KojIznos, p_Sif_GrupaZarab, p_Sif_Opstina, p_DP, p_Sifra_Oe);
END$$

-- The rules are saved as a whole: all are deleted and written again.
CREATE PROCEDURE pl_BrisiAvtKont ()
BEGIN
  DELETE FROM AvtKont;
END$$

DELIMITER ;
