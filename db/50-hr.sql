-- HR records and HR reports (Vnes and Izvestai menus, Kadrovo): medical examinations, trainings with their
-- attendees, employment decisions (a confirmed decision moves the employee to its new unit, position,
-- programme, status, agreed gross pay or contract; deleting the latest one moves the employee back),
-- family members with the ZO-1 form, equipment handed over, evaluations, staffing needs, annual leave,
-- the dossier and the HR reports (the salary certificate pl_Potvrda is in 40-reports.sql). See
-- 01-tables.sql for the convention.

DELIMITER $$

-- ---------------------------------------------------------------- helpers
-- 1 when the list is NULL or holds the value. The report forms send checked codes as "3, 7" or
-- "'A', 'B'".
CREATE FUNCTION hr_VoLista (p_Vred VARCHAR(100), p_Lista TEXT) RETURNS TINYINT DETERMINISTIC
RETURN p_Lista IS NULL OR TRIM(p_Lista) = ''
    OR FIND_IN_SET(TRIM(p_Vred), REPLACE(REPLACE(p_Lista, '''', ''), ' ', '')) > 0$$

-- A date typed as text (dd.mm.yyyy, yyyy-mm-dd or dd/mm/yyyy); '' and other text give NULL.
CREATE FUNCTION hr_Datum (p_Tekst VARCHAR(30)) RETURNS DATETIME DETERMINISTIC
RETURN COALESCE(STR_TO_DATE(NULLIF(TRIM(p_Tekst), ''), '%d.%m.%Y'), STR_TO_DATE(NULLIF(TRIM(p_Tekst), ''), '%Y-%m-%d'),
                STR_TO_DATE(NULLIF(TRIM(p_Tekst), ''), '%d/%m/%Y'))$$

-- Months of service of an employee up to a day: the service brought in (Staz_Vk, in years or in
-- months by KonfPL stazvomeseci) and the service periods up to that day.
CREATE FUNCTION hr_MeseciStaz (p_Sif_Rabot INT, p_Den DATE) RETURNS INT
READS SQL DATA
RETURN IFNULL((SELECT IFNULL(r.Staz_Vk, 0) * IF((SELECT k.stazvomeseci FROM KonfPL k LIMIT 1) = 'D', 1, 12)
                 FROM Rabotnik r WHERE r.Sifra_Rab = p_Sif_Rabot), 0)
     + IFNULL((SELECT SUM(TIMESTAMPDIFF(MONTH, s.DatumOd, LEAST(IFNULL(s.DatumDo, p_Den), p_Den)))
                 FROM Staz s WHERE s.Sifra_Rab = p_Sif_Rabot AND s.DatumOd <= p_Den), 0)$$

-- ---------------------------------------------------------------- medical examinations (BazaZdravPreglVrab)
-- The key is the employee and the day of the examination.
CREATE PROCEDURE pl_PodigniZdravPreglVrab (IN p_Sif_Rabot VARCHAR(10), IN p_Datum DATETIME)
BEGIN
  SELECT Sif_Rabot, Datum, Tip_Pregl, Sifra_Kup, Rezultat_Opis, Rezultat_Tip, Zaklucok
  FROM ZdravPreglVrab WHERE Sif_Rabot = p_Sif_Rabot AND Datum = DATE(p_Datum);
END$$

CREATE PROCEDURE pl_ZacuvajZdravPreglVrab (IN p_Sif_Rabot VARCHAR(10), IN p_Datum DATETIME, IN p_Tip_Pregl CHAR(1),
  IN p_Sifra_Kup VARCHAR(10), IN p_Rezultat_Opis VARCHAR(255), IN p_Rezultat_Tip CHAR(1), IN p_Zaklucok VARCHAR(255))
BEGIN
  INSERT INTO ZdravPreglVrab (Sif_Rabot, Datum, Tip_Pregl, Sifra_Kup, Rezultat_Opis, Rezultat_Tip, Zaklucok)
  VALUES (p_Sif_Rabot, DATE(p_Datum), p_Tip_Pregl, NULLIF(p_Sifra_Kup, ''), p_Rezultat_Opis, p_Rezultat_Tip, p_Zaklucok);
END$$

CREATE PROCEDURE pl_IzmeniZdravPreglVrab (IN p_Sif_Rabot VARCHAR(10), IN p_Datum DATETIME, IN p_Tip_Pregl CHAR(1),
  IN p_Sifra_Kup VARCHAR(10), IN p_Rezultat_Opis VARCHAR(255), IN p_Rezultat_Tip CHAR(1), IN p_Zaklucok VARCHAR(255))
BEGIN
  UPDATE ZdravPreglVrab SET Tip_Pregl = p_Tip_Pregl, Sifra_Kup = NULLIF(p_Sifra_Kup, ''), Rezultat_Opis = p_Rezultat_Opis,
    Rezultat_Tip = p_Rezultat_Tip, Zaklucok = p_Zaklucok
  WHERE Sif_Rabot = p_Sif_Rabot AND Datum = DATE(p_Datum);
END$$

CREATE PROCEDURE pl_BrisiZdravPreglVrab (IN p_Sif_Rabot VARCHAR(10), IN p_Datum DATETIME)
BEGIN
  DELETE FROM ZdravPreglVrab WHERE Sif_Rabot = p_Sif_Rabot AND Datum = DATE(p_Datum);
END$$

-- ---------------------------------------------------------------- trainings (BazaObukiVrab)
CREATE PROCEDURE pl_PodigniObukiVrab (IN p_Sif_Obuka INT)
BEGIN
  SELECT o.Sif_Obuka, o.Ime_Obuka, o.Tip_Obuka, o.Datum_Od, o.Datum_Do, o.Vrsel_Obuka, o.Opis, o.Mesto, o.EksInt,
         o.Sif_TipObuka, IFNULL(t.Ime_TipObuka, '') AS Ime_TipObuka
  FROM ObukiVrab o LEFT JOIN TipObuki t ON t.Sif_TipObuka = o.Sif_TipObuka
  WHERE o.Sif_Obuka = p_Sif_Obuka;
END$$

CREATE PROCEDURE pl_ZacuvajObukiVrab (IN p_Sif_Obuka INT, IN p_Ime_Obuka VARCHAR(60), IN p_Tip_Obuka CHAR(1),
  IN p_Datum_Od DATETIME, IN p_Datum_Do DATETIME, IN p_Vrsel_Obuka VARCHAR(60), IN p_Opis VARCHAR(255),
  IN p_Mesto VARCHAR(60), IN p_EksInt CHAR(1), IN p_Sif_TipObuka VARCHAR(10))
BEGIN
  INSERT INTO ObukiVrab (Sif_Obuka, Ime_Obuka, Tip_Obuka, Datum_Od, Datum_Do, Vrsel_Obuka, Opis, Mesto, EksInt, Sif_TipObuka)
  VALUES (p_Sif_Obuka, p_Ime_Obuka, p_Tip_Obuka, DATE(p_Datum_Od), DATE(p_Datum_Do), p_Vrsel_Obuka, p_Opis, p_Mesto,
          p_EksInt, NULLIF(p_Sif_TipObuka, ''));
END$$

CREATE PROCEDURE pl_IzmeniObukiVrab (IN p_Sif_Obuka INT, IN p_Ime_Obuka VARCHAR(60), IN p_Tip_Obuka CHAR(1),
  IN p_Datum_Od DATETIME, IN p_Datum_Do DATETIME, IN p_Vrsel_Obuka VARCHAR(60), IN p_Opis VARCHAR(255),
  IN p_Mesto VARCHAR(60), IN p_EksInt CHAR(1), IN p_Sif_TipObuka VARCHAR(10))
BEGIN
  UPDATE ObukiVrab SET Ime_Obuka = p_Ime_Obuka, Tip_Obuka = p_Tip_Obuka, Datum_Od = DATE(p_Datum_Od),
    Datum_Do = DATE(p_Datum_Do), Vrsel_Obuka = p_Vrsel_Obuka, Opis = p_Opis, Mesto = p_Mesto, EksInt = p_EksInt,
    Sif_TipObuka = NULLIF(p_Sif_TipObuka, '')
  WHERE Sif_Obuka = p_Sif_Obuka;
END$$

-- The attendees are deleted first (pl_BrisiObukiVrabSta), then the training.
CREATE PROCEDURE pl_BrisiObukiVrab (IN p_Sif_Obuka INT)
BEGIN
  DELETE FROM ObukiVrab WHERE Sif_Obuka = p_Sif_Obuka;
END$$

CREATE PROCEDURE pl_PodigniObukiVrabSta (IN p_Sif_Obuka INT)
BEGIN
  SELECT s.Sif_Rabot, IFNULL(r.ImeRab, '') AS ImeRab, s.Ocena, s.Komentar
  FROM ObukiVrabSta s LEFT JOIN Rabotnik r ON r.Sifra_Rab = s.Sif_Rabot
  WHERE s.Sif_Obuka = p_Sif_Obuka ORDER BY s.Sif_Rabot;
END$$

CREATE PROCEDURE pl_ZacuvajObukaVrabSta (IN p_Sif_Rabot VARCHAR(10), IN p_Ocena VARCHAR(20), IN p_Komentar VARCHAR(255),
  IN p_Sif_Obuka INT)
BEGIN
  INSERT INTO ObukiVrabSta (Sif_Obuka, Sif_Rabot, Ocena, Komentar) VALUES (p_Sif_Obuka, p_Sif_Rabot, p_Ocena, p_Komentar);
END$$

CREATE PROCEDURE pl_BrisiObukiVrabSta (IN p_Sif_Obuka INT)
BEGIN
  DELETE FROM ObukiVrabSta WHERE Sif_Obuka = p_Sif_Obuka;
END$$

-- ---------------------------------------------------------------- employment decisions (BazaResenijaVrab)
-- The decision's type (TipResenijaVrab.Tip) says what it changes on the employee: E the unit, R the
-- position, P the programme, S the status of the position, B the agreed gross pay (old -> new
-- columns) and G the contract number. p_Vrati = 1 puts the old values back.
CREATE PROCEDURE hr_PrimeniResenie (IN p_Broj_Resenie INT, IN p_Vrati TINYINT)
BEGIN
  UPDATE Rabotnik r
    JOIN ResenijaVrab v ON v.Sif_Rabot = r.Sifra_Rab
    JOIN TipResenijaVrab t ON t.Sif_TipResVrab = v.Sif_TipResVrab
  SET r.Sifra_Oe = IF(t.Tip = 'E' AND v.Sifra_OeNov IS NOT NULL, IF(p_Vrati, v.Sifra_Oe, v.Sifra_OeNov), r.Sifra_Oe),
      r.Sif_RabMesto = IF(t.Tip = 'R' AND v.Sif_RabMestoNov IS NOT NULL, IF(p_Vrati, v.Sif_RabMesto, v.Sif_RabMestoNov), r.Sif_RabMesto),
      r.Sif_Progr = IF(t.Tip = 'P' AND v.Sif_ProgrNov IS NOT NULL, IF(p_Vrati, v.Sif_Progr, v.Sif_ProgrNov), r.Sif_Progr),
      r.Sif_StsRabMesto = IF(t.Tip = 'S' AND v.Sif_StsRabMesNov IS NOT NULL, IF(p_Vrati, v.Sif_StsRabMesto, v.Sif_StsRabMesNov), r.Sif_StsRabMesto),
      r.Dog_brutoplata = IF(t.Tip = 'B' AND v.Dog_brutoplatanov IS NOT NULL, IF(p_Vrati, v.Dog_brutoplata, v.Dog_brutoplatanov), r.Dog_brutoplata),
      r.Br_Dogovor_Rab = IF(t.Tip = 'G' AND v.Broj_Dogovor IS NOT NULL AND NOT p_Vrati, v.Broj_Dogovor, r.Br_Dogovor_Rab),
      r.DatumIzmenet = NOW()
  WHERE v.Broj_Resenie = p_Broj_Resenie;
END$$

CREATE PROCEDURE pl_PodigniResenijaVrab (IN p_Broj_Resenie INT)
BEGIN
  SELECT v.Broj_Resenie, v.Datum, v.Sif_Rabot, v.Sif_TipResVrab, IFNULL(t.Ime_TipResVrab, '') AS Ime_TipResVrab,
         v.File_Resenie, v.Sif_RabMesto, v.Sifra_Oe, v.Sif_Progr, v.Sif_StsRabMesto, v.Dog_brutoplata, v.Datum_Od,
         v.Datum_Do, v.Za_Godina, v.Zabeleska, v.Sifra_OeNov, v.Sif_RabMestoNov, v.Sif_ProgrNov, v.Dog_brutoplatanov,
         v.Broj_Dogovor, v.Sif_StsRabMesNov,
         IFNULL(m.Ime_RabMesto, '') AS Ime_RabMesto, IFNULL(o.ImeOrg, '') AS ImeOrg, IFNULL(p.Ime_Progr, '') AS Ime_Progr
  FROM ResenijaVrab v
    LEFT JOIN TipResenijaVrab t ON t.Sif_TipResVrab = v.Sif_TipResVrab
    LEFT JOIN RabMesta m ON m.Sif_RabMesto = v.Sif_RabMestoNov
    LEFT JOIN OrgEd o ON o.Sifra_Oe = v.Sifra_OeNov
    LEFT JOIN Programi p ON p.Sif_Progr = v.Sif_ProgrNov
  WHERE v.Broj_Resenie = p_Broj_Resenie;
END$$

CREATE PROCEDURE pl_IzmeniResenijaVrab (IN p_Broj_Resenie INT, IN p_Datum DATETIME, IN p_Sif_Rabot VARCHAR(10),
  IN p_Sif_TipResVrab VARCHAR(10), IN p_File_Resenie VARCHAR(255), IN p_Sif_RabMesto VARCHAR(10), IN p_Sifra_Oe VARCHAR(10),
  IN p_Sif_Progr VARCHAR(11), IN p_Sif_StsRabMesto VARCHAR(10), IN p_Dog_brutoplata DECIMAL(18,2), IN p_Datum_Od DATETIME,
  IN p_Datum_Do DATETIME, IN p_Za_Godina VARCHAR(4), IN p_Zabeleska VARCHAR(255), IN p_Sifra_OeNov VARCHAR(10),
  IN p_Sif_RabMestoNov VARCHAR(10), IN p_Sif_ProgrNov VARCHAR(11), IN p_Dog_brutoplatanov DECIMAL(18,2),
  IN p_Broj_Dogovor VARCHAR(30), IN p_Sif_StsRabMesNov VARCHAR(10))
BEGIN
  UPDATE ResenijaVrab SET Datum = p_Datum, Sif_Rabot = NULLIF(p_Sif_Rabot, ''), Sif_TipResVrab = NULLIF(p_Sif_TipResVrab, ''),
    File_Resenie = p_File_Resenie, Sif_RabMesto = NULLIF(p_Sif_RabMesto, ''), Sifra_Oe = NULLIF(p_Sifra_Oe, ''),
    Sif_Progr = NULLIF(p_Sif_Progr, ''), Sif_StsRabMesto = NULLIF(p_Sif_StsRabMesto, ''), Dog_brutoplata = p_Dog_brutoplata,
    Datum_Od = p_Datum_Od, Datum_Do = IF(p_Datum_Do <= '1900-01-01', NULL, p_Datum_Do), Za_Godina = NULLIF(p_Za_Godina, ''),
    Zabeleska = p_Zabeleska, Sifra_OeNov = NULLIF(p_Sifra_OeNov, ''), Sif_RabMestoNov = NULLIF(p_Sif_RabMestoNov, ''),
    Sif_ProgrNov = NULLIF(p_Sif_ProgrNov, ''), Dog_brutoplatanov = p_Dog_brutoplatanov, Broj_Dogovor = p_Broj_Dogovor,
    Sif_StsRabMesNov = NULLIF(p_Sif_StsRabMesNov, '')
  WHERE Broj_Resenie = p_Broj_Resenie;
  CALL hr_PrimeniResenie(p_Broj_Resenie, 0);
END$$

CREATE PROCEDURE pl_ZacuvajResenijaVrab (IN p_Broj_Resenie INT, IN p_Datum DATETIME, IN p_Sif_Rabot VARCHAR(10),
  IN p_Sif_TipResVrab VARCHAR(10), IN p_File_Resenie VARCHAR(255), IN p_Sif_RabMesto VARCHAR(10), IN p_Sifra_Oe VARCHAR(10),
  IN p_Sif_Progr VARCHAR(11), IN p_Sif_StsRabMesto VARCHAR(10), IN p_Dog_brutoplata DECIMAL(18,2), IN p_Datum_Od DATETIME,
  IN p_Datum_Do DATETIME, IN p_Za_Godina VARCHAR(4), IN p_Zabeleska VARCHAR(255), IN p_Sifra_OeNov VARCHAR(10),
  IN p_Sif_RabMestoNov VARCHAR(10), IN p_Sif_ProgrNov VARCHAR(11), IN p_Dog_brutoplatanov DECIMAL(18,2),
  IN p_Broj_Dogovor VARCHAR(30), IN p_Sif_StsRabMesNov VARCHAR(10))
BEGIN
  INSERT INTO ResenijaVrab (Broj_Resenie) VALUES (p_Broj_Resenie);
  CALL pl_IzmeniResenijaVrab(p_Broj_Resenie, p_Datum, p_Sif_Rabot, p_Sif_TipResVrab, p_File_Resenie, p_Sif_RabMesto,
    p_Sifra_Oe, p_Sif_Progr, p_Sif_StsRabMesto, p_Dog_brutoplata, p_Datum_Od, p_Datum_Do, p_Za_Godina, p_Zabeleska,
    p_Sifra_OeNov, p_Sif_RabMestoNov, p_Sif_ProgrNov, p_Dog_brutoplatanov, p_Broj_Dogovor, p_Sif_StsRabMesNov);
END$$

CREATE PROCEDURE pl_BrisiResenijaVrab (IN p_Broj_Resenie INT)
BEGIN
  CALL hr_PrimeniResenie(p_Broj_Resenie, 1);
  DELETE FROM ResenijaVrab WHERE Broj_Resenie = p_Broj_Resenie;
END$$

-- The latest decision of an employee of a type: only it may be confirmed again or deleted.
CREATE PROCEDURE pl_ProveriResenijaVrab (IN p_Sif_Rabot INT, IN p_Sif_TipResVrab INT)
BEGIN
  SELECT Broj_Resenie FROM ResenijaVrab WHERE Sif_Rabot = p_Sif_Rabot AND Sif_TipResVrab = p_Sif_TipResVrab
  ORDER BY Broj_Resenie DESC LIMIT 1;
END$$

-- ---------------------------------------------------------------- family members (BazaClenSemejstvo)
-- The registration dates are typed as text in the grid and read back as dd.mm.yyyy.
CREATE PROCEDURE pl_PodigniClenSemejstvo (IN p_Sif_Rabot VARCHAR(10))
BEGIN
  SELECT Sif_Rabot, RbrClen, Ime_Clen, Mat_Br, Pol, Srodstvo, Datum_Rag, Osiguran,
         IFNULL(DATE_FORMAT(DatumPrijava, '%d.%m.%Y'), '') AS DatumPrijava,
         IFNULL(DATE_FORMAT(DatumOdjava, '%d.%m.%Y'), '') AS DatumOdjava
  FROM ClenSemejstvo WHERE Sif_Rabot = p_Sif_Rabot ORDER BY RbrClen;
END$$

CREATE PROCEDURE pl_ZacuvajClenSemejstvo (IN p_Sif_Rabot VARCHAR(10), IN p_RbrClen INT, IN p_Ime_Clen VARCHAR(60),
  IN p_Mat_Br VARCHAR(13), IN p_Pol CHAR(1), IN p_Srodstvo VARCHAR(30), IN p_Datum_rag DATETIME, IN p_Osiguran CHAR(1),
  IN p_DatumPrijava VARCHAR(30), IN p_DatumOdjava VARCHAR(30))
BEGIN
  INSERT INTO ClenSemejstvo (Sif_Rabot, RbrClen, Ime_Clen, Mat_Br, Pol, Srodstvo, Datum_Rag, Osiguran, DatumPrijava, DatumOdjava)
  VALUES (p_Sif_Rabot, p_RbrClen, p_Ime_Clen, p_Mat_Br, p_Pol, p_Srodstvo, IF(p_Datum_rag <= '1900-01-01', NULL, p_Datum_rag),
          p_Osiguran, hr_Datum(p_DatumPrijava), hr_Datum(p_DatumOdjava));
END$$

CREATE PROCEDURE pl_BrisiClenSemejstvo (IN p_Sif_Rabot VARCHAR(10))
BEGIN
  DELETE FROM ClenSemejstvo WHERE Sif_Rabot = p_Sif_Rabot;
END$$

-- ZO-1 (health insurance registration / deregistration): the firm, the employee and one row per
-- family member (one row without a member when there is none).
CREATE PROCEDURE pl_PrijavaOdjavaFZO (IN p_Sifra_Rab INT)
BEGIN
  SELECT IFNULL(f.Reg_Br, '') AS Reg_Br, IFNULL(f.Dejnost, '') AS Dejnost, IFNULL(f.Mat_Br, '') AS Mat_br,
         IFNULL(f.ImeFirma, '') AS ImeFirma, TRIM(CONCAT(IFNULL(f.Adresa, ''), ' ', IFNULL(f.Broj, ''))) AS Adresa,
         IFNULL(f.Danocen, '') AS Danocen, IFNULL(f.Smetka, '') AS Smetka, IFNULL(r.Br_ZdrLeg, '') AS Br_ZdrLeg,
         IFNULL(r.Mat_Br, '') AS MatBr, r.ImeRab, IFNULL(r.MestoRag, '') AS MastoReg, IFNULL(r.Adresa, '') AS AdresaR,
         IFNULL(r.Adresa2, '') AS Adresa2, IFNULL(CAST(c.RbrClen AS CHAR), '') AS RbrClen, IFNULL(c.Ime_Clen, '') AS Ime_Clen,
         IFNULL(c.Mat_Br, '') AS Mat_brC, IFNULL(o.Ime_Opstina, '') AS OpstinaZivee, IFNULL(r.email_adr, '') AS `E-mail`,
         IFNULL(f.Mesto, '') AS Mesto, IFNULL(s.Ime_StrSprema, '') AS Ime_StrSprema, IFNULL(c.Srodstvo, '') AS Srodstvo,
         IFNULL(DATE_FORMAT(c.DatumPrijava, '%d.%m.%Y'), '') AS DatumPrijava,
         IFNULL(DATE_FORMAT(c.DatumOdjava, '%d.%m.%Y'), '') AS DatumOdjava
  FROM Rabotnik r
    LEFT JOIN Firmi f ON f.Sifra_Firma = r.Sifra_Firma
    LEFT JOIN Opstini o ON o.Sif_Opstina = r.Sif_Opst_Zivee
    LEFT JOIN StrSprema s ON s.Sif_StrSprema = r.Sif_StrSprema
    LEFT JOIN ClenSemejstvo c ON c.Sif_Rabot = r.Sifra_Rab
  WHERE p_Sifra_Rab IS NULL OR r.Sifra_Rab = p_Sifra_Rab
  ORDER BY r.Sifra_Rab, c.RbrClen;
END$$

-- ---------------------------------------------------------------- equipment handed over (BazaRabZadolzOprema)
CREATE PROCEDURE pl_PodigniRabZadolzOprema (IN p_Sif_Rabot INT, IN p_DatumPredavanje DATETIME)
BEGIN
  SELECT z.Sif_Rabot, z.DatumPredavanje, z.Sif_Oprema, IFNULL(o.Ime, '') AS Ime, z.Kolicina, z.Broj, z.Cena, z.DatumProcenka
  FROM RabZadolzOprema z LEFT JOIN Oprema o ON o.Sif_Oprema = z.Sif_Oprema
  WHERE z.Sif_Rabot = p_Sif_Rabot AND z.DatumPredavanje = DATE(p_DatumPredavanje)
  ORDER BY z.Sif_Oprema;
END$$

CREATE PROCEDURE pl_ZacuvajRabZadolzOprema (IN p_Sif_Oprema VARCHAR(6), IN p_Kolicina DECIMAL(18,4), IN p_Broj VARCHAR(30),
  IN p_Cena DECIMAL(18,2), IN p_DatumProcenka DATETIME, IN p_Sif_Rabot INT, IN p_DatumPredavanje DATETIME)
BEGIN
  INSERT INTO RabZadolzOprema (Sif_Rabot, DatumPredavanje, Sif_Oprema, Kolicina, Broj, Cena, DatumProcenka)
  VALUES (p_Sif_Rabot, DATE(p_DatumPredavanje), p_Sif_Oprema, p_Kolicina, p_Broj, p_Cena,
          IF(p_DatumProcenka <= '1900-01-01', NULL, DATE(p_DatumProcenka)));
END$$

CREATE PROCEDURE pl_BrisiRabZadolzOprema (IN p_Sif_Rabot INT, IN p_DatumPredavanje DATETIME)
BEGIN
  DELETE FROM RabZadolzOprema WHERE Sif_Rabot = p_Sif_Rabot AND DatumPredavanje = DATE(p_DatumPredavanje);
END$$

-- ---------------------------------------------------------------- evaluations (BazaEvalRabot)
CREATE PROCEDURE pl_PodigniEvalRabot (IN p_Sif_Rabot INT, IN p_Datum_Eval DATETIME)
BEGIN
  SELECT e.Sif_Rabot, e.Datum_Eval, e.Sif_KritEval, IFNULL(k.ImeKritEval, '') AS ImeKritEval, e.OcenaC, e.OcenaN, e.Ocenuvac
  FROM EvalRabot e LEFT JOIN KritEvalRab k ON k.Sif_KritEval = e.Sif_KritEval
  WHERE e.Sif_Rabot = p_Sif_Rabot AND e.Datum_Eval = DATE(p_Datum_Eval)
  ORDER BY e.Sif_KritEval;
END$$

CREATE PROCEDURE pl_ZacuvajEvalRabot (IN p_Sif_KritEval VARCHAR(10), IN p_OcenaN DECIMAL(18,4), IN p_OcenaC VARCHAR(100),
  IN p_Ocenuvac VARCHAR(60), IN p_Sif_Rabot INT, IN p_Datum_Eval DATETIME)
BEGIN
  INSERT INTO EvalRabot (Sif_Rabot, Datum_Eval, Sif_KritEval, OcenaN, OcenaC, Ocenuvac)
  VALUES (p_Sif_Rabot, DATE(p_Datum_Eval), p_Sif_KritEval, p_OcenaN, NULLIF(p_OcenaC, ''), p_Ocenuvac);
END$$

CREATE PROCEDURE pl_BrisiEvalRabot (IN p_Sif_Rabot INT, IN p_Datum_Eval DATETIME)
BEGIN
  DELETE FROM EvalRabot WHERE Sif_Rabot = p_Sif_Rabot AND Datum_Eval = DATE(p_Datum_Eval);
END$$

-- ---------------------------------------------------------------- staffing needs (BazaEvPotRabot; load and delete by pl_*Matic)
CREATE PROCEDURE pl_IzmeniEvPotRabot (IN p_Broj_Ev INT, IN p_Datum DATETIME, IN p_Broj_Rabot INT, IN p_Opis VARCHAR(255),
  IN p_Sts_Pripravnik CHAR(1), IN p_Sif_StsRabMesto VARCHAR(10), IN p_Sif_Obraz VARCHAR(10), IN p_Sif_StrSprema VARCHAR(10),
  IN p_Str_Sposob VARCHAR(100), IN p_Poseb_Zn VARCHAR(255), IN p_Status CHAR(1), IN p_Sif_Zanim VARCHAR(20),
  IN p_Opis_Zanim VARCHAR(255), IN p_Rab_Iskustvo INT, IN p_Sifra_Firma VARCHAR(10), IN p_Sif_RabMesto VARCHAR(10))
BEGIN
  UPDATE EvPotRabot SET Datum = DATE(p_Datum), Broj_Rabot = p_Broj_Rabot, Opis = p_Opis, Sts_Pripravnik = p_Sts_Pripravnik,
    Sif_StsRabMesto = NULLIF(p_Sif_StsRabMesto, ''), Sif_Obraz = NULLIF(p_Sif_Obraz, ''),
    Sif_StrSprema = NULLIF(p_Sif_StrSprema, ''), Str_Sposob = p_Str_Sposob, Poseb_Zn = p_Poseb_Zn, Status = p_Status,
    Sif_Zanim = p_Sif_Zanim, Opis_Zanim = p_Opis_Zanim, Rab_Iskustvo = p_Rab_Iskustvo,
    Sifra_Firma = NULLIF(p_Sifra_Firma, ''), Sif_RabMesto = NULLIF(p_Sif_RabMesto, '')
  WHERE Broj_Ev = p_Broj_Ev;
END$$

CREATE PROCEDURE pl_ZacuvajEvPotRabot (IN p_Broj_Ev INT, IN p_Datum DATETIME, IN p_Broj_Rabot INT, IN p_Opis VARCHAR(255),
  IN p_Sts_Pripravnik CHAR(1), IN p_Sif_StsRabMesto VARCHAR(10), IN p_Sif_Obraz VARCHAR(10), IN p_Sif_StrSprema VARCHAR(10),
  IN p_Str_Sposob VARCHAR(100), IN p_Poseb_Zn VARCHAR(255), IN p_Status CHAR(1), IN p_Sif_Zanim VARCHAR(20),
  IN p_Opis_Zanim VARCHAR(255), IN p_Rab_Iskustvo INT, IN p_Sifra_Firma VARCHAR(10), IN p_Sif_RabMesto VARCHAR(10))
BEGIN
  INSERT INTO EvPotRabot (Broj_Ev) VALUES (p_Broj_Ev);
  CALL pl_IzmeniEvPotRabot(p_Broj_Ev, p_Datum, p_Broj_Rabot, p_Opis, p_Sts_Pripravnik, p_Sif_StsRabMesto, p_Sif_Obraz,
    p_Sif_StrSprema, p_Str_Sposob, p_Poseb_Zn, p_Status, p_Sif_Zanim, p_Opis_Zanim, p_Rab_Iskustvo, p_Sifra_Firma,
    p_Sif_RabMesto);
END$$

-- ---------------------------------------------------------------- annual leave (BazaGodOdmor)
-- Days due for an employee and year (header, ID) and the periods taken, with their working days
-- counted from the work calendar by the mask.
CREATE PROCEDURE pl_PodigniGodOdmor (IN p_Sif_Rabot VARCHAR(10), IN p_Godina VARCHAR(4))
BEGIN
  SELECT Sif_Rabot AS Sifra_Rab, Godina, ID, Sleduva FROM GodOdmor WHERE Sif_Rabot = p_Sif_Rabot AND Godina = p_Godina;
END$$

CREATE PROCEDURE pl_ZacuvajGodOdmor (IN p_Sif_Rabot VARCHAR(10), IN p_Godina VARCHAR(4), IN p_Sleduva INT, OUT p_ID INT)
BEGIN
  INSERT INTO GodOdmor (Sif_Rabot, Godina, Sleduva) VALUES (p_Sif_Rabot, p_Godina, p_Sleduva);
  SET p_ID = LAST_INSERT_ID();
END$$

CREATE PROCEDURE pl_IzmeniGodOdmor (IN p_Sif_Rabot VARCHAR(10), IN p_Godina VARCHAR(4), IN p_Sleduva INT)
BEGIN
  UPDATE GodOdmor SET Sleduva = p_Sleduva WHERE Sif_Rabot = p_Sif_Rabot AND Godina = p_Godina;
END$$

CREATE PROCEDURE pl_BrisiGodOdmor (IN p_ID INT)
BEGIN
  DELETE FROM GodOdmor WHERE ID = p_ID;
END$$

CREATE PROCEDURE pl_PodigniGodOdmorS (IN p_ID INT)
BEGIN
  SELECT DatumOd, DatumDo, Iskoristeno, DelOdOdmor, Zabeleska FROM GodOdmorS WHERE ID = p_ID ORDER BY DatumOd;
END$$

CREATE PROCEDURE pl_ZacuvajGodOdmorS (IN p_DatumOd DATETIME, IN p_DatumDo DATETIME, IN p_Iskoristeno INT, IN p_DelOdOdmor INT,
  IN p_Zabeleska VARCHAR(255), IN p_ID INT)
BEGIN
  INSERT INTO GodOdmorS (ID, DatumOd, DatumDo, Iskoristeno, DelOdOdmor, Zabeleska)
  VALUES (p_ID, DATE(p_DatumOd), DATE(p_DatumDo), p_Iskoristeno, p_DelOdOdmor, p_Zabeleska);
END$$

CREATE PROCEDURE pl_BrisiGodOdmorS (IN p_ID INT)
BEGIN
  DELETE FROM GodOdmorS WHERE ID = p_ID;
END$$

-- ---------------------------------------------------------------- HR reports
-- The employee's dossier: one row per event in the period: service periods (unless @BezStaz),
-- decisions, trainings, medical examinations, evaluations (unless @BezEval), equipment, annual
-- leave and, with @RabVreme, the hours of each calculated month; by date, or by kind with @Podredi
-- not set.
CREATE PROCEDURE pl_DosieVraboten (IN p_Sif_rabot VARCHAR(10), IN p_DatumOd DATETIME, IN p_DatumDo DATETIME,
  IN p_RabVreme CHAR(1), IN p_BezEval CHAR(1), IN p_Podredi CHAR(1), IN p_BezStaz CHAR(1))
BEGIN
  DECLARE v_Od DATE DEFAULT DATE(IFNULL(p_DatumOd, '1900-01-01'));
  DECLARE v_Do DATE DEFAULT DATE(IFNULL(p_DatumDo, '2999-12-31'));
  SELECT d.Sif_rabot, r.ImeRab, d.Datum, d.Opis, d.Podatoci FROM (
    SELECT s.Sifra_Rab AS Sif_rabot, s.DatumOd AS Datum, 'Staz' AS Opis,
           CONCAT('do ', IFNULL(DATE_FORMAT(s.DatumDo, '%d.%m.%Y'), '...'), IF(s.Staz_DrFirma = 'D', ' (druga firma)', ''),
                  IFNULL(CONCAT(' ', s.Zabeleska), '')) AS Podatoci, 1 AS Vid
      FROM Staz s WHERE IFNULL(p_BezStaz, 'N') <> 'D' AND s.DatumOd <= v_Do AND IFNULL(s.DatumDo, v_Do) >= v_Od
    UNION ALL
    SELECT v.Sif_Rabot, v.Datum, IFNULL(t.Ime_TipResVrab, 'Resenie'),
           CONCAT('br. ', v.Broj_Resenie, IFNULL(CONCAT(' od ', DATE_FORMAT(v.Datum_Od, '%d.%m.%Y')), ''),
                  IFNULL(CONCAT(' do ', DATE_FORMAT(v.Datum_Do, '%d.%m.%Y')), ''), IFNULL(CONCAT(' ', v.Zabeleska), '')), 2
      FROM ResenijaVrab v LEFT JOIN TipResenijaVrab t ON t.Sif_TipResVrab = v.Sif_TipResVrab
      WHERE v.Datum BETWEEN v_Od AND v_Do
    UNION ALL
    SELECT s.Sif_Rabot, o.Datum_Od, 'Obuka', CONCAT(o.Ime_Obuka, IFNULL(CONCAT(', ocena ', s.Ocena), '')), 3
      FROM ObukiVrabSta s JOIN ObukiVrab o ON o.Sif_Obuka = s.Sif_Obuka WHERE o.Datum_Od BETWEEN v_Od AND v_Do
    UNION ALL
    SELECT z.Sif_Rabot, z.Datum, 'Zdravstven pregled', CONCAT_WS(', ', z.Rezultat_Opis, z.Zaklucok), 4
      FROM ZdravPreglVrab z WHERE z.Datum BETWEEN v_Od AND v_Do
    UNION ALL
    SELECT e.Sif_Rabot, e.Datum_Eval, 'Evaluacija',
           CONCAT(IFNULL(k.ImeKritEval, e.Sif_KritEval), ': ', IFNULL(e.OcenaC, FORMAT(e.OcenaN, 2)), IFNULL(CONCAT(' (', e.Ocenuvac, ')'), '')), 5
      FROM EvalRabot e LEFT JOIN KritEvalRab k ON k.Sif_KritEval = e.Sif_KritEval
      WHERE IFNULL(p_BezEval, 'N') <> 'D' AND e.Datum_Eval BETWEEN v_Od AND v_Do
    UNION ALL
    SELECT z.Sif_Rabot, z.DatumPredavanje, 'Oprema', CONCAT(IFNULL(o.Ime, z.Sif_Oprema), ' ', FORMAT(z.Kolicina, 2)), 6
      FROM RabZadolzOprema z LEFT JOIN Oprema o ON o.Sif_Oprema = z.Sif_Oprema WHERE z.DatumPredavanje BETWEEN v_Od AND v_Do
    UNION ALL
    SELECT g.Sif_Rabot, s.DatumOd, 'Godisen odmor',
           CONCAT('do ', DATE_FORMAT(s.DatumDo, '%d.%m.%Y'), ', ', s.Iskoristeno, ' rabotni dena za ', g.Godina), 7
      FROM GodOdmorS s JOIN GodOdmor g ON g.ID = s.ID WHERE s.DatumOd BETWEEN v_Od AND v_Do
    UNION ALL
    SELECT p.Sif_Rabot, PrvDenMesec(p.GodMes), 'Rabotno vreme',
           CONCAT(IFNULL(p.R_Sati, 0), ' sati rabota, ', IFNULL(p.B_Sati, 0), ' sati boleduvanje'), 8
      FROM Pres_mak p WHERE p_RabVreme = 'D' AND p.Sif_Zadr = 0 AND PrvDenMesec(p.GodMes) BETWEEN v_Od AND v_Do
  ) d JOIN Rabotnik r ON r.Sifra_Rab = d.Sif_rabot
  WHERE NULLIF(p_Sif_rabot, '') IS NULL OR d.Sif_rabot = p_Sif_rabot
  ORDER BY d.Sif_rabot, IF(p_Podredi = 'D', 0, d.Vid), d.Datum;
END$$

-- Staff overview: every column the form offers in pl_Kadrovo.xml, for the employees that pass the
-- checked filters (lists of codes). @RabOdnos D = in employment today, N = not, S = all (pl_fRabOdnos).
CREATE PROCEDURE pl_Kadrovo (IN p_Firma TEXT, IN p_StrSprema TEXT, IN p_RabMesto TEXT, IN p_Obraz TEXT, IN p_StsRabMesto TEXT,
  IN p_Banka TEXT, IN p_Opstina TEXT, IN p_OrgEd TEXT, IN p_Pol TEXT, IN p_RabOdnos VARCHAR(2), IN p_Danok TEXT,
  IN p_Veroispoved TEXT, IN p_VozDozv TEXT, IN p_Jazici TEXT, IN p_Sifra_rab VARCHAR(10))
BEGIN
  SELECT r.Sifra_Rab, r.ImeRab, r.Sifra_Oe, IFNULL(o.ImeOrg, '') AS ImeORG, IFNULL(m.Ime_RabMesto, IFNULL(r.RabMesto, '')) AS Ime_RabMesto,
         IFNULL(p.Ime_Progr, '') AS Ime_Progr, IFNULL(b.Ime_Obraz, '') AS Ime_Obraz, IFNULL(s.Ime_StrSprema, '') AS Ime_StrSprema,
         IFNULL(t.Ime_StsRabMesto, '') AS Ime_StsRabMesto, r.Mat_Br, r.Adresa, r.Adresa2, r.Telefon_Mob, r.Telefon_Doma, r.Id_Card,
         r.Rab_Smetka, r.Br_ZdrLeg, r.email_adr AS email_Adr, r.DatumRag, r.MestoRag, r.Br_Obleka, r.Br_Cevli, r.Br_Kapa,
         r.Bracen_Sts, r.Krvna_Grupa, r.Pol, r.Vero_Isp, r.Voz_Dozvol, IFNULL(op.Ime_Opstina, '') AS Ime_Opstina,
         IFNULL(g.ImeGrad, '') AS ImeGrad, IFNULL(f.ImeFirma, '') AS ImeFirma, IFNULL(bk.ImeBanka, '') AS ImeBanka
  FROM Rabotnik r
    LEFT JOIN OrgEd o ON o.Sifra_Oe = r.Sifra_Oe
    LEFT JOIN RabMesta m ON m.Sif_RabMesto = r.Sif_RabMesto
    LEFT JOIN Programi p ON p.Sif_Progr = r.Sif_Progr
    LEFT JOIN Obrazovanie b ON b.Sif_Obraz = r.Sif_Obraz
    LEFT JOIN StrSprema s ON s.Sif_StrSprema = r.Sif_StrSprema
    LEFT JOIN StsRabMesto t ON t.Sif_StsRabMesto = r.Sif_StsRabMesto
    LEFT JOIN Opstini op ON op.Sif_Opstina = r.Sif_Opst_Zivee
    LEFT JOIN Grad g ON g.Sifra_Grad = op.Sifra_Grad
    LEFT JOIN Firmi f ON f.Sifra_Firma = r.Sifra_Firma
    LEFT JOIN Banki bk ON bk.Sifra_Ban = r.Sif_Banka
  WHERE hr_VoLista(r.Sifra_Firma, p_Firma) AND hr_VoLista(r.Sif_StrSprema, p_StrSprema)
    AND hr_VoLista(r.Sif_RabMesto, p_RabMesto) AND hr_VoLista(r.Sif_Obraz, p_Obraz)
    AND hr_VoLista(r.Sif_StsRabMesto, p_StsRabMesto) AND hr_VoLista(r.Sif_Banka, p_Banka)
    AND hr_VoLista(r.Sif_Opst_Zivee, p_Opstina) AND hr_VoLista(r.Sifra_Oe, p_OrgEd)
    AND hr_VoLista(IF(r.Pol = '@', 'Z', IFNULL(r.Pol, 'M')), p_Pol) AND hr_VoLista(r.Dali_Danok, p_Danok)
    AND hr_VoLista(r.Vero_Isp, p_Veroispoved)
    AND (NULLIF(p_VozDozv, '') IS NULL OR EXISTS (SELECT 1 FROM (SELECT 'A' AS k UNION SELECT 'B' UNION SELECT 'C' UNION SELECT 'D'
           UNION SELECT 'E') l WHERE hr_VoLista(l.k, p_VozDozv) AND INSTR(IFNULL(r.Voz_Dozvol, ''), l.k) > 0))
    AND (NULLIF(p_Jazici, '') IS NULL OR EXISTS (SELECT 1 FROM RabJazici j WHERE j.Sifra_Rab = r.Sifra_Rab AND hr_VoLista(j.Sif_Jazik, p_Jazici)))
    AND pl_fRabOdnos(p_RabOdnos, r.Sifra_Rab)
    AND (NULLIF(p_Sifra_rab, '') IS NULL OR r.Sifra_Rab = p_Sifra_rab)
  ORDER BY r.Sifra_Rab;
END$$

-- Medical examinations in the period, or with @BezPregled the employees without one.
CREATE PROCEDURE pl_PregZdravpregl (IN p_Firma VARCHAR(10), IN p_Rabotnik VARCHAR(10), IN p_Datum DATETIME, IN p_DatumDo DATETIME,
  IN p_Kupuvac VARCHAR(10), IN p_Tip VARCHAR(1), IN p_TipRez VARCHAR(1), IN p_Sifra_Oe VARCHAR(10), IN p_BezPregled CHAR(1))
BEGIN
  SELECT r.Sifra_Rab AS Sif_rabot, r.ImeRab, z.Datum, z.Tip_Pregl, z.Rezultat_Tip, r.Sifra_Firma, IFNULL(f.ImeFirma, '') AS ImeFirma,
         z.Rezultat_Opis, IFNULL(o.ImeOrg, '') AS ImeOrg
  FROM Rabotnik r
    LEFT JOIN ZdravPreglVrab z ON z.Sif_Rabot = r.Sifra_Rab AND z.Datum BETWEEN DATE(p_Datum) AND DATE(p_DatumDo)
      AND (NULLIF(p_Kupuvac, '') IS NULL OR z.Sifra_Kup = p_Kupuvac) AND (NULLIF(p_Tip, '') IS NULL OR z.Tip_Pregl = p_Tip)
      AND (NULLIF(p_TipRez, '') IS NULL OR z.Rezultat_Tip = p_TipRez)
    LEFT JOIN Firmi f ON f.Sifra_Firma = r.Sifra_Firma
    LEFT JOIN OrgEd o ON o.Sifra_Oe = r.Sifra_Oe
  WHERE (NULLIF(p_Firma, '') IS NULL OR r.Sifra_Firma = p_Firma) AND (NULLIF(p_Rabotnik, '') IS NULL OR r.Sifra_Rab = p_Rabotnik)
    AND (NULLIF(p_Sifra_Oe, '') IS NULL OR r.Sifra_Oe = p_Sifra_Oe)
    AND IF(p_BezPregled = 'D', z.Sif_Rabot IS NULL AND NOT EXISTS (SELECT 1 FROM ZdravPreglVrab y WHERE y.Sif_Rabot = r.Sifra_Rab
           AND y.Datum BETWEEN DATE(p_Datum) AND DATE(p_DatumDo)), z.Sif_Rabot IS NOT NULL)
  ORDER BY r.Sifra_Rab, z.Datum;
END$$

-- The next examinations: the latest examination of each employee (of @Tip) plus the months between
-- examinations of the employee's position (RabMesta.Mes_SistPregl), when that falls in the period;
-- Status P when it is already past.
CREATE PROCEDURE pl_PregZdravpreglIdni (IN p_Firma VARCHAR(10), IN p_Rabotnik VARCHAR(10), IN p_DatOd DATETIME, IN p_DatDo DATETIME,
  IN p_Sifra_Oe VARCHAR(10), IN p_Tip VARCHAR(1))
BEGIN
  SELECT * FROM (
    SELECT r.Sifra_Rab AS Sif_rabot, r.ImeRab, z.Datum, IFNULL(m.Ime_RabMesto, '') AS Ime_RabMesto, m.Mes_SistPregl,
           IFNULL(f.ImeFirma, '') AS ImeFirma, DATE_ADD(z.Datum, INTERVAL m.Mes_SistPregl MONTH) AS SledenDatum,
           IFNULL(o.ImeOrg, '') AS ImeOrg,
           IF(DATE_ADD(z.Datum, INTERVAL m.Mes_SistPregl MONTH) < CURDATE(), 'P', 'S') AS Status, r.Sifra_Oe AS Sifra_OE
    FROM Rabotnik r
      JOIN RabMesta m ON m.Sif_RabMesto = r.Sif_RabMesto AND m.Mes_SistPregl > 0
      JOIN ZdravPreglVrab z ON z.Sif_Rabot = r.Sifra_Rab AND (NULLIF(p_Tip, '') IS NULL OR z.Tip_Pregl = p_Tip)
        AND z.Datum = (SELECT MAX(y.Datum) FROM ZdravPreglVrab y WHERE y.Sif_Rabot = r.Sifra_Rab
                         AND (NULLIF(p_Tip, '') IS NULL OR y.Tip_Pregl = p_Tip))
      LEFT JOIN Firmi f ON f.Sifra_Firma = r.Sifra_Firma
      LEFT JOIN OrgEd o ON o.Sifra_Oe = r.Sifra_Oe
    WHERE (NULLIF(p_Firma, '') IS NULL OR r.Sifra_Firma = p_Firma) AND (NULLIF(p_Rabotnik, '') IS NULL OR r.Sifra_Rab = p_Rabotnik)
      AND (NULLIF(p_Sifra_Oe, '') IS NULL OR r.Sifra_Oe = p_Sifra_Oe)) x
  WHERE x.SledenDatum BETWEEN DATE(p_DatOd) AND DATE(p_DatDo)
  ORDER BY x.SledenDatum, x.Sif_rabot;
END$$

-- Trainings and their attendees, or with @BezObuki the employees without a training in the period.
CREATE PROCEDURE pl_ObukiVrab (IN p_Firma VARCHAR(10), IN p_Sif_Rabot INT, IN p_Sif_TipObuka INT, IN p_Sif_Obuka INT,
  IN p_Sifra_Oe INT, IN p_DatumOd DATETIME, IN p_DatumDo DATETIME, IN p_BezObuki CHAR(1))
BEGIN
  IF p_BezObuki = 'D' THEN
    SELECT r.ImeRab, IFNULL(f.ImeFirma, '') AS ImeFirma, '' AS Ocena, NULL AS Sif_Obuka, '' AS Ime_Obuka, '' AS Tip_Obuka,
           NULL AS Datum_Od, NULL AS Datum_Do, '' AS Komentar, '' AS Mesto, r.Sifra_Rab AS Sif_Rabot
    FROM Rabotnik r LEFT JOIN Firmi f ON f.Sifra_Firma = r.Sifra_Firma
    WHERE (NULLIF(p_Firma, '') IS NULL OR r.Sifra_Firma = p_Firma) AND (p_Sif_Rabot IS NULL OR r.Sifra_Rab = p_Sif_Rabot)
      AND (p_Sifra_Oe IS NULL OR r.Sifra_Oe = p_Sifra_Oe)
      AND NOT EXISTS (SELECT 1 FROM ObukiVrabSta s JOIN ObukiVrab o ON o.Sif_Obuka = s.Sif_Obuka
                      WHERE s.Sif_Rabot = r.Sifra_Rab AND (p_Sif_TipObuka IS NULL OR o.Sif_TipObuka = p_Sif_TipObuka)
                        AND (p_Sif_Obuka IS NULL OR o.Sif_Obuka = p_Sif_Obuka)
                        AND (p_DatumOd IS NULL OR o.Datum_Do >= DATE(p_DatumOd)) AND (p_DatumDo IS NULL OR o.Datum_Od <= DATE(p_DatumDo)))
    ORDER BY r.Sifra_Rab;
  ELSE
    SELECT r.ImeRab, IFNULL(f.ImeFirma, '') AS ImeFirma, s.Ocena, o.Sif_Obuka, o.Ime_Obuka, o.Tip_Obuka, o.Datum_Od, o.Datum_Do,
           s.Komentar, o.Mesto, r.Sifra_Rab AS Sif_Rabot
    FROM ObukiVrab o JOIN ObukiVrabSta s ON s.Sif_Obuka = o.Sif_Obuka JOIN Rabotnik r ON r.Sifra_Rab = s.Sif_Rabot
      LEFT JOIN Firmi f ON f.Sifra_Firma = r.Sifra_Firma
    WHERE (NULLIF(p_Firma, '') IS NULL OR r.Sifra_Firma = p_Firma) AND (p_Sif_Rabot IS NULL OR r.Sifra_Rab = p_Sif_Rabot)
      AND (p_Sifra_Oe IS NULL OR r.Sifra_Oe = p_Sifra_Oe) AND (p_Sif_TipObuka IS NULL OR o.Sif_TipObuka = p_Sif_TipObuka)
      AND (p_Sif_Obuka IS NULL OR o.Sif_Obuka = p_Sif_Obuka)
      AND (p_DatumOd IS NULL OR o.Datum_Do >= DATE(p_DatumOd)) AND (p_DatumDo IS NULL OR o.Datum_Od <= DATE(p_DatumDo))
    ORDER BY o.Datum_Od, o.Sif_Obuka, r.Sifra_Rab;
  END IF;
END$$

-- Decisions dated in the period.
CREATE PROCEDURE pl_PreglResenija (IN p_Sifra_Firma INT, IN p_Sifra_OE INT, IN p_Sif_Rabot INT, IN p_Tip INT,
  IN p_Datum_Od DATETIME, IN p_Datum_Do DATETIME)
BEGIN
  SELECT v.Broj_Resenie, v.Datum, v.Sif_Rabot, r.ImeRab, v.Sif_TipResVrab, IFNULL(t.Ime_TipResVrab, '') AS Ime_TipResVrab,
         v.Datum_Od, v.Datum_Do, v.Za_Godina, r.Sifra_Oe, IFNULL(o.ImeOrg, '') AS ImeOrg, v.Broj_Dogovor, v.Zabeleska, v.File_Resenie
  FROM ResenijaVrab v JOIN Rabotnik r ON r.Sifra_Rab = v.Sif_Rabot
    LEFT JOIN TipResenijaVrab t ON t.Sif_TipResVrab = v.Sif_TipResVrab
    LEFT JOIN OrgEd o ON o.Sifra_Oe = r.Sifra_Oe
  WHERE (p_Sifra_Firma IS NULL OR r.Sifra_Firma = p_Sifra_Firma) AND (p_Sifra_OE IS NULL OR r.Sifra_Oe = p_Sifra_OE)
    AND (p_Sif_Rabot IS NULL OR v.Sif_Rabot = p_Sif_Rabot) AND (p_Tip IS NULL OR v.Sif_TipResVrab = p_Tip)
    AND (p_Datum_Od IS NULL OR v.Datum >= DATE(p_Datum_Od)) AND (p_Datum_Do IS NULL OR DATE(v.Datum) <= DATE(p_Datum_Do))
  ORDER BY v.Datum, v.Broj_Resenie;
END$$

-- Equipment handed over (or valued, with @FiltProcenka D) in the period.
CREATE PROCEDURE pl_Oprema (IN p_Sifra_Firma VARCHAR(10), IN p_Rab VARCHAR(10), IN p_Oprema VARCHAR(6), IN p_DatumOd DATETIME,
  IN p_DatumDo DATETIME, IN p_OrgEd VARCHAR(10), IN p_FiltProcenka CHAR(1))
BEGIN
  SELECT CAST(z.Sif_Rabot AS CHAR) AS Sif_Rabot, r.ImeRab, z.Sif_Oprema, z.Kolicina, z.Broj, z.Cena,
         IFNULL(DATE_FORMAT(z.DatumProcenka, '%d.%m.%Y'), '') AS DatumProcenka, IFNULL(o.Ime, '') AS Ime, z.DatumPredavanje
  FROM RabZadolzOprema z JOIN Rabotnik r ON r.Sifra_Rab = z.Sif_Rabot LEFT JOIN Oprema o ON o.Sif_Oprema = z.Sif_Oprema
  WHERE (NULLIF(p_Sifra_Firma, '') IS NULL OR r.Sifra_Firma = p_Sifra_Firma) AND (NULLIF(p_Rab, '') IS NULL OR z.Sif_Rabot = p_Rab)
    AND (NULLIF(p_Oprema, '') IS NULL OR z.Sif_Oprema = p_Oprema) AND (NULLIF(p_OrgEd, '') IS NULL OR r.Sifra_Oe = p_OrgEd)
    AND IF(p_FiltProcenka = 'D', z.DatumProcenka, z.DatumPredavanje) BETWEEN DATE(p_DatumOd) AND DATE(p_DatumDo)
  ORDER BY z.Sif_Rabot, z.DatumPredavanje, z.Sif_Oprema;
END$$

-- Family members; @GodiniDo keeps those younger than that many years.
CREATE PROCEDURE pl_ClenSemejstvo (IN p_Sifra_Firma INT, IN p_Sifra_Oe VARCHAR(10), IN p_Sif_Rabot VARCHAR(10), IN p_Pol CHAR(1),
  IN p_GodiniDo INT)
BEGIN
  SELECT c.Sif_Rabot AS Sif_rabot, r.ImeRab, c.RbrClen, c.Ime_Clen, c.Pol, c.Datum_Rag, c.Srodstvo, c.Osiguran, c.Mat_Br
  FROM ClenSemejstvo c JOIN Rabotnik r ON r.Sifra_Rab = c.Sif_Rabot
  WHERE (p_Sifra_Firma IS NULL OR r.Sifra_Firma = p_Sifra_Firma) AND (NULLIF(p_Sifra_Oe, '') IS NULL OR r.Sifra_Oe = p_Sifra_Oe)
    AND (NULLIF(p_Sif_Rabot, '') IS NULL OR c.Sif_Rabot = p_Sif_Rabot) AND (NULLIF(p_Pol, '') IS NULL OR c.Pol = p_Pol)
    AND (IFNULL(p_GodiniDo, 0) <= 0 OR TIMESTAMPDIFF(YEAR, c.Datum_Rag, CURDATE()) < p_GodiniDo)
  ORDER BY c.Sif_Rabot, c.RbrClen;
END$$

-- Evaluation scores in the period, each one (pl_EvalRabot) or averaged per employee and criterion
-- (pl_EvalRabotAVG: the latest date, the average number, the latest text score).
CREATE PROCEDURE pl_EvalRabot (IN p_Sifra_Firma INT, IN p_Sif_Rabot VARCHAR(10), IN p_Sifra_Oe VARCHAR(10), IN p_Datum DATETIME,
  IN p_DatumDo DATETIME)
BEGIN
  SELECT e.Sif_Rabot, r.ImeRab, e.Datum_Eval AS Datum_eval, e.Sif_KritEval, IFNULL(k.ImeKritEval, '') AS ImeKritEval, e.OcenaC,
         e.OcenaN, e.Ocenuvac, k.Tip
  FROM EvalRabot e JOIN Rabotnik r ON r.Sifra_Rab = e.Sif_Rabot LEFT JOIN KritEvalRab k ON k.Sif_KritEval = e.Sif_KritEval
  WHERE (p_Sifra_Firma IS NULL OR r.Sifra_Firma = p_Sifra_Firma) AND (NULLIF(p_Sif_Rabot, '') IS NULL OR e.Sif_Rabot = p_Sif_Rabot)
    AND (NULLIF(p_Sifra_Oe, '') IS NULL OR r.Sifra_Oe = p_Sifra_Oe) AND e.Datum_Eval BETWEEN DATE(p_Datum) AND DATE(p_DatumDo)
  ORDER BY e.Sif_Rabot, e.Datum_Eval, e.Sif_KritEval;
END$$

CREATE PROCEDURE pl_EvalRabotAVG (IN p_Sifra_Firma INT, IN p_Sif_Rabot VARCHAR(10), IN p_Sifra_Oe VARCHAR(10), IN p_Datum DATETIME,
  IN p_DatumDo DATETIME)
BEGIN
  SELECT e.Sif_Rabot, r.ImeRab, MAX(e.Datum_Eval) AS Datum_eval, e.Sif_KritEval, IFNULL(k.ImeKritEval, '') AS ImeKritEval,
         SUBSTRING_INDEX(GROUP_CONCAT(e.OcenaC ORDER BY e.Datum_Eval DESC SEPARATOR '\n'), '\n', 1) AS OcenaC,
         AVG(e.OcenaN) AS OcenaN, '' AS Ocenuvac, k.Tip
  FROM EvalRabot e JOIN Rabotnik r ON r.Sifra_Rab = e.Sif_Rabot LEFT JOIN KritEvalRab k ON k.Sif_KritEval = e.Sif_KritEval
  WHERE (p_Sifra_Firma IS NULL OR r.Sifra_Firma = p_Sifra_Firma) AND (NULLIF(p_Sif_Rabot, '') IS NULL OR e.Sif_Rabot = p_Sif_Rabot)
    AND (NULLIF(p_Sifra_Oe, '') IS NULL OR r.Sifra_Oe = p_Sifra_Oe) AND e.Datum_Eval BETWEEN DATE(p_Datum) AND DATE(p_DatumDo)
  GROUP BY e.Sif_Rabot, r.ImeRab, e.Sif_KritEval, k.ImeKritEval, k.Tip
  ORDER BY e.Sif_Rabot, e.Sif_KritEval;
END$$

-- Employment contracts (decisions of type G) that end in the period.
CREATE PROCEDURE pl_PreglDogVrab (IN p_Sifra_Firma INT, IN p_Sifra_Oe INT, IN p_Sif_Rabot INT, IN p_DatOd DATETIME, IN p_DatDo DATETIME)
BEGIN
  SELECT v.Sif_Rabot, r.ImeRab, v.Broj_Resenie, v.Broj_Dogovor, v.Datum, v.Datum_Od, v.Datum_Do, r.Sifra_Oe,
         IFNULL(o.ImeOrg, '') AS ImeOrg, IFNULL(m.Ime_RabMesto, '') AS Ime_RabMesto
  FROM ResenijaVrab v JOIN TipResenijaVrab t ON t.Sif_TipResVrab = v.Sif_TipResVrab AND t.Tip = 'G'
    JOIN Rabotnik r ON r.Sifra_Rab = v.Sif_Rabot
    LEFT JOIN OrgEd o ON o.Sifra_Oe = r.Sifra_Oe LEFT JOIN RabMesta m ON m.Sif_RabMesto = r.Sif_RabMesto
  WHERE v.Datum_Do BETWEEN DATE(p_DatOd) AND DATE(p_DatDo)
    AND (p_Sifra_Firma IS NULL OR r.Sifra_Firma = p_Sifra_Firma) AND (p_Sifra_Oe IS NULL OR r.Sifra_Oe = p_Sifra_Oe)
    AND (p_Sif_Rabot IS NULL OR v.Sif_Rabot = p_Sif_Rabot)
  ORDER BY v.Datum_Do, v.Sif_Rabot;
END$$

-- Staffing needs recorded in the period.
CREATE PROCEDURE pl_Pregl_EvPotRabot (IN p_Sifra_Firma INT, IN p_Datum_Od DATETIME, IN p_Datum_Do DATETIME, IN p_Status CHAR(1))
BEGIN
  SELECT e.Broj_Ev, e.Datum, e.Broj_Rabot, e.Opis, e.Sts_Pripravnik, e.Status, e.Sifra_Firma, IFNULL(f.ImeFirma, '') AS ImeFirma,
         IFNULL(m.Ime_RabMesto, '') AS Ime_RabMesto, IFNULL(t.Ime_StsRabMesto, '') AS Ime_StsRabMesto,
         IFNULL(b.Ime_Obraz, '') AS Ime_Obraz, IFNULL(s.Ime_StrSprema, '') AS Ime_StrSprema, e.Str_Sposob, e.Poseb_Zn, e.Sif_Zanim,
         e.Opis_Zanim, e.Rab_Iskustvo
  FROM EvPotRabot e LEFT JOIN Firmi f ON f.Sifra_Firma = e.Sifra_Firma LEFT JOIN RabMesta m ON m.Sif_RabMesto = e.Sif_RabMesto
    LEFT JOIN StsRabMesto t ON t.Sif_StsRabMesto = e.Sif_StsRabMesto LEFT JOIN Obrazovanie b ON b.Sif_Obraz = e.Sif_Obraz
    LEFT JOIN StrSprema s ON s.Sif_StrSprema = e.Sif_StrSprema
  WHERE e.Datum BETWEEN DATE(p_Datum_Od) AND DATE(p_Datum_Do) AND (p_Sifra_Firma IS NULL OR e.Sifra_Firma = p_Sifra_Firma)
    AND (NULLIF(p_Status, '') IS NULL OR e.Status = p_Status)
  ORDER BY e.Datum, e.Broj_Ev;
END$$

-- Leave decisions to print: the annual leave periods starting in the period, with the employee's
-- months of service at the start and the working days taken.
CREATE PROCEDURE pl_PecResenijavrab (IN p_Sifra_Firma INT, IN p_DatumOd DATETIME, IN p_DatumDo DATETIME, IN p_Sifra_OeOd INT,
  IN p_Sifra_OeDo INT, IN p_Sif_RabotOd INT, IN p_Sif_RabotDo INT)
BEGIN
  SELECT r.Sifra_Rab, r.ImeRab, hr_MeseciStaz(r.Sifra_Rab, s.DatumOd) AS Meseci, s.Iskoristeno AS Denovi, s.DatumOd, s.DatumDo
  FROM GodOdmorS s JOIN GodOdmor g ON g.ID = s.ID JOIN Rabotnik r ON r.Sifra_Rab = g.Sif_Rabot
  WHERE s.DatumOd BETWEEN DATE(p_DatumOd) AND DATE(p_DatumDo) AND (p_Sifra_Firma IS NULL OR r.Sifra_Firma = p_Sifra_Firma)
    AND (p_Sifra_OeOd IS NULL OR r.Sifra_Oe >= p_Sifra_OeOd) AND (p_Sifra_OeDo IS NULL OR r.Sifra_Oe <= p_Sifra_OeDo)
    AND (p_Sif_RabotOd IS NULL OR r.Sifra_Rab >= p_Sif_RabotOd) AND (p_Sif_RabotDo IS NULL OR r.Sifra_Rab <= p_Sif_RabotDo)
  ORDER BY r.Sifra_Oe, r.Sifra_Rab, s.DatumOd;
END$$

DELIMITER ;
