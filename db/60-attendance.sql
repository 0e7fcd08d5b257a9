-- Working time and attendance (Rabotno vreme menu) and piece-rate production. See 01-tables.sql for the convention.
--
-- The hour-counting rules the reports share (pl_AtSatiDen):
-- - Clock events (VlezIzlezRab, as MaskVlIzlRab and the clock import give them): D arrival, Z end of the
--   working day, I going out (S on business, P private, when the reason is asked), V coming back. An
--   interval runs from an event to the next one: D or V to I/S/P/Z is presence; I, P to V private
--   absence; S to V business absence. Any other successor leaves the interval open (a missing exit).
-- - A day's presence counts on the date it starts. The part of it inside the night window (KonfPL
--   CasNokOd..CasNokDo) is night work; presence on a holiday (RabKalendar Sto 'P') is holiday work.
-- - A day with no clock presence but an attendance row from the bulk entry (Prisutnost, a-obrvlizlrab)
--   counts its planned shift as work without a card, unless a whole-day absence covers the day.
-- - Absence and presence periods (EvPrisutnost): B sick (company), F sick (fund), G annual leave,
--   N unjustified, P private, S business, O overtime, anything else "other". A period with a time of
--   day counts its hours; a whole-day period counts every working day in it (Mon-Fri, RabKalendar 'R'
--   adds a day, 'P' takes one away) at the day's norm times Koef (share of the day; 0 = the whole day).
-- - The day's norm is the planned shift of that day (Prisutnost); without one, the 8 hours a day the
--   program counts the month's norm with (PodgPreglKod.RabotniDenovi * 8).
-- - Regular hours of a day = presence - night part, at most the day's norm; overtime is what the O
--   periods starting that day give.
-- - Late arrival: the day's first clock presence starts after the cut-off time (KonfPL CasDocni).

ALTER TABLE KonfPL ADD COLUMN IF NOT EXISTS CasNokOd VARCHAR(10) DEFAULT '22:00',
  ADD COLUMN IF NOT EXISTS CasNokDo VARCHAR(10) DEFAULT '06:00';

DELIMITER $$

-- ---------------------------------------------------------------- helpers of the hour counting
-- 1 when the day is a working day: RabKalendar 'R' or 'P' decides, otherwise Monday to Friday.
CREATE FUNCTION pl_RabotenDen (p_Den DATE) RETURNS TINYINT
READS SQL DATA
RETURN IFNULL((SELECT k.Sto = 'R' FROM RabKalendar k WHERE k.Datum = p_Den AND k.Sto IN ('P', 'R') LIMIT 1),
              WEEKDAY(p_Den) < 5)$$

-- The norm of an employee's day in hours: the planned shift (Prisutnost), otherwise 8.
CREATE FUNCTION pl_SatiNorma (p_Rab INT, p_Den DATE) RETURNS DECIMAL(9,4)
READS SQL DATA
RETURN IFNULL((SELECT TIMESTAMPDIFF(MINUTE, p.SmenaPoc, p.SmenaKraj) / 60 FROM Prisutnost p
               WHERE p.Sifra_Rab = p_Rab AND p.Datum = p_Den AND p.SmenaKraj > p.SmenaPoc), 8)$$

-- Minutes of the interval p_Od..p_Do inside the night window (KonfPL CasNokOd..CasNokDo).
CREATE FUNCTION pl_MinNokni (p_Od DATETIME, p_Do DATETIME) RETURNS INT
READS SQL DATA
BEGIN
  DECLARE v_NOd, v_NDo TIME;
  DECLARE v_Den DATE DEFAULT DATE(p_Od) - INTERVAL 1 DAY;
  DECLARE v_Min INT DEFAULT 0;
  SELECT CAST(NULLIF(k.CasNokOd, '') AS TIME), CAST(NULLIF(k.CasNokDo, '') AS TIME) INTO v_NOd, v_NDo
    FROM KonfPL k LIMIT 1;
  IF v_NOd IS NULL OR v_NDo IS NULL OR p_Do IS NULL THEN RETURN 0; END IF;
  WHILE v_Den <= DATE(p_Do) DO
    SET v_Min = v_Min + GREATEST(0, TIMESTAMPDIFF(MINUTE, GREATEST(p_Od, TIMESTAMP(v_Den, v_NOd)),
      LEAST(p_Do, TIMESTAMP(IF(v_NDo <= v_NOd, v_Den + INTERVAL 1 DAY, v_Den), v_NDo))));
    SET v_Den = v_Den + INTERVAL 1 DAY;
  END WHILE;
  RETURN v_Min;
END$$

-- Minutes as h:mm.
CREATE FUNCTION pl_CasMin (p_Min INT) RETURNS VARCHAR(10)
DETERMINISTIC
RETURN CONCAT(FLOOR(IFNULL(p_Min, 0) / 60), ':', LPAD(IFNULL(p_Min, 0) MOD 60, 2, '0'))$$

-- The name of an attendance code.
CREATE FUNCTION pl_ImeKodPrisutnost (p_Kod VARCHAR(5)) RETURNS VARCHAR(40)
DETERMINISTIC
RETURN CASE p_Kod WHEN 'B' THEN 'Boleduvanje' WHEN 'F' THEN 'Boleduvanje na fond' WHEN 'G' THEN 'Godisen odmor'
  WHEN 'N' THEN 'Neopravdano' WHEN 'P' THEN 'Privatno' WHEN 'S' THEN 'Sluzbeno' WHEN 'O' THEN 'Prekuvremeno'
  WHEN 'E' THEN 'Nedelen odmor' ELSE IFNULL(p_Kod, '') END$$

-- The end of a period as an instant: a whole-day end (midnight) runs to the end of that day.
CREATE FUNCTION pl_KrajPeriod (p_Do DATETIME) RETURNS DATETIME
DETERMINISTIC
RETURN IF(TIME(p_Do) = 0, p_Do + INTERVAL 1 DAY, p_Do)$$

-- The report filter's employees (tAtRab), their clock intervals (tAtInt) and the day figures (tAtDen)
-- from p_Od to p_Do, by the rules at the top of this file.
CREATE PROCEDURE pl_AtSatiDen (IN p_Sifra_Firma INT, IN p_Rab_Od INT, IN p_Rab_Do INT, IN p_Oe_Od INT,
  IN p_Oe_Do INT, IN p_Od DATE, IN p_Do DATE)
BEGIN
  DROP TEMPORARY TABLE IF EXISTS tAtRab, tAtInt, tAtDen;
  CREATE TEMPORARY TABLE tAtRab (PRIMARY KEY (Sifra_Rab))
    SELECT r.Sifra_Rab, r.ImeRab, r.Sifra_Oe FROM Rabotnik r
    WHERE (p_Sifra_Firma IS NULL OR r.Sifra_Firma = p_Sifra_Firma)
      AND (p_Rab_Od IS NULL OR r.Sifra_Rab >= p_Rab_Od) AND (p_Rab_Do IS NULL OR r.Sifra_Rab <= p_Rab_Do)
      AND (p_Oe_Od IS NULL OR r.Sifra_Oe >= p_Oe_Od) AND (p_Oe_Do IS NULL OR r.Sifra_Oe <= p_Oe_Do);
  CREATE TEMPORARY TABLE tAtInt
    SELECT x.Sifra_Rab, x.Datum AS DatOd,
           IF((x.Kod IN ('D', 'V') AND x.SlKod IN ('I', 'S', 'P', 'Z')) OR (x.Kod IN ('I', 'S', 'P') AND x.SlKod = 'V'),
              x.SlDatum, NULL) AS DatDo,
           x.Kod, x.So_Ured AS So_UredOd, x.SlSoUred AS So_UredDo
    FROM (SELECT v.Sifra_Rab, v.Datum, UPPER(v.Kod) AS Kod, v.So_Ured,
                 LEAD(v.Datum) OVER w AS SlDatum, UPPER(LEAD(v.Kod) OVER w) AS SlKod, LEAD(v.So_Ured) OVER w AS SlSoUred
          FROM VlezIzlezRab v JOIN tAtRab r ON r.Sifra_Rab = v.Sifra_Rab
          WHERE v.Datum >= p_Od - INTERVAL 1 DAY AND v.Datum < p_Do + INTERVAL 2 DAY
          WINDOW w AS (PARTITION BY v.Sifra_Rab ORDER BY v.Datum)) x
    WHERE x.Datum >= p_Od AND x.Datum < p_Do + INTERVAL 1 DAY AND x.Kod IN ('D', 'V', 'I', 'S', 'P');
  CREATE TEMPORARY TABLE tAtDen (
    Sifra_Rab INT NOT NULL, Datum DATE NOT NULL, Vreme_Od1 DATETIME, Vreme_Do1 DATETIME, Vreme_Od2 DATETIME,
    Vreme_Do2 DATETIME, MinVk INT DEFAULT 0, MinNok INT DEFAULT 0, MinPriv INT DEFAULT 0, MinSluz INT DEFAULT 0,
    MinPrek INT DEFAULT 0, MinRed INT DEFAULT 0, BezKart TINYINT DEFAULT 0, Prazn TINYINT DEFAULT 0,
    PRIMARY KEY (Sifra_Rab, Datum));
  INSERT INTO tAtDen (Sifra_Rab, Datum, Vreme_Od1, Vreme_Do1, Vreme_Od2, Vreme_Do2, MinVk, MinNok, MinPriv, MinSluz)
    SELECT y.Sifra_Rab, DATE(y.DatOd),
           MAX(IF(y.Pris AND y.rb = 1, y.DatOd, NULL)), MAX(IF(y.Pris AND y.rb = 1, y.DatDo, NULL)),
           MAX(IF(y.Pris AND y.rb = 2, y.DatOd, NULL)), MAX(IF(y.Pris AND y.rb = 2, y.DatDo, NULL)),
           SUM(IF(y.Pris, y.Mn, 0)), SUM(IF(y.Pris, pl_MinNokni(y.DatOd, y.DatDo), 0)),
           SUM(IF(y.Kod IN ('I', 'P'), y.Mn, 0)), SUM(IF(y.Kod = 'S', y.Mn, 0))
    FROM (SELECT t.Sifra_Rab, t.DatOd, t.DatDo, t.Kod, t.Kod IN ('D', 'V') AS Pris,
                 TIMESTAMPDIFF(MINUTE, t.DatOd, t.DatDo) AS Mn,
                 ROW_NUMBER() OVER (PARTITION BY t.Sifra_Rab, DATE(t.DatOd), t.Kod IN ('D', 'V') ORDER BY t.DatOd) AS rb
          FROM tAtInt t WHERE t.DatDo IS NOT NULL) y
    GROUP BY y.Sifra_Rab, DATE(y.DatOd);
  -- Bulk attendance counts only where the clock shows no presence and no whole-day absence covers the day.
  INSERT IGNORE INTO tAtDen (Sifra_Rab, Datum, Vreme_Od1, Vreme_Do1, MinVk, MinNok, BezKart)
    SELECT p.Sifra_Rab, DATE(p.Datum), p.SmenaPoc, p.SmenaKraj, TIMESTAMPDIFF(MINUTE, p.SmenaPoc, p.SmenaKraj),
           pl_MinNokni(p.SmenaPoc, p.SmenaKraj), 1
    FROM Prisutnost p JOIN tAtRab r ON r.Sifra_Rab = p.Sifra_Rab
    WHERE p.Datum >= p_Od AND p.Datum < p_Do + INTERVAL 1 DAY AND p.SmenaKraj > p.SmenaPoc
      AND NOT EXISTS (SELECT 1 FROM EvPrisutnost e WHERE e.Sifra_Rab = p.Sifra_Rab AND IFNULL(e.Kod, '') <> 'O'
                      AND TIME(e.Datum_Od) = 0 AND e.Datum_Od <= p.Datum AND pl_KrajPeriod(e.Datum_Do) > p.Datum);
  UPDATE tAtDen d SET
    d.Prazn = EXISTS (SELECT 1 FROM RabKalendar k WHERE k.Datum = d.Datum AND k.Sto = 'P'),
    d.MinPrek = IFNULL((SELECT SUM(TIMESTAMPDIFF(MINUTE, e.Datum_Od, e.Datum_Do)) FROM EvPrisutnost e
                        WHERE e.Sifra_Rab = d.Sifra_Rab AND e.Kod = 'O' AND DATE(e.Datum_Od) = d.Datum), 0),
    d.MinRed = LEAST(GREATEST(d.MinVk - d.MinNok, 0), ROUND(pl_SatiNorma(d.Sifra_Rab, d.Datum) * 60));
END$$

-- Hours of the absence and presence periods (EvPrisutnost) from p_Od to p_Do, per employee of tAtRab
-- and code (tAtKod, minutes).
CREATE PROCEDURE pl_AtSatiKod (IN p_Od DATE, IN p_Do DATE)
BEGIN
  DROP TEMPORARY TABLE IF EXISTS tAtKod;
  CREATE TEMPORARY TABLE tAtKod
    SELECT e.Sifra_Rab, e.Kod, SUM(IF(TIME(e.Datum_Od) <> 0 OR TIME(e.Datum_Do) <> 0,
             IF(s.seq = 0 AND DATE(e.Datum_Od) BETWEEN p_Od AND p_Do, TIMESTAMPDIFF(MINUTE, e.Datum_Od, e.Datum_Do), 0),
             IF(DATE(e.Datum_Od) + INTERVAL s.seq DAY BETWEEN p_Od AND p_Do AND pl_RabotenDen(DATE(e.Datum_Od) + INTERVAL s.seq DAY),
                ROUND(pl_SatiNorma(e.Sifra_Rab, DATE(e.Datum_Od) + INTERVAL s.seq DAY) * 60 * IF(e.Koef > 0, e.Koef, 1)), 0))) AS Minuti
    FROM EvPrisutnost e JOIN tAtRab r ON r.Sifra_Rab = e.Sifra_Rab
    JOIN seq_0_to_3999 s ON s.seq <= DATEDIFF(e.Datum_Do, e.Datum_Od)
    WHERE e.Datum_Od < p_Do + INTERVAL 1 DAY AND pl_KrajPeriod(e.Datum_Do) > p_Od
    GROUP BY e.Sifra_Rab, e.Kod;
END$$

-- ---------------------------------------------------------------- entry/exit events (a-vlizl, a-popravivlizl)
-- The server's clock (MaskVlIzlRab stores events in server time).
CREATE PROCEDURE sp_SistemskoVreme (OUT p_SysVreme DATETIME)
BEGIN
  SET p_SysVreme = NOW();
END$$

CREATE PROCEDURE pl_PodigniVlezIzlezRab (IN p_Sifra_Rab VARCHAR(20), IN p_Datum DATETIME)
BEGIN
  SELECT v.Sifra_Rab AS Sifra_rab, v.Datum, IFNULL(v.Kod, '') AS Kod, IFNULL(v.So_Ured, '') AS So_Ured
  FROM VlezIzlezRab v WHERE v.Sifra_Rab = NULLIF(TRIM(p_Sifra_Rab), '') AND v.Datum = p_Datum;
END$$

CREATE PROCEDURE pl_ZacuvajVlezIzlezRab (IN p_Sifra_Rab VARCHAR(20), IN p_Datum DATETIME, IN p_Kod CHAR(1),
  IN p_So_Ured CHAR(1))
BEGIN
  INSERT INTO VlezIzlezRab (Sifra_Rab, Datum, Kod, So_Ured)
  VALUES (NULLIF(TRIM(p_Sifra_Rab), ''), p_Datum, NULLIF(UPPER(p_Kod), ''), NULLIF(p_So_Ured, ''));
END$$

-- An employee's events in a date range (both days whole), for correction.
CREATE PROCEDURE pl_PodigniViIzlRab (IN p_Sifra_Rab VARCHAR(20), IN p_Datum_Od DATETIME, IN p_Datum_Do DATETIME)
BEGIN
  SELECT v.Datum, IFNULL(v.Kod, '') AS Kod FROM VlezIzlezRab v
  WHERE v.Sifra_Rab = NULLIF(TRIM(p_Sifra_Rab), '') AND v.Datum >= DATE(p_Datum_Od)
    AND v.Datum < DATE(p_Datum_Do) + INTERVAL 1 DAY
  ORDER BY v.Datum;
END$$

-- The corrected code of one event.
CREATE PROCEDURE pl_IzmeniVlIzlRab (IN p_Sifra_Rab VARCHAR(20), IN p_Datum DATETIME, IN p_Kod VARCHAR(5))
BEGIN
  UPDATE VlezIzlezRab SET Kod = NULLIF(UPPER(TRIM(p_Kod)), '')
  WHERE Sifra_Rab = NULLIF(TRIM(p_Sifra_Rab), '') AND Datum = p_Datum;
END$$

-- ---------------------------------------------------------------- absence and presence periods (a-prisutnost)
CREATE PROCEDURE pl_PodigniEvPrisutnost (IN p_Sifra_Rab VARCHAR(20), IN p_Datum_Od DATETIME)
BEGIN
  SELECT e.Sifra_Rab AS Sifra_rab, e.Datum_Od, e.Datum_Do, IFNULL(e.Kod, '') AS Kod, e.Koef,
         IFNULL(e.Komentar, '') AS komentar
  FROM EvPrisutnost e WHERE e.Sifra_Rab = NULLIF(TRIM(p_Sifra_Rab), '') AND e.Datum_Od = p_Datum_Od;
END$$

CREATE PROCEDURE pl_ZacuvajEvPrisutnost (IN p_Sifra_Rab VARCHAR(20), IN p_Datum_Od DATETIME, IN p_Datum_Do DATETIME,
  IN p_Kod VARCHAR(5), IN p_Koef DECIMAL(9,4), IN p_Komentar VARCHAR(255))
BEGIN
  INSERT INTO EvPrisutnost (Sifra_Rab, Datum_Od, Datum_Do, Kod, Koef, Komentar)
  VALUES (NULLIF(TRIM(p_Sifra_Rab), ''), p_Datum_Od, p_Datum_Do, NULLIF(UPPER(p_Kod), ''), p_Koef, p_Komentar);
END$$

CREATE PROCEDURE pl_IzmeniEvPrisutnost (IN p_Sifra_Rab VARCHAR(20), IN p_Datum_Od DATETIME, IN p_Datum_Do DATETIME,
  IN p_Kod VARCHAR(5), IN p_Koef DECIMAL(9,4), IN p_Komentar VARCHAR(255))
BEGIN
  UPDATE EvPrisutnost SET Datum_Do = p_Datum_Do, Kod = NULLIF(UPPER(p_Kod), ''), Koef = p_Koef, Komentar = p_Komentar
  WHERE Sifra_Rab = NULLIF(TRIM(p_Sifra_Rab), '') AND Datum_Od = p_Datum_Od;
END$$

CREATE PROCEDURE pl_BrisiEvPrisutnost (IN p_Sifra_Rab VARCHAR(20), IN p_Datum_Od DATETIME, IN p_Datum_Do DATETIME)
BEGIN
  DELETE FROM EvPrisutnost WHERE Sifra_Rab = NULLIF(TRIM(p_Sifra_Rab), '') AND Datum_Od = p_Datum_Od;
END$$

-- The employee's periods that reach into the month (shown on the earnings entry).
CREATE PROCEDURE pl_PodigniEvPrisutnostZaGodMes (IN p_Sifra_Rab INT, IN p_GodMes CHAR(7))
BEGIN
  DECLARE v_Od DATE DEFAULT STR_TO_DATE(CONCAT(p_GodMes, '/01'), '%Y/%m/%d');
  SELECT pl_ImeKodPrisutnost(e.Kod) AS Sto, e.Kod, e.Datum_Od, e.Datum_Do, e.Koef, e.Komentar
  FROM EvPrisutnost e
  WHERE e.Sifra_Rab = p_Sifra_Rab AND e.Datum_Od < v_Od + INTERVAL 1 MONTH AND pl_KrajPeriod(e.Datum_Do) > v_Od
  ORDER BY e.Datum_Od;
END$$

-- 'D' when another period of the employee overlaps p_Datum_OD..p_Datum_Do (the one starting at
-- p_Datum_OD is the record being entered).
CREATE PROCEDURE pl_ProveriPrethPrisutnovst (IN p_Sifra_Rab INT, IN p_Datum_OD DATETIME, IN p_Datum_Do DATETIME,
  OUT p_GoIma CHAR(1))
BEGIN
  SET p_GoIma = IF(EXISTS (SELECT 1 FROM EvPrisutnost e WHERE e.Sifra_Rab = p_Sifra_Rab AND e.Datum_Od <> p_Datum_OD
                           AND e.Datum_Od < pl_KrajPeriod(p_Datum_Do) AND pl_KrajPeriod(e.Datum_Do) > p_Datum_OD), 'D', 'N');
END$$

-- Over-hours: when the working day starting at p_Datum_Od ended (first Z event within a day) later than
-- p_VremeDo (the day's start plus the working hours), that end; otherwise NULL.
CREATE PROCEDURE pl_ProveriZaNadminatiCasovi (IN p_Sifra_Rab INT, IN p_Datum_Od DATETIME, IN p_VremeDo DATETIME,
  OUT p_Datum_Do DATETIME)
BEGIN
  DECLARE v_Kraj DATETIME;
  SET v_Kraj = (SELECT MIN(v.Datum) FROM VlezIzlezRab v WHERE v.Sifra_Rab = p_Sifra_Rab AND v.Kod = 'Z'
                AND v.Datum > p_Datum_Od AND v.Datum < p_Datum_Od + INTERVAL 1 DAY);
  SET p_Datum_Do = IF(v_Kraj > p_VremeDo, v_Kraj, NULL);
END$$

-- ---------------------------------------------------------------- work calendar (a-rabkalendar)
CREATE PROCEDURE pl_PodigniRabKalendar (IN p_Datum DATETIME)
BEGIN
  SELECT k.Datum, IFNULL(k.Sto, '') AS Sto FROM RabKalendar k WHERE k.Datum = DATE(p_Datum);
END$$

CREATE PROCEDURE pl_ZacuvajRabKalendar (IN p_Datum DATETIME, IN p_Sto VARCHAR(60))
BEGIN
  INSERT INTO RabKalendar (Datum, Sto) VALUES (DATE(p_Datum), NULLIF(UPPER(p_Sto), ''));
END$$

CREATE PROCEDURE pl_IzmeniRabKalendar (IN p_Datum DATETIME, IN p_Sto VARCHAR(60))
BEGIN
  UPDATE RabKalendar SET Sto = NULLIF(UPPER(p_Sto), '') WHERE Datum = DATE(p_Datum);
END$$

CREATE PROCEDURE pl_BrisiRabKalendar (IN p_Datum DATETIME)
BEGIN
  DELETE FROM RabKalendar WHERE Datum = DATE(p_Datum);
END$$

-- ---------------------------------------------------------------- attendance code -> earning (a-zarabmap)
-- In Sifra order: PodgPreglKod reads the 13 rows by position.
CREATE PROCEDURE pl_PodigniZarabMap ()
BEGIN
  SELECT m.Sifra, IFNULL(m.Ime, '') AS Ime, m.Sif_Zarab, IFNULL(z.Ime_Zarab, '') AS Ime_Zarab
  FROM ZarabMap m LEFT JOIN Zarab z ON z.Sif_Zarab = m.Sif_Zarab
  ORDER BY m.Sifra;
END$$

CREATE PROCEDURE pl_BrisiZarabMap ()
BEGIN
  DELETE FROM ZarabMap;
END$$

CREATE PROCEDURE pl_ZacuvajZarabMap (IN p_Sifra VARCHAR(10), IN p_Sif_Zarab VARCHAR(10), IN p_Ime VARCHAR(60))
BEGIN
  INSERT INTO ZarabMap (Sifra, Sif_Zarab, Ime) VALUES (TRIM(p_Sifra), NULLIF(TRIM(p_Sif_Zarab), ''), p_Ime);
END$$

-- ---------------------------------------------------------------- bulk attendance (a-obrvlizlrab)
-- Every working day from p_Datum_Od to p_Datum_Do, the chosen employees (unit, shift Smeni_Rab, one
-- employee) attend the shift p_SmenaPoc..p_SmenaKraj (times of day; an end not after the start is
-- the next day). A day entered again is replaced.
CREATE PROCEDURE pl_ZacuvajPrisutnost (IN p_Sifra_Oe INT, IN p_Smena INT, IN p_Sifra_rab1 VARCHAR(20),
  IN p_Datum_Od DATETIME, IN p_Datum_Do DATETIME, IN p_SmenaPoc DATETIME, IN p_SmenaKraj DATETIME)
BEGIN
  INSERT INTO Prisutnost (Sifra_Rab, Datum, Sifra_Oe, Smena, SmenaPoc, SmenaKraj)
  SELECT r.Sifra_Rab, d.Den, r.Sifra_Oe, IFNULL(p_Smena, NULLIF(TRIM(r.Smeni_Rab), '')), TIMESTAMP(d.Den, TIME(p_SmenaPoc)),
         TIMESTAMP(IF(TIME(p_SmenaKraj) <= TIME(p_SmenaPoc), d.Den + INTERVAL 1 DAY, d.Den), TIME(p_SmenaKraj))
  FROM Rabotnik r
  JOIN (SELECT DATE(p_Datum_Od) + INTERVAL s.seq DAY AS Den FROM seq_0_to_3999 s
        WHERE s.seq <= DATEDIFF(p_Datum_Do, p_Datum_Od)) d ON pl_RabotenDen(d.Den)
  WHERE (p_Sifra_Oe IS NULL OR r.Sifra_Oe = p_Sifra_Oe) AND (p_Smena IS NULL OR TRIM(r.Smeni_Rab) = p_Smena)
    AND (NULLIF(TRIM(p_Sifra_rab1), '') IS NULL OR r.Sifra_Rab = TRIM(p_Sifra_rab1))
  ON DUPLICATE KEY UPDATE Sifra_Oe = VALUES(Sifra_Oe), Smena = VALUES(Smena), SmenaPoc = VALUES(SmenaPoc),
    SmenaKraj = VALUES(SmenaKraj);
END$$

-- Deletes the bulk attendance from p_Datum_Od up to (not including) p_Datum_Do.
CREATE PROCEDURE pl_BrisiPrisutnost (IN p_Sifra_Oe INT, IN p_Smena INT, IN p_Sifra_rab VARCHAR(20),
  IN p_Datum_Od DATETIME, IN p_Datum_Do DATETIME)
BEGIN
  DELETE FROM Prisutnost
  WHERE Datum >= p_Datum_Od AND Datum < p_Datum_Do AND (p_Sifra_Oe IS NULL OR Sifra_Oe = p_Sifra_Oe)
    AND (p_Smena IS NULL OR Smena = p_Smena) AND (NULLIF(TRIM(p_Sifra_rab), '') IS NULL OR Sifra_Rab = TRIM(p_Sifra_rab));
END$$

-- ---------------------------------------------------------------- attendance reports
-- Entry/exit per employee: every interval from an event to the next (DatDo empty: no matching next event).
CREATE PROCEDURE pl_Pregled_VlezIzlez (IN p_Sifra_Firma INT, IN p_Sifra_Rab_Od INT, IN p_Sifra_Rab_Do INT,
  IN p_Sifra_Oe_Od INT, IN p_Sifra_Oe_Do INT, IN p_Datum_Od DATETIME, IN p_Datum_Do DATETIME)
BEGIN
  CALL pl_AtSatiDen(p_Sifra_Firma, p_Sifra_Rab_Od, p_Sifra_Rab_Do, p_Sifra_Oe_Od, p_Sifra_Oe_Do,
                    DATE(p_Datum_Od), DATE(p_Datum_Do));
  SELECT t.Sifra_Rab, r.ImeRab, t.DatOd, t.DatDo, t.Kod, IFNULL(t.So_UredOd, '') AS So_UredOd,
         IF(t.DatDo IS NULL, '', IFNULL(t.So_UredDo, '')) AS So_UredDo, DATE(t.DatOd) AS SkrDat
  FROM tAtInt t JOIN tAtRab r ON r.Sifra_Rab = t.Sifra_Rab
  ORDER BY t.Sifra_Rab, t.DatOd;
END$$

-- Working hours per employee and day (h:mm): the first two presence intervals, all, night, regular, overtime.
CREATE PROCEDURE pl_PresmVremeVrab (IN p_Sifra_Firma INT, IN p_Sifra_Rab_Od INT, IN p_Sifra_Rab_Do INT,
  IN p_Sifra_Oe_Od INT, IN p_Sifra_Oe_Do INT, IN p_Datum_Od DATETIME, IN p_Datum_Do DATETIME)
BEGIN
  CALL pl_AtSatiDen(p_Sifra_Firma, p_Sifra_Rab_Od, p_Sifra_Rab_Do, p_Sifra_Oe_Od, p_Sifra_Oe_Do,
                    DATE(p_Datum_Od), DATE(p_Datum_Do));
  SELECT CAST(d.Sifra_Rab AS CHAR) AS Sifra_Rab, CAST(d.Datum AS DATETIME) AS Datum, d.Vreme_Od1, d.Vreme_Do1,
         d.Vreme_Od2, d.Vreme_Do2, pl_CasMin(d.MinVk) AS VkSati, pl_CasMin(d.MinNok) AS VkNokni,
         pl_CasMin(d.MinRed) AS VkRedovni, r.ImeRab, pl_CasMin(d.MinPrek) AS VkPrekuvr
  FROM tAtDen d JOIN tAtRab r ON r.Sifra_Rab = d.Sifra_Rab
  ORDER BY d.Sifra_Rab, d.Datum;
END$$

-- Working days on which an employee has no presence (clock or bulk) and no absence period.
CREATE PROCEDURE pl_NePrijaveni (IN p_Sifra_Firma INT, IN p_Sifra_Rab_Od INT, IN p_Sifra_Rab_Do INT,
  IN p_Sifra_Oe_Od INT, IN p_Sifra_Oe_Do INT, IN p_Datum_Od DATETIME, IN p_Datum_Do DATETIME)
BEGIN
  CALL pl_AtSatiDen(p_Sifra_Firma, p_Sifra_Rab_Od, p_Sifra_Rab_Do, p_Sifra_Oe_Od, p_Sifra_Oe_Do,
                    DATE(p_Datum_Od), DATE(p_Datum_Do));
  SELECT r.Sifra_Rab, r.Sifra_Rab AS Sif_Rabot, r.ImeRab, CAST(d.Den AS DATETIME) AS Datum
  FROM tAtRab r
  JOIN (SELECT DATE(p_Datum_Od) + INTERVAL s.seq DAY AS Den FROM seq_0_to_3999 s
        WHERE s.seq <= DATEDIFF(p_Datum_Do, p_Datum_Od)) d ON pl_RabotenDen(d.Den)
  WHERE NOT EXISTS (SELECT 1 FROM tAtDen x WHERE x.Sifra_Rab = r.Sifra_Rab AND x.Datum = d.Den AND x.MinVk > 0)
    AND NOT EXISTS (SELECT 1 FROM EvPrisutnost e WHERE e.Sifra_Rab = r.Sifra_Rab AND e.Datum_Od < d.Den + INTERVAL 1 DAY
                    AND pl_KrajPeriod(e.Datum_Do) > d.Den)
  ORDER BY r.Sifra_Rab, d.Den;
END$$

-- Hours recap per employee by kind (whole hours), for the report and the posting into payroll.
CREATE PROCEDURE pl_RekapSati (IN p_Sifra_Firma INT, IN p_Sifra_Rab_Od INT, IN p_Sifra_Rab_Do INT,
  IN p_Sifra_Oe_Od INT, IN p_Sifra_Oe_Do INT, IN p_Datum_Od DATETIME, IN p_Datum_Do DATETIME)
BEGIN
  CALL pl_AtSatiDen(p_Sifra_Firma, p_Sifra_Rab_Od, p_Sifra_Rab_Do, p_Sifra_Oe_Od, p_Sifra_Oe_Do,
                    DATE(p_Datum_Od), DATE(p_Datum_Do));
  CALL pl_AtSatiKod(DATE(p_Datum_Od), DATE(p_Datum_Do));
  SELECT r.Sifra_Rab AS Sif_Rabot, r.ImeRab,
         ROUND(IFNULL(d.Red, 0) / 60) AS RedovniCasovi, ROUND(IFNULL(d.Nok, 0) / 60) AS NokniCasovi,
         ROUND(IFNULL(d.PrDen, 0) / 60) AS PraznikCasoviDen, ROUND(IFNULL(d.PrNok, 0) / 60) AS PraznikCasoviNok,
         ROUND((IFNULL(d.Priv, 0) + IFNULL(k.P, 0)) / 60) AS Privatno, ROUND(IFNULL(k.G, 0) / 60) AS GodOdmor,
         ROUND(IFNULL(k.O, 0) / 60) AS PrekuvremeniCasovi, ROUND((IFNULL(d.Sluz, 0) + IFNULL(k.S, 0)) / 60) AS SluzbenPat,
         ROUND(IFNULL(k.B, 0) / 60) AS Boleduvanje, ROUND(IFNULL(k.F, 0) / 60) AS BoleduvanjeFond,
         ROUND(IFNULL(k.N, 0) / 60) AS Neopravdano, ROUND(IFNULL(k.Dr, 0) / 60) AS Drugo,
         IFNULL(d.Dena, 0) AS BrRabDen, ROUND(IFNULL(d.BezK, 0) / 60) AS RedSatiBezKart
  FROM tAtRab r
  LEFT JOIN (SELECT x.Sifra_Rab,
               SUM(IF(x.Prazn = 0 AND x.BezKart = 0, x.MinRed, 0)) AS Red,
               SUM(IF(x.Prazn = 0 AND x.BezKart = 1, x.MinRed, 0)) AS BezK,
               SUM(IF(x.Prazn = 0, x.MinNok, 0)) AS Nok,
               SUM(IF(x.Prazn = 1, x.MinRed, 0)) AS PrDen,
               SUM(IF(x.Prazn = 1, x.MinNok, 0)) AS PrNok,
               SUM(x.MinPriv) AS Priv, SUM(x.MinSluz) AS Sluz, SUM(x.MinVk > 0) AS Dena
             FROM tAtDen x GROUP BY x.Sifra_Rab) d ON d.Sifra_Rab = r.Sifra_Rab
  LEFT JOIN (SELECT y.Sifra_Rab, SUM(IF(y.Kod = 'B', y.Minuti, 0)) AS B, SUM(IF(y.Kod = 'F', y.Minuti, 0)) AS F,
               SUM(IF(y.Kod = 'G', y.Minuti, 0)) AS G, SUM(IF(y.Kod = 'N', y.Minuti, 0)) AS N,
               SUM(IF(y.Kod = 'P', y.Minuti, 0)) AS P, SUM(IF(y.Kod = 'S', y.Minuti, 0)) AS S,
               SUM(IF(y.Kod = 'O', y.Minuti, 0)) AS O,
               SUM(IF(IFNULL(y.Kod, '') NOT IN ('B', 'F', 'G', 'N', 'P', 'S', 'O'), y.Minuti, 0)) AS Dr
             FROM tAtKod y GROUP BY y.Sifra_Rab) k ON k.Sifra_Rab = r.Sifra_Rab
  WHERE d.Sifra_Rab IS NOT NULL OR k.Sifra_Rab IS NOT NULL
  ORDER BY r.Sifra_Rab;
END$$

-- The absence and presence periods reaching into the range, of one code (NULL: all).
CREATE PROCEDURE pl_Pregled_Otsustva (IN p_Sifra_Firma INT, IN p_Sifra_Rab_Od INT, IN p_Sifra_Rab_Do INT,
  IN p_Sifra_Oe_Od INT, IN p_Sifra_Oe_Do INT, IN p_Datum_Od DATETIME, IN p_Datum_Do DATETIME, IN p_Kod VARCHAR(5))
BEGIN
  SELECT e.Sifra_Rab, r.ImeRab, e.Datum_Od, e.Datum_Do, e.Kod, e.Koef, IFNULL(e.Komentar, '') AS Komentar
  FROM EvPrisutnost e JOIN Rabotnik r ON r.Sifra_Rab = e.Sifra_Rab
  WHERE (p_Sifra_Firma IS NULL OR r.Sifra_Firma = p_Sifra_Firma)
    AND (p_Sifra_Rab_Od IS NULL OR r.Sifra_Rab >= p_Sifra_Rab_Od) AND (p_Sifra_Rab_Do IS NULL OR r.Sifra_Rab <= p_Sifra_Rab_Do)
    AND (p_Sifra_Oe_Od IS NULL OR r.Sifra_Oe >= p_Sifra_Oe_Od) AND (p_Sifra_Oe_Do IS NULL OR r.Sifra_Oe <= p_Sifra_Oe_Do)
    AND e.Datum_Od < DATE(p_Datum_Do) + INTERVAL 1 DAY AND pl_KrajPeriod(e.Datum_Do) > DATE(p_Datum_Od)
    AND (NULLIF(p_Kod, '') IS NULL OR e.Kod = p_Kod)
  ORDER BY e.Sifra_Rab, e.Datum_Od;
END$$

-- Overtime register: the O periods starting in the range.
CREATE PROCEDURE pl_EvPrekuvremeni (IN p_Sifra_Firma INT, IN p_Sifra_Rab_Od INT, IN p_Sifra_Rab_Do INT,
  IN p_Sifra_Oe_Od INT, IN p_Sifra_Oe_Do INT, IN p_Datum_Od DATETIME, IN p_Datum_Do DATETIME)
BEGIN
  SELECT r.Sifra_Rab, r.ImeRab, r.Sifra_Oe, IFNULL(o.ImeOrg, '') AS ImeOrg, CAST(DATE(e.Datum_Od) AS DATETIME) AS Datum,
         e.Datum_Od AS Vreme_Od, e.Datum_Do AS Vreme_Do, TIMESTAMPDIFF(MINUTE, e.Datum_Od, e.Datum_Do) AS Minuti,
         ROUND(TIMESTAMPDIFF(MINUTE, e.Datum_Od, e.Datum_Do) / 60, 2) AS Sati, IFNULL(e.Komentar, '') AS Komentar
  FROM EvPrisutnost e JOIN Rabotnik r ON r.Sifra_Rab = e.Sifra_Rab LEFT JOIN OrgEd o ON o.Sifra_Oe = r.Sifra_Oe
  WHERE e.Kod = 'O' AND (p_Sifra_Firma IS NULL OR r.Sifra_Firma = p_Sifra_Firma)
    AND (p_Sifra_Rab_Od IS NULL OR r.Sifra_Rab >= p_Sifra_Rab_Od) AND (p_Sifra_Rab_Do IS NULL OR r.Sifra_Rab <= p_Sifra_Rab_Do)
    AND (p_Sifra_Oe_Od IS NULL OR r.Sifra_Oe >= p_Sifra_Oe_Od) AND (p_Sifra_Oe_Do IS NULL OR r.Sifra_Oe <= p_Sifra_Oe_Do)
    AND e.Datum_Od >= DATE(p_Datum_Od) AND e.Datum_Od < DATE(p_Datum_Do) + INTERVAL 1 DAY
  ORDER BY r.Sifra_Rab, e.Datum_Od;
END$$

-- Late arrivals: days whose first clock presence starts after p_Vreme (hh:mm; empty: KonfPL CasDocni).
-- The same layout as the overtime register: Vreme_Od the cut-off, Vreme_Do the arrival.
CREATE PROCEDURE pl_IzvZadocnetiVraboteni (IN p_Sifra_Firma INT, IN p_Sifra_Rab_Od INT, IN p_Sifra_Rab_Do INT,
  IN p_Sifra_Oe_Od INT, IN p_Sifra_Oe_Do INT, IN p_Datum_Od DATETIME, IN p_Datum_Do DATETIME, IN p_Vreme VARCHAR(10))
BEGIN
  DECLARE v_Cas TIME DEFAULT CAST(IFNULL(NULLIF(TRIM(p_Vreme), ''), (SELECT k.CasDocni FROM KonfPL k LIMIT 1)) AS TIME);
  CALL pl_AtSatiDen(p_Sifra_Firma, p_Sifra_Rab_Od, p_Sifra_Rab_Do, p_Sifra_Oe_Od, p_Sifra_Oe_Do,
                    DATE(p_Datum_Od), DATE(p_Datum_Do));
  SELECT r.Sifra_Rab, r.ImeRab, r.Sifra_Oe, IFNULL(o.ImeOrg, '') AS ImeOrg, CAST(d.Datum AS DATETIME) AS Datum,
         TIMESTAMP(d.Datum, v_Cas) AS Vreme_Od, d.Vreme_Od1 AS Vreme_Do,
         TIMESTAMPDIFF(MINUTE, TIMESTAMP(d.Datum, v_Cas), d.Vreme_Od1) AS Minuti,
         ROUND(TIMESTAMPDIFF(MINUTE, TIMESTAMP(d.Datum, v_Cas), d.Vreme_Od1) / 60, 2) AS Sati, '' AS Komentar
  FROM tAtDen d JOIN tAtRab r ON r.Sifra_Rab = d.Sifra_Rab LEFT JOIN OrgEd o ON o.Sifra_Oe = r.Sifra_Oe
  WHERE d.BezKart = 0 AND d.Vreme_Od1 > TIMESTAMP(d.Datum, v_Cas)
  ORDER BY r.Sifra_Rab, d.Datum;
END$$

-- ---------------------------------------------------------------- piece-rate production
-- Operations and operation groups (loaded and deleted through pl_PodigniMatic / pl_BrisiMatic).
CREATE PROCEDURE pl_ZacuvajOperac (IN p_Sif_Oper VARCHAR(10), IN p_ImeOper VARCHAR(60), IN p_Br_Norma DECIMAL(18,4),
  IN p_Vreme_Izrab DECIMAL(18,4), IN p_Sif_OPerGr INT)
BEGIN
  INSERT INTO Operac (Sif_Oper, ImeOper, Br_Norma, Vreme_Izrab, Sif_OperGr)
  VALUES (p_Sif_Oper, p_ImeOper, p_Br_Norma, p_Vreme_Izrab, NULLIF(p_Sif_OPerGr, 0));
END$$

CREATE PROCEDURE pl_IzmeniOperac (IN p_Sif_Oper VARCHAR(10), IN p_ImeOper VARCHAR(60), IN p_Br_Norma DECIMAL(18,4),
  IN p_Vreme_Izrab DECIMAL(18,4), IN p_Sif_OPerGr INT)
BEGIN
  UPDATE Operac SET ImeOper = p_ImeOper, Br_Norma = p_Br_Norma, Vreme_Izrab = p_Vreme_Izrab,
    Sif_OperGr = NULLIF(p_Sif_OPerGr, 0)
  WHERE Sif_Oper = p_Sif_Oper;
END$$

CREATE PROCEDURE pl_ZacuvajOperacGR (IN p_Sif_OperGR VARCHAR(10), IN p_Bodovi DECIMAL(18,4), IN p_Iznos DECIMAL(18,2))
BEGIN
  INSERT INTO OperacGR (Sif_OperGr, Bodovi, Iznos) VALUES (p_Sif_OperGR, p_Bodovi, p_Iznos);
END$$

CREATE PROCEDURE pl_IzmeniOperacGR (IN p_Sif_OperGR VARCHAR(10), IN p_Bodovi DECIMAL(18,4), IN p_Iznos DECIMAL(18,2))
BEGIN
  UPDATE OperacGR SET Bodovi = p_Bodovi, Iznos = p_Iznos WHERE Sif_OperGr = p_Sif_OperGR;
END$$

-- The operations list of an article (a-operaclistaart); a row without its own name takes the operation's.
CREATE PROCEDURE pl_PodigniOperacListaArt (IN p_Sifra_Art VARCHAR(20))
BEGIN
  SELECT l.Sifra_Art, l.Sif_Oper, IFNULL(l.ImeOper, o.ImeOper) AS ImeOper, l.Br_Norma, l.Vreme_Izrab, l.Povtor
  FROM OperacListaArt l JOIN Operac o ON o.Sif_Oper = l.Sif_Oper
  WHERE l.Sifra_Art = TRIM(p_Sifra_Art)
  ORDER BY l.Sif_Oper;
END$$

CREATE PROCEDURE pl_ZacuvajOperacListaArt (IN p_Sifra_Art VARCHAR(20), IN p_Sif_Oper INT, IN p_ImeOper VARCHAR(60),
  IN p_Br_Norma DECIMAL(18,4), IN p_Vreme_Izrab DECIMAL(18,4), IN p_Povtor INT)
BEGIN
  INSERT INTO OperacListaArt (Sifra_Art, Sif_Oper, ImeOper, Br_Norma, Vreme_Izrab, Povtor)
  VALUES (TRIM(p_Sifra_Art), p_Sif_Oper, p_ImeOper, p_Br_Norma, p_Vreme_Izrab, p_Povtor);
END$$

CREATE PROCEDURE pl_BrisiOperacListaArt (IN p_Sifra_Art VARCHAR(20))
BEGIN
  DELETE FROM OperacListaArt WHERE Sifra_Art = TRIM(p_Sifra_Art);
END$$

-- The article of a work order of an org unit (any unit when none is given); RETURN 1 when there is none.
CREATE PROCEDURE pl_ArtOdRabNal (IN p_Broj_RabN INT, IN p_Sifra_OeRab VARCHAR(10), OUT p_Sifra_Art VARCHAR(20),
  OUT p_ImeArt VARCHAR(60))
BEGIN
  SELECT n.Sifra_Art, k.ImeArt INTO p_Sifra_Art, p_ImeArt
  FROM RabNal n LEFT JOIN Katart k ON k.Sifra_Art = n.Sifra_Art
  WHERE n.Broj_RabN = p_Broj_RabN AND (NULLIF(TRIM(p_Sifra_OeRab), '') IS NULL OR n.Sifra_Oe = TRIM(p_Sifra_OeRab))
  ORDER BY n.Sifra_Oe LIMIT 1;
  IF p_Sifra_Art IS NULL THEN SET @Greska = 1; END IF;
END$$

-- A worker's output rows of a day and shift (a-izrabponorma), with the names and norms of the list.
CREATE PROCEDURE pl_PodigniIzrabPoNorma (IN p_Sif_Rabot BIGINT, IN p_Sifra_Smena INT, IN p_Datum DATETIME)
BEGIN
  SELECT i.Sif_Rabot, i.Sifra_Smena AS Sifra_smena, i.Sifra_Oe, i.Broj_RabN, i.Sifra_Art, IFNULL(k.ImeArt, '') AS ImeArt,
         i.Sif_Oper, IFNULL(IFNULL(l.ImeOper, o.ImeOper), '') AS ImeOper, IFNULL(l.Br_Norma, o.Br_Norma) AS Br_Norma,
         i.IzrabKolic, i.VremeZastoj, IFNULL(i.PricinaZastoj, '') AS PricinaZastoj, i.PresmIznos,
         IFNULL(l.Vreme_Izrab, o.Vreme_Izrab) AS Vreme_Izrab
  FROM IzrabPoNorma i LEFT JOIN Katart k ON k.Sifra_Art = i.Sifra_Art LEFT JOIN Operac o ON o.Sif_Oper = i.Sif_Oper
  LEFT JOIN OperacListaArt l ON l.Sifra_Art = i.Sifra_Art AND l.Sif_Oper = i.Sif_Oper
  WHERE i.Sif_Rabot = p_Sif_Rabot AND i.Sifra_Smena = p_Sifra_Smena AND i.Datum = DATE(p_Datum)
  ORDER BY i.ID;
END$$

CREATE PROCEDURE pl_ZacuvajIzrabPoNorma (IN p_Sifra_Oe INT, IN p_Broj_RabN INT, IN p_Sifra_Art VARCHAR(20),
  IN p_Sif_Oper INT, IN p_IzrabKolic DECIMAL(18,4), IN p_VremeZastoj DECIMAL(18,4), IN p_PricinaZastoj VARCHAR(100),
  IN p_PresmIznos DECIMAL(18,2), IN p_Sif_Rabot BIGINT, IN p_Sifra_Smena INT, IN p_Datum DATETIME)
BEGIN
  INSERT INTO IzrabPoNorma (Sif_Rabot, Sifra_Smena, Datum, Sifra_Oe, Broj_RabN, Sifra_Art, Sif_Oper, IzrabKolic,
    VremeZastoj, PricinaZastoj, PresmIznos)
  VALUES (p_Sif_Rabot, p_Sifra_Smena, DATE(p_Datum), NULLIF(p_Sifra_Oe, 0), p_Broj_RabN, NULLIF(TRIM(p_Sifra_Art), ''),
    p_Sif_Oper, p_IzrabKolic, p_VremeZastoj, p_PricinaZastoj, p_PresmIznos);
END$$

CREATE PROCEDURE pl_BrisiIzrabPoNorma (IN p_Sif_Rabot BIGINT, IN p_Sifra_Smena INT, IN p_Datum DATETIME)
BEGIN
  DELETE FROM IzrabPoNorma WHERE Sif_Rabot = p_Sif_Rabot AND Sifra_Smena = p_Sifra_Smena AND Datum = DATE(p_Datum);
END$$

-- The output rows in a period (each end optional) of a company, worker and unit (the row's).
CREATE PROCEDURE pl_IzrabPoNorma (IN p_Sifra_Firma INT, IN p_DatumOd DATETIME, IN p_DatumDo DATETIME,
  IN p_Sif_Rabot INT, IN p_Sifra_Oe INT)
BEGIN
  SELECT i.Sif_Rabot AS Sif_rabot, r.ImeRab, i.Datum, CAST(i.Sifra_Smena AS CHAR) AS Sifra_Smena, i.Broj_RabN,
         i.Sifra_Art, IFNULL(k.ImeArt, '') AS ImeArt, CAST(i.Sif_Oper AS CHAR) AS Sif_Oper,
         IFNULL(IFNULL(l.ImeOper, o.ImeOper), '') AS ImeOper, i.IzrabKolic, i.VremeZastoj,
         IFNULL(i.PricinaZastoj, '') AS PricinaZastoj, i.PresmIznos, IFNULL(CAST(o.Sif_OperGr AS CHAR), '') AS Sif_OperGR
  FROM IzrabPoNorma i JOIN Rabotnik r ON r.Sifra_Rab = i.Sif_Rabot LEFT JOIN Katart k ON k.Sifra_Art = i.Sifra_Art
  LEFT JOIN Operac o ON o.Sif_Oper = i.Sif_Oper LEFT JOIN OperacListaArt l ON l.Sifra_Art = i.Sifra_Art AND l.Sif_Oper = i.Sif_Oper
  WHERE (p_Sifra_Firma IS NULL OR r.Sifra_Firma = p_Sifra_Firma) AND (p_DatumOd IS NULL OR i.Datum >= DATE(p_DatumOd))
    AND (p_DatumDo IS NULL OR i.Datum <= DATE(p_DatumDo)) AND (p_Sif_Rabot IS NULL OR i.Sif_Rabot = p_Sif_Rabot)
    AND (p_Sifra_Oe IS NULL OR i.Sifra_Oe = p_Sifra_Oe)
  ORDER BY i.Sif_Rabot, i.Datum, i.Sifra_Smena, i.ID;
END$$

-- Output rows of the period whose work order and operation got more reported, over all rows, than the
-- order's quantity (times the operation's repeats).
CREATE PROCEDURE pl_IzrabPoNormaNadminati (IN p_Sifra_Firma INT, IN p_DatumOd DATETIME, IN p_DatumDo DATETIME,
  IN p_Sif_Rabot INT, IN p_Sifra_Oe INT)
BEGIN
  SELECT x.Sif_Rabot AS Sif_rabot, r.ImeRab, x.Datum, CAST(x.Sifra_Smena AS CHAR) AS Sifra_Smena, x.Broj_RabN, x.Sifra_Art,
         IFNULL(k.ImeArt, '') AS ImeArt, CAST(x.Sif_Oper AS CHAR) AS Sif_Oper, IFNULL(IFNULL(l.ImeOper, o.ImeOper), '') AS ImeOper,
         x.IzrabKolic, n.Kolicina * IFNULL(NULLIF(l.Povtor, 0), 1) AS KolicRabNal,
         x.Vkupno - n.Kolicina * IFNULL(NULLIF(l.Povtor, 0), 1) AS PrijaveniPoveke
  FROM (SELECT i.*, SUM(i.IzrabKolic) OVER (PARTITION BY i.Broj_RabN, i.Sifra_Oe, i.Sif_Oper) AS Vkupno
        FROM IzrabPoNorma i WHERE i.Broj_RabN IS NOT NULL) x
  JOIN RabNal n ON n.Broj_RabN = x.Broj_RabN AND n.Sifra_Oe = x.Sifra_Oe
  JOIN Rabotnik r ON r.Sifra_Rab = x.Sif_Rabot LEFT JOIN Katart k ON k.Sifra_Art = x.Sifra_Art
  LEFT JOIN Operac o ON o.Sif_Oper = x.Sif_Oper LEFT JOIN OperacListaArt l ON l.Sifra_Art = x.Sifra_Art AND l.Sif_Oper = x.Sif_Oper
  WHERE x.Vkupno > n.Kolicina * IFNULL(NULLIF(l.Povtor, 0), 1)
    AND (p_Sifra_Firma IS NULL OR r.Sifra_Firma = p_Sifra_Firma) AND (p_DatumOd IS NULL OR x.Datum >= DATE(p_DatumOd))
    AND (p_DatumDo IS NULL OR x.Datum <= DATE(p_DatumDo)) AND (p_Sif_Rabot IS NULL OR x.Sif_Rabot = p_Sif_Rabot)
    AND (p_Sifra_Oe IS NULL OR x.Sifra_Oe = p_Sifra_Oe)
  ORDER BY x.Broj_RabN, x.Sif_Oper, x.Datum, x.Sif_Rabot;
END$$

-- Per worker: days worked, amount, quantity, downtime and performance (average share of the norm, %).
CREATE PROCEDURE pl_IzrabPoNormaZbirno (IN p_Sifra_Firma INT, IN p_DatumOd DATETIME, IN p_DatumDo DATETIME,
  IN p_Sif_Rabot INT, IN p_Sifra_Oe INT)
BEGIN
  SELECT ROW_NUMBER() OVER (ORDER BY z.Sif_Rabot) AS rbr, z.Sif_Rabot AS Sif_rabot, z.ImeRab, z.RabDena, z.Iznos, z.Kolic,
         z.VremeZastoj, ROUND(z.Ucinok * 100 / NULLIF(z.RabDena, 0), 2) AS Ucinok, z.Sifra_Firma,
         CAST(0 AS DECIMAL(18,2)) AS Prazna, CAST(0 AS DECIMAL(18,2)) AS Korekcija, z.Grupa
  FROM (SELECT i.Sif_Rabot, r.ImeRab, r.Sifra_Firma, IFNULL(g.ImeOrg, '') AS Grupa, COUNT(DISTINCT i.Datum) AS RabDena,
               SUM(i.PresmIznos) AS Iznos, SUM(i.IzrabKolic) AS Kolic, SUM(i.VremeZastoj) AS VremeZastoj,
               SUM(IFNULL(i.IzrabKolic / NULLIF(IFNULL(l.Br_Norma, o.Br_Norma), 0), 0)) AS Ucinok
        FROM IzrabPoNorma i JOIN Rabotnik r ON r.Sifra_Rab = i.Sif_Rabot LEFT JOIN OrgEd g ON g.Sifra_Oe = r.Sifra_Oe
        LEFT JOIN Operac o ON o.Sif_Oper = i.Sif_Oper LEFT JOIN OperacListaArt l ON l.Sifra_Art = i.Sifra_Art AND l.Sif_Oper = i.Sif_Oper
        WHERE (p_Sifra_Firma IS NULL OR r.Sifra_Firma = p_Sifra_Firma) AND (p_DatumOd IS NULL OR i.Datum >= DATE(p_DatumOd))
          AND (p_DatumDo IS NULL OR i.Datum <= DATE(p_DatumDo)) AND (p_Sif_Rabot IS NULL OR i.Sif_Rabot = p_Sif_Rabot)
          AND (p_Sifra_Oe IS NULL OR i.Sifra_Oe = p_Sifra_Oe)
        GROUP BY i.Sif_Rabot, r.ImeRab, r.Sifra_Firma, g.ImeOrg) z
  ORDER BY z.Sif_Rabot;
END$$

-- The operations lists of the articles in a code range (either end optional).
CREATE PROCEDURE pl_OperacListaArt (IN p_Sifra_ArtOd VARCHAR(20), IN p_Sifra_ArtDo VARCHAR(20))
BEGIN
  SELECT l.Sifra_Art, IFNULL(k.ImeArt, '') AS ImeArt, CAST(l.Sif_Oper AS CHAR) AS Sif_Oper,
         IFNULL(l.ImeOper, o.ImeOper) AS ImeOper, l.Br_Norma, l.Vreme_Izrab, CAST(l.Povtor AS CHAR) AS Povtor
  FROM OperacListaArt l JOIN Operac o ON o.Sif_Oper = l.Sif_Oper LEFT JOIN Katart k ON k.Sifra_Art = l.Sifra_Art
  WHERE (NULLIF(p_Sifra_ArtOd, '') IS NULL OR pl_SifKluc(l.Sifra_Art) >= pl_SifKluc(p_Sifra_ArtOd))
    AND (NULLIF(p_Sifra_ArtDo, '') IS NULL OR pl_SifKluc(l.Sifra_Art) <= pl_SifKluc(p_Sifra_ArtDo))
  ORDER BY pl_SifKluc(l.Sifra_Art), l.Sif_Oper;
END$$

DELIMITER ;
