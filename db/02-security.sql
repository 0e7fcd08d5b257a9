-- Sign-in and rights procedures (Korisnik.vb). Users are MariaDB users, groups are MariaDB roles
-- (mysql.roles_mapping); these procedures read mysql.* and so run as their definer (root).
-- The signed-in user is SUBSTRING_INDEX(USER(), '@', 1). See 01-tables.sql for the convention.

DELIMITER $$

-- The roles (groups) of a user name, for the IN lists below.
CREATE FUNCTION GrupiNaKorisnik (p_Ime VARCHAR(128)) RETURNS TEXT
SQL SECURITY DEFINER READS SQL DATA
BEGIN
  RETURN (SELECT GROUP_CONCAT(DISTINCT CONVERT(rm.Role USING utf8mb4))
          FROM mysql.roles_mapping rm
          WHERE CONVERT(rm.User USING utf8mb4) COLLATE utf8mb4_bin = p_Ime AND rm.Host <> '');
END$$

-- The user's code (Korisnici, made on the first sign-in of a MariaDB user) and the days left
-- until the password expires (NULL when it never expires).
CREATE PROCEDURE pl_NajdiKorisnikID (IN p_ImeNaKorisnik VARCHAR(128), OUT p_IDKorisnik INT,
  OUT p_KolkuDenPassword INT)
SQL SECURITY DEFINER
BEGIN
  DECLARE v_Ime VARCHAR(128) DEFAULT IFNULL(NULLIF(TRIM(p_ImeNaKorisnik), ''), SUBSTRING_INDEX(USER(), '@', 1));
  DECLARE v_Host VARCHAR(255) DEFAULT SUBSTRING_INDEX(USER(), '@', -1);
  DECLARE v_Priv LONGTEXT;
  DECLARE v_Vek INT;

  SET v_Priv = (SELECT gp.Priv FROM mysql.global_priv gp
                WHERE CONVERT(gp.User USING utf8mb4) COLLATE utf8mb4_bin = v_Ime
                ORDER BY gp.Host = v_Host DESC LIMIT 1);
  IF v_Priv IS NOT NULL THEN
    IF NOT EXISTS (SELECT 1 FROM Korisnici k WHERE k.ImeKor = v_Ime) THEN
      INSERT INTO Korisnici (ImeKor) VALUES (v_Ime);
    END IF;
    SET p_IDKorisnik = (SELECT k.Sifra_Kor FROM Korisnici k WHERE k.ImeKor = v_Ime);
    -- password_lifetime: -1 or missing = the server default, 0 = never expires, n = days.
    SET v_Vek = IFNULL(JSON_VALUE(v_Priv, '$.password_lifetime'), -1);
    IF v_Vek = -1 THEN SET v_Vek = @@global.default_password_lifetime; END IF;
    IF v_Vek > 0 THEN
      SET p_KolkuDenPassword = v_Vek - DATEDIFF(NOW(), FROM_UNIXTIME(JSON_VALUE(v_Priv, '$.password_last_changed')));
    END IF;
  END IF;
END$$

-- The groups (roles) of a user, column Name.
CREATE PROCEDURE pl_Kor_Grupa (IN p_Sifra_Kor INT)
SQL SECURITY DEFINER
BEGIN
  SELECT DISTINCT CONVERT(rm.Role USING utf8mb4) AS Name
  FROM mysql.roles_mapping rm
  JOIN Korisnici k ON CONVERT(rm.User USING utf8mb4) COLLATE utf8mb4_bin = k.ImeKor
  WHERE k.Sifra_Kor = p_Sifra_Kor AND rm.Host <> ''
  ORDER BY Name;
END$$

-- Rights of a user for one operation (menu key): a Privilegii row of one of the user's groups,
-- otherwise the operation's default (Operacii.Dozv_Def), otherwise nothing (NULL = not allowed).
-- Gener_Moze D allows all, N denies all, anything else means "by the four detail flags".
CREATE PROCEDURE pl_KOR_OPERACIJA (IN p_sifra_kor INT, IN p_operacija VARCHAR(40),
  OUT p_gener_moze CHAR(1), OUT p_vnes CHAR(1), OUT p_izmena CHAR(1), OUT p_brisenje CHAR(1),
  OUT p_pregled CHAR(1))
SQL SECURITY DEFINER
BEGIN
  DECLARE v_Grupi TEXT DEFAULT GrupiNaKorisnik(IFNULL(
    (SELECT k.ImeKor FROM Korisnici k WHERE k.Sifra_Kor = p_sifra_kor), SUBSTRING_INDEX(USER(), '@', 1)));

  IF EXISTS (SELECT 1 FROM Privilegii p
             WHERE p.Operacija = p_operacija AND FIND_IN_SET(p.Sifra_GrKor, v_Grupi)) THEN
    -- With several groups the most generous one counts.
    SELECT CASE WHEN SUM(p.Gener_Moze = 'D') > 0 THEN 'D'
                WHEN SUM(IFNULL(p.Gener_Moze, '') NOT IN ('D', 'N')) > 0 THEN ''
                ELSE 'N' END,
           IF(SUM(p.Vnes = 'D') > 0, 'D', 'N'), IF(SUM(p.Izmena = 'D') > 0, 'D', 'N'),
           IF(SUM(p.Brisenje = 'D') > 0, 'D', 'N'), IF(SUM(p.Pregled = 'D') > 0, 'D', 'N')
      INTO p_gener_moze, p_vnes, p_izmena, p_brisenje, p_pregled
      FROM Privilegii p
      WHERE p.Operacija = p_operacija AND FIND_IN_SET(p.Sifra_GrKor, v_Grupi);
  ELSE
    SET p_gener_moze = (SELECT o.Dozv_Def FROM Operacii o WHERE o.Operacija = p_operacija);
    SET p_vnes = p_gener_moze, p_izmena = p_gener_moze, p_brisenje = p_gener_moze, p_pregled = p_gener_moze;
  END IF;
END$$

-- Registers an operation (menu key) with its description and default right.
CREATE PROCEDURE pl_KOR_NAJAVA (IN p_operacija VARCHAR(40), IN p_opis VARCHAR(100), IN p_dozv_def CHAR(1))
BEGIN
  INSERT INTO Operacii (Operacija, Opis, Dozv_Def) VALUES (p_operacija, NULLIF(p_opis, ''), p_dozv_def)
  ON DUPLICATE KEY UPDATE Opis = IFNULL(VALUES(Opis), Opis), Dozv_Def = VALUES(Dozv_Def);
END$$

-- Rights of a user's groups per org unit (Sifra_Oe) or company (Sifra_Firma).
CREATE PROCEDURE pl_KorOrgTip (IN p_Sifra_Kor INT)
SQL SECURITY DEFINER
BEGIN
  DECLARE v_Grupi TEXT DEFAULT GrupiNaKorisnik(IFNULL(
    (SELECT k.ImeKor FROM Korisnici k WHERE k.Sifra_Kor = p_Sifra_Kor), SUBSTRING_INDEX(USER(), '@', 1)));

  SELECT p.Sifra_Oe, p.Sifra_Firma, p.Gener_Moze, p.Vnes, p.Izmena, p.Brisenje, p.Pregled
  FROM PrivOrgTip p
  WHERE FIND_IN_SET(p.Sifra_GrKor, v_Grupi);
END$$

DELIMITER ;
