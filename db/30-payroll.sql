-- Processing and exports (Obrabotki menu): the payroll calculation (pl_PresmPlata[KS|SR|OdNeto]), payment date,
-- achievement %, hour and previous-service corrections, the MPIN / PDD-GI / deductions / XML / treasury
-- files, ledger posting and the time-clock import. See 01-tables.sql for the convention.
--
-- How a month is calculated (pl_PresmPlataIzvrsi), all rates and limits from the data:
-- - PodMes (company, month): hours of the month, point value, EUR rate, contribution rates (PIO, health,
--   employment, additional health), personal tax rates PD1..PD3, water and chamber rates, the minimum
--   (Min_Plata_PIO) and maximum (MaxPlataPrid) contribution base; a missing rate falls back to KonfPL.
--   PodGod (year): personal exemption (Dan_Osl, Dan_Osl_Volonteri) and the tax bands (Mes_Bruto_Limit1/2).
-- - Each entered earning (VnZarab) gives a calculated line (PresmZarab) by its method (Zarab.Sif_NacPresZ):
--   0002 entered amount (foreign currency: Valuta 2, times Kurs_EUR), 0004 entered points x point value,
--   a method with NacinPresmZ.Kolku_Pros > 0 pays the hours at the average hourly pay of that many earlier
--   months (earnings marked 1 in Za_Prosek_Bol when the earning is marked 2 there, else in
--   Za_Prosek_Odmor), any other method pays hours x monthly pay / Sati_Mes x % (presence hours, Vid_Sati
--   P, also x achievement %). Monthly pay: the contract gross (Dog_brutoplata), else points x point value
--   x complexity coefficient; in the from-net calculation the employee's points are the agreed net pay.
-- - Derived earnings (Osn_Izved I) take their base earnings (ZarIzvedOsnovici; none listed: the presence
--   earnings), per registration when IzvedPoPrijava is D: 0003 % of the base amount, 0300 hours x base
--   hourly pay x %, 0301 (and the company's service earning Firmi.Sif_ZarabStaz, added by itself) the
--   service supplement: years of service x Firmi.Proc_Staz (at most MaxProc_Staz) % of the base.
-- - Gross = the lines + MesPodRab.Korekcija. Contributions on the gross held between the minimum and the
--   maximum base; what the minimum adds is the employer's top-up (Izn_Dopl_*). Personal tax: MK on gross
--   - contributions - exemption, SR on gross - exemption, KS on gross - contributions with the exemption as
--   a 0 % band; by bands PD1 / PD2 / PD3; none for Rabotnik.Dali_Danok N or MesPodRab.Celo_Osl D, less
--   MesPodRab.Proc_Osl %. Net = gross - contributions - tax. From net: the lines are net amounts and the
--   gross is found by iteration. Then deductions (VnZadr instalments, DrZadrski), advances, payout.

-- Deduction kinds hold a calculation method code (NacinPresmZ, 4 characters: 0090 / 0095 = percentage).
ALTER TABLE Zadrski MODIFY NacinObr CHAR(4);

DELIMITER $$

-- 'YYYY/MM' of the month n months before (n < 0: after) the given one.
CREATE FUNCTION pl_fGodMesPred (p_GodMes CHAR(7), p_n INT) RETURNS CHAR(7) DETERMINISTIC
BEGIN
  RETURN DATE_FORMAT(DATE_SUB(STR_TO_DATE(CONCAT(p_GodMes, '/01'), '%Y/%m/%d'), INTERVAL p_n MONTH), '%Y/%m');
END$$

-- A volunteer: an employee whose workplace status is named "Volonter..." (gets Dan_Osl_Volonteri).
CREATE FUNCTION pl_fVolonter (p_Sifra_Rab INT) RETURNS CHAR(1) READS SQL DATA
BEGIN
  RETURN IF(EXISTS (SELECT 1 FROM Rabotnik r JOIN StsRabMesto s ON s.Sif_StsRabMesto = r.Sif_StsRabMesto
                    WHERE r.Sifra_Rab = p_Sifra_Rab AND s.Ime_StsRabMesto LIKE 'Volont%'), 'D', 'N');
END$$

-- Contributions, personal tax and net of one gross amount for a company's month (see the top).
CREATE PROCEDURE pl_PresmDavacki (IN p_Firma INT, IN p_GodMes CHAR(7), IN p_Nacin CHAR(4),
  IN p_Bruto DECIMAL(18,2), IN p_DanOsl DECIMAL(18,2), IN p_BezDanok CHAR(1), IN p_ProcOsl DECIMAL(9,4),
  OUT o_Osn DECIMAL(18,2), OUT o_PIO DECIMAL(18,2), OUT o_Zdr DECIMAL(18,2), OUT o_Vrab DECIMAL(18,2),
  OUT o_Dopol DECIMAL(18,2), OUT o_DoplPIO DECIMAL(18,2), OUT o_DoplZdr DECIMAL(18,2),
  OUT o_DoplVrab DECIMAL(18,2), OUT o_DoplDopol DECIMAL(18,2), OUT o_PDOsn DECIMAL(18,2),
  OUT o_PD DECIMAL(18,2), OUT o_Neto DECIMAL(18,2))
BEGIN
  DECLARE vPIO, vZdr, vVrab, vDopol, vPD1, vPD2, vPD3 DECIMAL(9,4) DEFAULT 0;
  DECLARE vMin, vMax, vL1, vL2, vOsnRab, vB0 DECIMAL(18,2) DEFAULT 0;
  DECLARE vPD DECIMAL(18,4);
  SELECT IFNULL(pm.Proc_PIO, k.Proc_PIO), IFNULL(pm.Proc_ZDR, k.Proc_ZDR), IFNULL(pm.Proc_Vrab, k.Proc_VRAB),
         IFNULL(pm.Proc_DopolZdr, k.Proc_DopolZdr), IFNULL(pm.Proc_PD1, k.Proc_PD1), IFNULL(pm.Proc_PD2, k.Proc_PD2),
         IFNULL(pm.Proc_PD3, k.Proc_PD3), IFNULL(pm.Min_Plata_PIO, 0), IFNULL(pm.MaxPlataPrid, 0)
    INTO vPIO, vZdr, vVrab, vDopol, vPD1, vPD2, vPD3, vMin, vMax
    FROM PodMes pm JOIN KonfPL k WHERE pm.Sifra_Firma = p_Firma AND pm.GodMes = p_GodMes LIMIT 1;
  SELECT IFNULL(MAX(Mes_Bruto_Limit1), 0), IFNULL(MAX(Mes_Bruto_Limit2), 0) INTO vL1, vL2
    FROM PodGod WHERE Godina = LEFT(p_GodMes, 4);
  SET vPIO = IFNULL(vPIO, 0), vZdr = IFNULL(vZdr, 0), vVrab = IFNULL(vVrab, 0), vDopol = IFNULL(vDopol, 0);
  -- The employee pays on the gross up to the maximum base; the employer tops up to the minimum base.
  SET vOsnRab = IF(vMax > 0, LEAST(p_Bruto, vMax), p_Bruto);
  SET o_Osn = IF(p_Bruto > 0, GREATEST(vOsnRab, vMin), 0);
  SET o_PIO = ROUND(vOsnRab * vPIO / 100, 2), o_Zdr = ROUND(vOsnRab * vZdr / 100, 2),
      o_Vrab = ROUND(vOsnRab * vVrab / 100, 2), o_Dopol = ROUND(vOsnRab * vDopol / 100, 2);
  SET o_DoplPIO = ROUND((o_Osn - vOsnRab) * vPIO / 100, 2), o_DoplZdr = ROUND((o_Osn - vOsnRab) * vZdr / 100, 2),
      o_DoplVrab = ROUND((o_Osn - vOsnRab) * vVrab / 100, 2), o_DoplDopol = ROUND((o_Osn - vOsnRab) * vDopol / 100, 2);
  IF p_Nacin = 'SR' THEN
    SET o_PDOsn = GREATEST(p_Bruto - p_DanOsl, 0);
  ELSEIF p_Nacin = 'KS' THEN
    SET o_PDOsn = GREATEST(p_Bruto - o_PIO - o_Zdr - o_Vrab - o_Dopol, 0), vB0 = p_DanOsl;
  ELSE
    SET o_PDOsn = GREATEST(p_Bruto - o_PIO - o_Zdr - o_Vrab - o_Dopol - p_DanOsl, 0);
  END IF;
  -- Bands: PD1 from vB0 to Limit1, PD2 to Limit2, PD3 above (an empty limit: no further band).
  IF vL1 <= 0 THEN SET vL1 = 999999999999; END IF;
  IF vL2 <= vL1 THEN SET vL2 = 999999999999; END IF;
  SET vPD = IFNULL(vPD1, 0) * GREATEST(LEAST(o_PDOsn, vL1) - vB0, 0)
          + IFNULL(vPD2, 0) * GREATEST(LEAST(o_PDOsn, vL2) - vL1, 0)
          + IFNULL(vPD3, 0) * GREATEST(o_PDOsn - vL2, 0);
  SET o_PD = IF(p_BezDanok = 'D', 0, ROUND(vPD / 100 * (100 - IFNULL(p_ProcOsl, 0)) / 100, 2));
  SET o_Neto = p_Bruto - o_PIO - o_Zdr - o_Vrab - o_Dopol - o_PD;
END$$

-- Hours and days of an employee's calculated month from its lines: fund hours, presence (R_) and
-- compensation (B_) hours, days at 8 hours.
CREATE PROCEDURE pl_PresmSatiPresMak (IN p_Firma INT, IN p_GodMes CHAR(7), IN p_Rab INT)
BEGIN
  DECLARE vFond, vRS, vBS INT;
  DECLARE vRI, vBI DECIMAL(18,2);
  SELECT IFNULL(SUM(IF(z.Vo_MesFondSati = 'D', p.Sati, 0)), 0), IFNULL(SUM(IF(z.Vid_Sati = 'P', p.Sati, 0)), 0),
         IFNULL(SUM(IF(z.Vid_Sati = 'P', p.Izn_Bruto, 0)), 0), IFNULL(SUM(IF(z.Vid_Sati = 'N', p.Sati, 0)), 0),
         IFNULL(SUM(IF(z.Vid_Sati = 'N', p.Izn_Bruto, 0)), 0)
    INTO vFond, vRS, vRI, vBS, vBI
    FROM PresmZarab p JOIN Zarab z ON z.Sif_Zarab = p.Sif_Zarab
    WHERE p.Sifra_Firma = p_Firma AND p.GodMes = p_GodMes AND p.Sif_Rabot = p_Rab;
  UPDATE Pres_mak SET SatiFond = vFond, R_Sati = vRS, R_Dena = ROUND(vRS / 8), R_Iznos = vRI,
         B_Sati = vBS, B_Dena = ROUND(vBS / 8), B_Iznos = vBI
    WHERE Sifra_Firma = p_Firma AND GodMes = p_GodMes AND Sif_Rabot = p_Rab AND Sif_Zadr = 0;
END$$

-- The calculation of a month for a company, an employee's org unit and a code range (Od alone: one
-- employee). p_Nacin: MK, KS, SR or NETO (from net). Old results of the range are replaced.
CREATE PROCEDURE pl_PresmPlataIzvrsi (IN p_Firma INT, IN p_GodMes CHAR(7), IN p_Oe INT, IN p_Od INT, IN p_Do INT,
  IN p_StazVoMeseci CHAR(1), IN p_IzvedPoPrijava CHAR(1), IN p_NamaliBrutoZaStaz CHAR(1),
  IN p_PresmStazSamoOdPreth CHAR(1), IN p_MinatTrudOdBodovi CHAR(1), IN p_Nacin CHAR(4))
BEGIN
  DECLARE vKraj, vKrajZ INT DEFAULT 0;
  DECLARE vRab, vOeRab, vSatiMes, vZarStaz, vZar, vPrij, vOe, vSati, vIt INT;
  DECLARE vNacDrz CHAR(4) DEFAULT IF(p_Nacin = 'NETO', 'MK', p_Nacin);
  DECLARE vVredBodMes, vKurs, vVredBod, vBrBoda, vKoef, vProcStaz, vMaxProcStaz, vStaz, vOstv, vProcOsl,
          vPct, vProcStazRab DECIMAL(18,4);
  DECLARE vPlata, vKorekc, vDanOsl, vDanOslV, vDanOslRab, vOsn, vOsnSati, vIzn, vBruto, vNetoCel, vRazl, vSuma,
          vOsnovica, vPIO, vZdr, vVrab, vDopol, vDPIO, vDZdr, vDVrab, vDDopol, vPDOsn, vPD, vNeto, vAvans,
          vZadr DECIMAL(18,2);
  DECLARE vNaklon DECIMAL(18,6);
  DECLARE vBezDanok, vVol CHAR(1);
  DECLARE vNacZ CHAR(4);
  DECLARE vPrg VARCHAR(11);
  DECLARE vPrj VARCHAR(20);
  DECLARE cRab CURSOR FOR
    SELECT r.Sifra_Rab FROM Rabotnik r
    WHERE r.Sifra_Rab IN (SELECT v.Sif_Rabot FROM VnZarab v WHERE v.Sifra_Firma = p_Firma AND v.GodMes = p_GodMes)
      AND (p_Oe IS NULL OR r.Sifra_Oe = p_Oe) AND (p_Od IS NULL OR r.Sifra_Rab >= p_Od)
      AND (IFNULL(p_Do, p_Od) IS NULL OR r.Sifra_Rab <= IFNULL(p_Do, p_Od))
    ORDER BY r.Sifra_Rab;
  -- Derived earnings entered for the employee, then the company's service earning when not entered.
  DECLARE cIzv CURSOR FOR
    SELECT v.Sif_Zarab, IFNULL(v.Br_Prijava, 1), IFNULL(v.Sifra_Oe, vOeRab), v.Sif_Progr, v.Sifra_Prj,
           IFNULL(v.Sati, 0), IFNULL(NULLIF(v.Procent, 0), IFNULL(NULLIF(z.Procent, 0), 100)),
           IF(v.Sif_Zarab = vZarStaz, '0301', z.Sif_NacPresZ)
      FROM VnZarab v JOIN Zarab z ON z.Sif_Zarab = v.Sif_Zarab
      WHERE v.Sifra_Firma = p_Firma AND v.GodMes = p_GodMes AND v.Sif_Rabot = vRab AND z.Osn_Izved = 'I'
    UNION ALL
    SELECT vZarStaz, 1, vOeRab, NULL, NULL, 0, 100, '0301' FROM DUAL
      WHERE vZarStaz IS NOT NULL AND vProcStazRab > 0
        AND NOT EXISTS (SELECT 1 FROM VnZarab v WHERE v.Sifra_Firma = p_Firma AND v.GodMes = p_GodMes
                          AND v.Sif_Rabot = vRab AND v.Sif_Zarab = vZarStaz);
  DECLARE CONTINUE HANDLER FOR NOT FOUND SET vKraj = 1;

  IF p_GodMes IS NULL OR p_GodMes NOT REGEXP '^[0-9]{4}/(0[1-9]|1[0-2])$' THEN
    SIGNAL SQLSTATE '45000' SET MYSQL_ERRNO = 50001, MESSAGE_TEXT = 'Pogresen mesec (GGGG/MM)';
  END IF;
  IF NOT EXISTS (SELECT 1 FROM PodMes WHERE Sifra_Firma = p_Firma AND GodMes = p_GodMes) THEN
    SIGNAL SQLSTATE '45000' SET MYSQL_ERRNO = 50002,
      MESSAGE_TEXT = 'Nema mesecni parametri (PodMes) za firmata i mesecot';
  END IF;
  SELECT IFNULL(NULLIF(pm.Sati_Mes, 0), 1), IFNULL(NULLIF(pm.Vred_Bod, 0), 1), IFNULL(pm.Kurs_EUR, 1)
    INTO vSatiMes, vVredBodMes, vKurs FROM PodMes pm WHERE pm.Sifra_Firma = p_Firma AND pm.GodMes = p_GodMes;
  SELECT f.Sif_ZarabStaz, IFNULL(f.Proc_Staz, 0), IFNULL(f.MaxProc_Staz, 0) INTO vZarStaz, vProcStaz, vMaxProcStaz
    FROM Firmi f WHERE f.Sifra_Firma = p_Firma;
  SELECT IFNULL(MAX(Dan_Osl), 0), IFNULL(MAX(Dan_Osl_Volonteri), 0) INTO vDanOsl, vDanOslV
    FROM PodGod WHERE Godina = LEFT(p_GodMes, 4);

  DELETE p FROM PresmZarab p JOIN Rabotnik r ON r.Sifra_Rab = p.Sif_Rabot
    WHERE p.Sifra_Firma = p_Firma AND p.GodMes = p_GodMes AND (p_Oe IS NULL OR r.Sifra_Oe = p_Oe)
      AND (p_Od IS NULL OR r.Sifra_Rab >= p_Od) AND (IFNULL(p_Do, p_Od) IS NULL OR r.Sifra_Rab <= IFNULL(p_Do, p_Od));
  -- (Advances entered as deductions, pl_VnAvansiPresmZadr, stay.)
  DELETE p FROM PresmZadr p JOIN Rabotnik r ON r.Sifra_Rab = p.Sif_Rabot
    WHERE p.Sifra_Firma = p_Firma AND p.GodMes = p_GodMes AND (p_Oe IS NULL OR r.Sifra_Oe = p_Oe)
      AND (p_Od IS NULL OR r.Sifra_Rab >= p_Od) AND (IFNULL(p_Do, p_Od) IS NULL OR r.Sifra_Rab <= IFNULL(p_Do, p_Od))
      AND NOT EXISTS (SELECT 1 FROM Avansi a WHERE a.Sifra_Firma = p.Sifra_Firma AND a.GodMes = p.GodMes
                        AND a.Sif_Rabot = p.Sif_Rabot AND a.Sif_Zadr = p.Sif_Zadr);
  DELETE p FROM Pres_mak p JOIN Rabotnik r ON r.Sifra_Rab = p.Sif_Rabot
    WHERE p.Sifra_Firma = p_Firma AND p.GodMes = p_GodMes AND p.Sif_Zadr = 0 AND (p_Oe IS NULL OR r.Sifra_Oe = p_Oe)
      AND (p_Od IS NULL OR r.Sifra_Rab >= p_Od) AND (IFNULL(p_Do, p_Od) IS NULL OR r.Sifra_Rab <= IFNULL(p_Do, p_Od));

  OPEN cRab;
  rab: LOOP
    SET vKraj = 0;
    FETCH cRab INTO vRab;
    IF vKraj = 1 THEN LEAVE rab; END IF;

    -- The employee's month: points, point value, coefficient, achievement % (each 0: not given), exemptions, correction.
    SELECT r.Sifra_Oe, IFNULL(NULLIF(m.Br_Boda, 0), IFNULL(r.Br_Boda, 0)), IFNULL(NULLIF(m.Vred_Bod, 0), vVredBodMes),
           IFNULL(NULLIF(r.Koef_Sloz, 0), 1), IFNULL(NULLIF(m.Proc_Ostv, 0), 100), IFNULL(m.Proc_Osl, 0), IFNULL(m.Korekcija, 0),
           IF(r.Dali_Danok = 'N' OR m.Celo_Osl = 'D', 'D', 'N'), IFNULL(r.Staz_Vk, 0),
           IF(IFNULL(r.Dog_brutoplata, 0) > 0 AND p_Nacin <> 'NETO', r.Dog_brutoplata, NULL)
      INTO vOeRab, vBrBoda, vVredBod, vKoef, vOstv, vProcOsl, vKorekc, vBezDanok, vStaz, vPlata
      FROM Rabotnik r LEFT JOIN MesPodRab m ON m.Sifra_Firma = p_Firma AND m.Sif_Rabot = r.Sifra_Rab AND m.GodMes = p_GodMes
      WHERE r.Sifra_Rab = vRab;
    SET vVol = pl_fVolonter(vRab);
    -- Years of service: previous service (Staz_Vk, in months when StazVoMeseci is D) plus the periods in
    -- this company (Staz rows not at another firm) to the end of the month.
    SET vStaz = IF(p_StazVoMeseci = 'D', vStaz, vStaz * 12);
    IF IFNULL(p_PresmStazSamoOdPreth, 'N') <> 'D' THEN
      SET vStaz = vStaz + IFNULL((SELECT SUM(TIMESTAMPDIFF(MONTH, s.DatumOd,
                    LEAST(IFNULL(s.DatumDo, '9999-12-31'), LAST_DAY(STR_TO_DATE(CONCAT(p_GodMes, '/01'), '%Y/%m/%d')))))
                  FROM Staz s WHERE s.Sifra_Rab = vRab AND IFNULL(s.Staz_DrFirma, 'N') <> 'D'
                    AND s.DatumOd <= LAST_DAY(STR_TO_DATE(CONCAT(p_GodMes, '/01'), '%Y/%m/%d'))), 0);
    END IF;
    SET vStaz = FLOOR(vStaz / 12);
    SET vProcStazRab = vStaz * vProcStaz;
    IF vMaxProcStaz > 0 THEN SET vProcStazRab = LEAST(vProcStazRab, vMaxProcStaz); END IF;
    -- Monthly pay for the hour-paid earnings (from net: the agreed net pay is the employee's points).
    IF p_Nacin = 'NETO' THEN
      SET vPlata = vBrBoda;
    ELSEIF vPlata IS NULL THEN
      SET vPlata = vBrBoda * vVredBod * vKoef;
    END IF;
    IF p_NamaliBrutoZaStaz = 'D' AND vZarStaz IS NOT NULL THEN
      SET vPlata = vPlata / (1 + vProcStazRab / 100);
    END IF;

    -- Basic earnings.
    INSERT INTO PresmZarab (Sifra_Firma, GodMes, Sif_Rabot, Br_Prijava, Sif_Zarab, Sifra_Oe, Sif_Progr, Sifra_Prj,
                            Sati, Bodovi, Procent, Dopl, Iznos, Izn_Bruto)
    SELECT p_Firma, p_GodMes, vRab, y.Br_Prijava, y.Sif_Zarab, y.Sifra_Oe, y.Sif_Progr, y.Sifra_Prj, y.Sati, y.Bodovi,
           y.Pct, 0, y.Izn, y.Izn
      FROM (SELECT x.*, ROUND(CASE
              WHEN x.Kolku_Pros > 0 THEN x.Sati * x.Pct / 100 * IFNULL(
                (SELECT SUM(pp.Izn_Bruto) / NULLIF(SUM(pp.Sati), 0)
                   FROM PresmZarab pp JOIN Zarab zp ON zp.Sif_Zarab = pp.Sif_Zarab
                   WHERE pp.Sifra_Firma = p_Firma AND pp.Sif_Rabot = vRab AND pp.GodMes < p_GodMes
                     AND pp.GodMes >= pl_fGodMesPred(p_GodMes, x.Kolku_Pros)
                     AND IF(x.Za_Prosek_Bol = '2', zp.Za_Prosek_Bol, zp.Za_Prosek_Odmor) = '1'), vPlata / vSatiMes)
              WHEN x.Sif_NacPresZ = '0002' OR (x.Sati = 0 AND x.Iznos <> 0) THEN x.Iznos * IF(x.Valuta = '2', vKurs, 1)
              WHEN x.Sif_NacPresZ = '0004' THEN IFNULL(x.Bodovi, 0) * vVredBod
              ELSE x.Sati * vPlata / vSatiMes * x.Pct / 100 * IF(x.Vid_Sati = 'P', vOstv / 100, 1)
            END, 2) AS Izn
          FROM (SELECT IFNULL(v.Br_Prijava, 1) AS Br_Prijava, v.Sif_Zarab, IFNULL(v.Sifra_Oe, vOeRab) AS Sifra_Oe,
                       v.Sif_Progr, v.Sifra_Prj, IFNULL(v.Sati, 0) AS Sati, v.Bodovi, IFNULL(v.Iznos, 0) AS Iznos,
                       IFNULL(NULLIF(v.Procent, 0), IFNULL(NULLIF(z.Procent, 0), 100)) AS Pct, z.Sif_NacPresZ, z.Valuta,
                       z.Vid_Sati, z.Za_Prosek_Bol, IFNULL(n.Kolku_Pros, 0) AS Kolku_Pros
                  FROM VnZarab v JOIN Zarab z ON z.Sif_Zarab = v.Sif_Zarab
                  LEFT JOIN NacinPresmZ n ON n.Sif_NacPresZ = z.Sif_NacPresZ
                  WHERE v.Sifra_Firma = p_Firma AND v.GodMes = p_GodMes AND v.Sif_Rabot = vRab
                    AND IFNULL(z.Osn_Izved, 'O') <> 'I') x) y;

    -- Derived earnings from their bases.
    OPEN cIzv;
    izv: LOOP
      SET vKraj = 0;
      FETCH cIzv INTO vZar, vPrij, vOe, vPrg, vPrj, vSati, vPct, vNacZ;
      IF vKraj = 1 THEN LEAVE izv; END IF;
      SELECT IFNULL(SUM(p.Iznos), 0), IFNULL(SUM(p.Sati), 0) INTO vOsn, vOsnSati
        FROM PresmZarab p JOIN Zarab zp ON zp.Sif_Zarab = p.Sif_Zarab
        WHERE p.Sifra_Firma = p_Firma AND p.GodMes = p_GodMes AND p.Sif_Rabot = vRab AND IFNULL(zp.Osn_Izved, 'O') <> 'I'
          AND (p_IzvedPoPrijava <> 'D' OR p_IzvedPoPrijava IS NULL OR p.Br_Prijava = vPrij)
          AND (EXISTS (SELECT 1 FROM ZarIzvedOsnovici o WHERE o.Sif_ZarabIzv = vZar AND o.Sif_ZarabOsn = p.Sif_Zarab)
               OR (zp.Vid_Sati = 'P' AND NOT EXISTS (SELECT 1 FROM ZarIzvedOsnovici o WHERE o.Sif_ZarabIzv = vZar)));
      IF vNacZ = '0301' THEN
        SET vPct = vProcStazRab;
        IF p_MinatTrudOdBodovi = 'D' THEN SET vOsn = vBrBoda * vVredBod * vOsnSati / vSatiMes; END IF;
        SET vIzn = ROUND(vOsn * vPct / 100, 2);
      ELSEIF vNacZ = '0300' THEN
        SET vIzn = ROUND(vSati * IFNULL(vOsn / NULLIF(vOsnSati, 0), 0) * vPct / 100, 2);
      ELSE
        SET vIzn = ROUND(vOsn * vPct / 100, 2);
      END IF;
      IF vIzn <> 0 OR vSati <> 0 THEN
        INSERT INTO PresmZarab (Sifra_Firma, GodMes, Sif_Rabot, Br_Prijava, Sif_Zarab, Sifra_Oe, Sif_Progr, Sifra_Prj,
                                Sati, Bodovi, Procent, Dopl, Iznos, Izn_Bruto)
          VALUES (p_Firma, p_GodMes, vRab, vPrij, vZar, vOe, vPrg, vPrj, vSati, NULL, vPct, 0, vIzn, vIzn);
      END IF;
    END LOOP;
    CLOSE cIzv;

    -- A line without a programme is split by the employee's fixed programme shares (ProgramiRasp).
    INSERT INTO PresmZarab (Sifra_Firma, GodMes, Sif_Rabot, Br_Prijava, Sif_Zarab, Sifra_Oe, Sif_Progr, Sifra_Prj,
                            Sati, Bodovi, Procent, Dopl, Iznos, Izn_Bruto)
      SELECT p.Sifra_Firma, p.GodMes, p.Sif_Rabot, p.Br_Prijava, p.Sif_Zarab, p.Sifra_Oe, g.Sif_Progr,
             IFNULL(g.Sifra_Prj, p.Sifra_Prj), ROUND(p.Sati * g.Procent / 100), p.Bodovi, p.Procent, 0,
             ROUND(p.Iznos * g.Procent / 100, 2), ROUND(p.Izn_Bruto * g.Procent / 100, 2)
        FROM PresmZarab p JOIN ProgramiRasp g ON g.Sif_Rabot = p.Sif_Rabot AND g.Sif_Zarab = p.Sif_Zarab
        WHERE p.Sifra_Firma = p_Firma AND p.GodMes = p_GodMes AND p.Sif_Rabot = vRab AND p.Sif_Progr IS NULL;
    DELETE p FROM PresmZarab p
      WHERE p.Sifra_Firma = p_Firma AND p.GodMes = p_GodMes AND p.Sif_Rabot = vRab AND p.Sif_Progr IS NULL
        AND EXISTS (SELECT 1 FROM ProgramiRasp g WHERE g.Sif_Rabot = p.Sif_Rabot AND g.Sif_Zarab = p.Sif_Zarab);

    SELECT IFNULL(SUM(Iznos), 0) + vKorekc INTO vSuma
      FROM PresmZarab WHERE Sifra_Firma = p_Firma AND GodMes = p_GodMes AND Sif_Rabot = vRab;
    SET vDanOslRab = IF(vVol = 'D', vDanOslV, vDanOsl);
    IF p_Nacin = 'NETO' THEN
      -- From net: the gross whose net is the lines' sum (the net falls linearly within a tax band).
      SELECT (100 - IFNULL(pm.Proc_PIO, k.Proc_PIO) - IFNULL(pm.Proc_ZDR, k.Proc_ZDR) - IFNULL(pm.Proc_Vrab, k.Proc_VRAB)
              - IFNULL(pm.Proc_DopolZdr, k.Proc_DopolZdr)) / 100 * (100 - IF(vBezDanok = 'D', 0, IFNULL(pm.Proc_PD1, k.Proc_PD1))) / 100
        INTO vNaklon FROM PodMes pm JOIN KonfPL k WHERE pm.Sifra_Firma = p_Firma AND pm.GodMes = p_GodMes LIMIT 1;
      SET vNetoCel = vSuma, vBruto = ROUND(vSuma / vNaklon, 2), vIt = 0;
      iter: LOOP
        CALL pl_PresmDavacki(p_Firma, p_GodMes, vNacDrz, vBruto, vDanOslRab, vBezDanok, vProcOsl, vOsnovica, vPIO, vZdr,
                             vVrab, vDopol, vDPIO, vDZdr, vDVrab, vDDopol, vPDOsn, vPD, vNeto);
        SET vRazl = vNetoCel - vNeto, vIt = vIt + 1;
        IF ABS(vRazl) < 0.005 OR vIt > 40 THEN LEAVE iter; END IF;
        SET vBruto = vBruto + IF(ABS(vRazl) < 0.05, SIGN(vRazl) * 0.01, ROUND(vRazl / vNaklon, 2));
      END LOOP;
      -- A cent the rounding cannot reach is left to the tax (or the gross), so the net is as agreed.
      IF vRazl <> 0 THEN
        IF vPD > 0 THEN SET vPD = vPD - vRazl; ELSE SET vBruto = vBruto + vRazl; END IF;
        SET vNeto = vNetoCel;
      END IF;
      -- The lines' gross shares; the rounding rest goes to the largest line.
      UPDATE PresmZarab SET Izn_Bruto = IF(vSuma = 0, 0, ROUND(Iznos * vBruto / vSuma, 2))
        WHERE Sifra_Firma = p_Firma AND GodMes = p_GodMes AND Sif_Rabot = vRab;
      SELECT vBruto - IFNULL(SUM(Izn_Bruto), 0) INTO vRazl
        FROM PresmZarab WHERE Sifra_Firma = p_Firma AND GodMes = p_GodMes AND Sif_Rabot = vRab;
      UPDATE PresmZarab SET Izn_Bruto = Izn_Bruto + vRazl
        WHERE Sifra_Firma = p_Firma AND GodMes = p_GodMes AND Sif_Rabot = vRab AND vKorekc = 0
        ORDER BY Iznos DESC LIMIT 1;
    ELSE
      SET vBruto = vSuma;
      CALL pl_PresmDavacki(p_Firma, p_GodMes, vNacDrz, vBruto, vDanOslRab, vBezDanok, vProcOsl, vOsnovica, vPIO, vZdr,
                           vVrab, vDopol, vDPIO, vDZdr, vDVrab, vDDopol, vPDOsn, vPD, vNeto);
    END IF;

    -- Advances already paid this month: their calculated rows, else their entered net.
    SELECT IFNULL(SUM(Izn_Neto), 0) INTO vAvans FROM Pres_mak
      WHERE Sifra_Firma = p_Firma AND GodMes = p_GodMes AND Sif_Rabot = vRab AND Sif_Zadr <> 0;
    IF vAvans = 0 THEN
      SELECT IFNULL(SUM(Iznos_Neto), 0) INTO vAvans FROM Avansi
        WHERE Sifra_Firma = p_Firma AND GodMes = p_GodMes AND Sif_Rabot = vRab;
    END IF;

    INSERT INTO Pres_mak (Sifra_Firma, GodMes, Sif_Rabot, Sif_Zadr, Sifra_Oe, Sif_Progr, Sif_RabMesto, Sif_Opst_Rab,
        Sif_Opst_Zivee, Sif_Banka, Rab_Smetka, Br_Boda, Koef_Sloz, Vred_Bod, VkStaz, Proc_Staz, Dog_brutoplata,
        Procent, Izn_Bruto, Osnovica, Izn_PIO, Izn_Zdr, Izn_Vrab, Izn_DopolZdr, Izn_Dopl_PIO, Izn_Dopl_Zdr,
        Izn_Dopl_Vrab, Izn_Dopl_DopolZdr, Izn_Vodostop, Izn_KomoraRM, Izn_KomoraDr, Izn_ProfZ, Dan_Osl, PD_Osn,
        Izn_PD, Izn_Neto, Avans, Zadrski, Za_Isplata, DatumIspl)
    SELECT p_Firma, p_GodMes, vRab, 0, r.Sifra_Oe, r.Sif_Progr, r.Sif_RabMesto, r.Sif_Opst_Rab, r.Sif_Opst_Zivee,
        r.Sif_Banka, r.Rab_Smetka, vBrBoda, vKoef, vVredBod, vStaz, vProcStazRab, r.Dog_brutoplata, vOstv, vBruto,
        vOsnovica, vPIO, vZdr, vVrab, vDopol, vDPIO, vDZdr, vDVrab, vDDopol,
        ROUND(vBruto * IFNULL(pm.Proc_Vodostop, k.Proc_Vodost) / 100, 2),
        ROUND(vBruto * IFNULL(pm.Proc_Komora_RM, k.Proc_StopKom) / 100, 2),
        ROUND(vBruto * IFNULL(pm.Proc_Komora_Dr, 0) / 100, 2), 0,
        IF(vBezDanok = 'D', 0, LEAST(vDanOslRab, GREATEST(vBruto - vPIO - vZdr - vVrab - vDopol, 0))), vPDOsn, vPD, vNeto,
        vAvans, 0, vNeto - vAvans, pm.DatumIsp
      FROM Rabotnik r JOIN PodMes pm ON pm.Sifra_Firma = p_Firma AND pm.GodMes = p_GodMes JOIN KonfPL k
      WHERE r.Sifra_Rab = vRab LIMIT 1;
    CALL pl_PresmSatiPresMak(p_Firma, p_GodMes, vRab);

    -- Deductions: standing instalments of the month (0090: % of net, 0095: % of the earnings marked as
    -- base for percentage deductions; otherwise the first / monthly instalment, at most what is left of
    -- the total) and the month's one-off deductions.
    INSERT INTO PresmZadr (Sifra_Firma, GodMes, Sif_Rabot, Sif_Zadr, Sifra_Oe, Sif_Primatel, Dogovor_Br, Iznos)
    SELECT p_Firma, p_GodMes, vRab, x.Sif_Zadr, vOeRab, x.Sif_Primatel, x.Dogovor_Br, x.Izn
      FROM (SELECT d.Sif_Zadr, d.Sif_Primatel, d.Dogovor_Br, ROUND(CASE
          WHEN zd.NacinObr = '0090' THEN vNeto * IFNULL(d.Mes_Rata, 0) / 100
          WHEN zd.NacinObr = '0095' THEN IFNULL(d.Mes_Rata, 0) / 100 *
            (SELECT IFNULL(SUM(p.Izn_Bruto), 0) FROM PresmZarab p JOIN Zarab z ON z.Sif_Zarab = p.Sif_Zarab
              WHERE p.Sifra_Firma = p_Firma AND p.GodMes = p_GodMes AND p.Sif_Rabot = vRab AND z.Osn_ProcZadr = 'D')
          WHEN IFNULL(d.Vk_Iznos, 0) > 0 THEN LEAST(
            IF(d.Poc_Mesec = p_GodMes AND IFNULL(d.Prva_Rata, 0) > 0, d.Prva_Rata, IFNULL(d.Mes_Rata, 0)),
            GREATEST(d.Vk_Iznos - (SELECT IFNULL(SUM(pz.Iznos), 0) FROM PresmZadr pz
              WHERE pz.Sifra_Firma = p_Firma AND pz.Sif_Rabot = vRab AND pz.Sif_Zadr = d.Sif_Zadr
                AND pz.GodMes >= d.Poc_Mesec AND pz.GodMes < p_GodMes
                AND IFNULL(pz.Dogovor_Br, '') = IFNULL(d.Dogovor_Br, '')), 0))
          ELSE IF(d.Poc_Mesec = p_GodMes AND IFNULL(d.Prva_Rata, 0) > 0, d.Prva_Rata, IFNULL(d.Mes_Rata, 0))
        END, 2) AS Izn
        FROM VnZadr d JOIN Zadrski zd ON zd.Sif_Zadr = d.Sif_Zadr
        WHERE d.Sifra_Firma = p_Firma AND d.Sif_Rabot = vRab AND d.Poc_Mesec <= p_GodMes
          AND IFNULL(NULLIF(d.Kr_Mesec, ''), '9999/99') >= p_GodMes) x
      WHERE x.Izn > 0;
    INSERT INTO PresmZadr (Sifra_Firma, GodMes, Sif_Rabot, Sif_Zadr, Sifra_Oe, Sif_Primatel, Dogovor_Br, Iznos)
    SELECT p_Firma, p_GodMes, vRab, d.Sif_Zadr, IFNULL(d.Sifra_Oe, vOeRab), d.Sif_Primatel, d.Dogovor, d.Iznos
      FROM DrZadrski d WHERE d.Sifra_Firma = p_Firma AND d.GodMes = p_GodMes AND d.Sif_Rabot = vRab AND d.Iznos <> 0;
    SELECT IFNULL(SUM(pz.Iznos), 0) INTO vZadr FROM PresmZadr pz
      WHERE pz.Sifra_Firma = p_Firma AND pz.GodMes = p_GodMes AND pz.Sif_Rabot = vRab
        AND NOT EXISTS (SELECT 1 FROM Avansi a WHERE a.Sifra_Firma = p_Firma AND a.GodMes = p_GodMes
                          AND a.Sif_Rabot = vRab AND a.Sif_Zadr = pz.Sif_Zadr);
    UPDATE Pres_mak SET Zadrski = vZadr, Za_Isplata = Izn_Neto - Avans - vZadr
      WHERE Sifra_Firma = p_Firma AND GodMes = p_GodMes AND Sif_Rabot = vRab AND Sif_Zadr = 0;
  END LOOP;
  CLOSE cRab;

  -- The company's current calculation month moves forward.
  UPDATE Firmi SET Tek_GodMes_Pres = p_GodMes
    WHERE Sifra_Firma = p_Firma AND IFNULL(Tek_GodMes_Pres, '') < p_GodMes;
END$$

CREATE PROCEDURE pl_PresmPlata (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_Sifra_Oe INT, IN p_Sifra_Rab_Od INT,
  IN p_Sifra_Rab_Do INT, IN p_StazVoMeseci CHAR(1), IN p_IzvedPoPrijava CHAR(1), IN p_NamaliBrutoZaStaz CHAR(1),
  IN p_PresmStazSamoOdPreth CHAR(1), IN p_MinatTrudOdBodovi CHAR(1))
BEGIN
  CALL pl_PresmPlataIzvrsi(p_Sifra_Firma, p_GodMes, p_Sifra_Oe, p_Sifra_Rab_Od, p_Sifra_Rab_Do, p_StazVoMeseci,
    p_IzvedPoPrijava, p_NamaliBrutoZaStaz, p_PresmStazSamoOdPreth, p_MinatTrudOdBodovi, 'MK');
END$$

CREATE PROCEDURE pl_PresmPlataKS (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_Sifra_Oe INT, IN p_Sifra_Rab_Od INT,
  IN p_Sifra_Rab_Do INT, IN p_StazVoMeseci CHAR(1), IN p_IzvedPoPrijava CHAR(1), IN p_NamaliBrutoZaStaz CHAR(1),
  IN p_PresmStazSamoOdPreth CHAR(1), IN p_MinatTrudOdBodovi CHAR(1))
BEGIN
  CALL pl_PresmPlataIzvrsi(p_Sifra_Firma, p_GodMes, p_Sifra_Oe, p_Sifra_Rab_Od, p_Sifra_Rab_Do, p_StazVoMeseci,
    p_IzvedPoPrijava, p_NamaliBrutoZaStaz, p_PresmStazSamoOdPreth, p_MinatTrudOdBodovi, 'KS');
END$$

CREATE PROCEDURE pl_PresmPlataSR (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_Sifra_Oe INT, IN p_Sifra_Rab_Od INT,
  IN p_Sifra_Rab_Do INT, IN p_StazVoMeseci CHAR(1), IN p_IzvedPoPrijava CHAR(1), IN p_NamaliBrutoZaStaz CHAR(1),
  IN p_PresmStazSamoOdPreth CHAR(1), IN p_MinatTrudOdBodovi CHAR(1))
BEGIN
  CALL pl_PresmPlataIzvrsi(p_Sifra_Firma, p_GodMes, p_Sifra_Oe, p_Sifra_Rab_Od, p_Sifra_Rab_Do, p_StazVoMeseci,
    p_IzvedPoPrijava, p_NamaliBrutoZaStaz, p_PresmStazSamoOdPreth, p_MinatTrudOdBodovi, 'SR');
END$$

-- From net; the employee's earnings sheet sends only the company, the employee and the month.
CREATE PROCEDURE pl_PresmPlataOdNeto (IN p_Sifra_Firma INT, IN p_Sifra_Rab_Od INT, IN p_GodMes CHAR(7),
  IN p_Sifra_Oe INT, IN p_Sifra_Rab_Do INT, IN p_StazVoMeseci CHAR(1), IN p_IzvedPoPrijava CHAR(1),
  IN p_NamaliBrutoZaStaz CHAR(1), IN p_PresmStazSamoOdPreth CHAR(1), IN p_MinatTrudOdBodovi CHAR(1))
BEGIN
  DECLARE vSt, vIzv, vNam, vPreth, vMin CHAR(1);
  SELECT stazvomeseci, izvedpoprijava, namalibrutozastaz, presmstazsamoodpreth, minattrudodbodovi
    INTO vSt, vIzv, vNam, vPreth, vMin FROM KonfPL LIMIT 1;
  CALL pl_PresmPlataIzvrsi(p_Sifra_Firma, p_GodMes, p_Sifra_Oe, p_Sifra_Rab_Od, p_Sifra_Rab_Do,
    IFNULL(p_StazVoMeseci, vSt), IFNULL(p_IzvedPoPrijava, vIzv), IFNULL(p_NamaliBrutoZaStaz, vNam),
    IFNULL(p_PresmStazSamoOdPreth, vPreth), IFNULL(p_MinatTrudOdBodovi, vMin), 'NETO');
END$$

-- The latest month with monthly parameters of a company (NULL when none).
CREATE PROCEDURE pl_DajMaxPodMes (IN p_Sifra_Firma INT, OUT p_GodMes CHAR(7))
BEGIN
  SET p_GodMes = (SELECT MAX(GodMes) FROM PodMes WHERE Sifra_Firma = p_Sifra_Firma);
END$$

-- ---------------------------------------------------------------- month data after the calculation
-- Payment date of a company's month: on its monthly parameters and its calculated pay.
CREATE PROCEDURE pl_VnDatumIsp (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_DatumIsp DATETIME)
BEGIN
  IF NOT EXISTS (SELECT 1 FROM PodMes WHERE Sifra_Firma = p_Sifra_Firma AND GodMes = p_GodMes) THEN
    SIGNAL SQLSTATE '45000' SET MYSQL_ERRNO = 50002,
      MESSAGE_TEXT = 'Nema mesecni parametri (PodMes) za firmata i mesecot';
  END IF;
  UPDATE PodMes SET DatumIsp = p_DatumIsp WHERE Sifra_Firma = p_Sifra_Firma AND GodMes = p_GodMes;
  UPDATE Pres_mak SET DatumIspl = p_DatumIsp WHERE Sifra_Firma = p_Sifra_Firma AND GodMes = p_GodMes;
END$$

-- Achievement % of the month for the company's employees of an org-unit range (open ends: all).
CREATE PROCEDURE pl_VnProcOstv (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_Sifra_Oe_OD INT, IN p_SIfra_Oe_Do INT,
  IN p_Proc_Ostv VARCHAR(20))
BEGIN
  IF TRIM(IFNULL(p_Proc_Ostv, '')) NOT REGEXP '^[0-9]+([.,][0-9]+)?$' THEN
    SIGNAL SQLSTATE '45000' SET MYSQL_ERRNO = 50003, MESSAGE_TEXT = 'Pogresen procent na ostvaruvanje';
  END IF;
  INSERT INTO MesPodRab (Sifra_Firma, Sif_Rabot, GodMes, Proc_Ostv)
    SELECT p_Sifra_Firma, r.Sifra_Rab, p_GodMes, REPLACE(TRIM(p_Proc_Ostv), ',', '.')
      FROM Rabotnik r
      WHERE r.Sifra_Firma = p_Sifra_Firma AND (p_Sifra_Oe_OD IS NULL OR r.Sifra_Oe >= p_Sifra_Oe_OD)
        AND (p_SIfra_Oe_Do IS NULL OR r.Sifra_Oe <= p_SIfra_Oe_Do)
  ON DUPLICATE KEY UPDATE Proc_Ostv = VALUES(Proc_Ostv);
END$$

-- Hours, amount and gross of a calculated earning of an employee's registration; @Greska 1 when none.
CREATE PROCEDURE pl_sost_sati_presmzarab (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_Sifra_Rab INT,
  IN p_Sif_Zarab INT, IN p_BrPrijava INT, OUT p_Sifra_Oe INT, OUT p_Sati INT, OUT p_Iznos DECIMAL(18,2),
  OUT p_IznBruto DECIMAL(18,2))
BEGIN
  SELECT MIN(Sifra_Oe), SUM(Sati), SUM(Iznos), SUM(Izn_Bruto) INTO p_Sifra_Oe, p_Sati, p_Iznos, p_IznBruto
    FROM PresmZarab WHERE Sifra_Firma = p_Sifra_Firma AND GodMes = p_GodMes AND Sif_Rabot = p_Sifra_Rab
      AND Sif_Zarab = p_Sif_Zarab AND Br_Prijava = p_BrPrijava;
  IF p_Sati IS NULL THEN SET @Greska = 1; END IF;
END$$

-- Corrects the hours of a calculated earning (the amounts stay), or adds the earning with these hours;
-- @DaliPostoi D = changed, N = added. The month must be calculated for the employee.
CREATE PROCEDURE pl_korek_sati_presmzarab (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_Sifra_Rab INT,
  IN p_Sif_Zarab INT, IN p_BrPrijava INT, IN p_Sifra_Oe INT, IN p_Sati VARCHAR(20), OUT p_DaliPostoi CHAR(1))
BEGIN
  DECLARE vID INT;
  DECLARE vDrugi INT;
  IF NOT EXISTS (SELECT 1 FROM Pres_mak WHERE Sifra_Firma = p_Sifra_Firma AND GodMes = p_GodMes
                   AND Sif_Rabot = p_Sifra_Rab AND Sif_Zadr = 0) THEN
    SIGNAL SQLSTATE '45000' SET MYSQL_ERRNO = 50004, MESSAGE_TEXT = 'Mesecot ne e presmetan za rabotnikot';
  END IF;
  SET vID = (SELECT MIN(ID) FROM PresmZarab WHERE Sifra_Firma = p_Sifra_Firma AND GodMes = p_GodMes
               AND Sif_Rabot = p_Sifra_Rab AND Sif_Zarab = p_Sif_Zarab AND Br_Prijava = p_BrPrijava
               AND Sifra_Oe = p_Sifra_Oe);
  IF vID IS NULL THEN
    INSERT INTO PresmZarab (Sifra_Firma, GodMes, Sif_Rabot, Br_Prijava, Sif_Zarab, Sifra_Oe, Sati, Procent, Dopl,
                            Iznos, Izn_Bruto)
      VALUES (p_Sifra_Firma, p_GodMes, p_Sifra_Rab, p_BrPrijava, p_Sif_Zarab, p_Sifra_Oe, p_Sati, 100, 0, 0, 0);
    SET p_DaliPostoi = 'N';
  ELSE
    -- Several lines (programmes): the first takes what the others do not hold.
    SET vDrugi = (SELECT IFNULL(SUM(Sati), 0) FROM PresmZarab WHERE Sifra_Firma = p_Sifra_Firma AND GodMes = p_GodMes
                    AND Sif_Rabot = p_Sifra_Rab AND Sif_Zarab = p_Sif_Zarab AND Br_Prijava = p_BrPrijava
                    AND Sifra_Oe = p_Sifra_Oe AND ID <> vID);
    UPDATE PresmZarab SET Sati = p_Sati - vDrugi WHERE ID = vID;
    SET p_DaliPostoi = 'D';
  END IF;
  CALL pl_PresmSatiPresMak(p_Sifra_Firma, p_GodMes, p_Sifra_Rab);
END$$

-- Previous service (Rabotnik.Staz_Vk, years or months as KonfPL stazvomeseci) from the service periods
-- at other firms, and the month in which the whole service completes its next year (Mes_Prom_Staz),
-- for the employees of a company / org unit / code range that have such periods.
CREATE PROCEDURE pl_korek_preth_staz (IN p_Sifra_Firma INT, IN p_Sifra_Oe INT, IN p_Sifra_RabOd INT,
  IN p_Sifra_RabDo INT)
BEGIN
  DECLARE vMes CHAR(1) DEFAULT (SELECT stazvomeseci FROM KonfPL LIMIT 1);
  UPDATE Rabotnik r
    JOIN (SELECT s.Sifra_Rab,
                 SUM(IF(s.Staz_DrFirma = 'D', TIMESTAMPDIFF(MONTH, s.DatumOd, IFNULL(s.DatumDo, CURDATE())), 0)) AS Preth,
                 SUM(TIMESTAMPDIFF(MONTH, s.DatumOd, LEAST(IFNULL(s.DatumDo, CURDATE()), CURDATE()))) AS Vk
            FROM Staz s GROUP BY s.Sifra_Rab HAVING SUM(s.Staz_DrFirma = 'D') > 0) x ON x.Sifra_Rab = r.Sifra_Rab
    SET r.Staz_Vk = IF(vMes = 'D', x.Preth, FLOOR(x.Preth / 12)),
        r.Mes_Prom_Staz = MONTH(DATE_ADD(CURDATE(), INTERVAL 12 - MOD(x.Vk, 12) MONTH))
    WHERE (NULLIF(p_Sifra_Firma, 0) IS NULL OR r.Sifra_Firma = p_Sifra_Firma)
      AND (p_Sifra_Oe IS NULL OR r.Sifra_Oe = p_Sifra_Oe)
      AND (p_Sifra_RabOd IS NULL OR r.Sifra_Rab >= p_Sifra_RabOd)
      AND (p_Sifra_RabDo IS NULL OR r.Sifra_Rab <= p_Sifra_RabDo);
END$$

-- ---------------------------------------------------------------- export files
-- The company's export folder.
CREATE PROCEDURE pl_VratiPateka (IN p_Sifra_Firma INT)
BEGIN
  SELECT PatekaExport FROM Firmi WHERE Sifra_Firma = p_Sifra_Firma;
END$$

-- An amount as whole cents, zero-padded to n digits (fixed-width files).
CREATE FUNCTION pl_fIznFix (p_Iznos DECIMAL(18,2), p_n INT) RETURNS VARCHAR(30) DETERMINISTIC
BEGIN
  RETURN LPAD(CAST(ROUND(IFNULL(p_Iznos, 0) * 100) AS CHAR), p_n, '0');
END$$

-- MPIN header: payer's tax number, name and place, period YYYYMM, kind of obligation, payment date.
CREATE PROCEDURE pl_PripremiHeaderZaMPIN (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_Vid_Obvrska VARCHAR(3))
BEGIN
  SELECT f.Danocen, f.ImeFirma, f.Mesto, REPLACE(p_GodMes, '/', '') AS Period, p_Vid_Obvrska AS Vid_Obvrska,
         DATE_FORMAT(pm.DatumIsp, '%d.%m.%Y') AS DatumIsp
    FROM Firmi f LEFT JOIN PodMes pm ON pm.Sifra_Firma = f.Sifra_Firma AND pm.GodMes = p_GodMes
    WHERE f.Sifra_Firma = p_Sifra_Firma;
END$$

-- MPIN lines of a calculated pay (p_Sif_Zadr 0) or advance: per employee the hours, gross, contribution
-- base, contributions (with the employer's top-ups), tax base, tax and net.
CREATE PROCEDURE pl_MPINStavki (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_Sif_Zadr INT, IN p_Od INT,
  IN p_Do INT, IN p_IgnRbr CHAR(1))
BEGIN
  SELECT IF(p_IgnRbr = 'D', NULL, CAST(ROW_NUMBER() OVER (ORDER BY p.Sif_Rabot) AS CHAR)) AS Rbr, r.Mat_Br,
         SUBSTRING_INDEX(TRIM(r.ImeRab), ' ', 1) AS Prezime,
         TRIM(SUBSTRING(TRIM(r.ImeRab), LENGTH(SUBSTRING_INDEX(TRIM(r.ImeRab), ' ', 1)) + 1)) AS Ime,
         CAST(IFNULL(p.SatiFond, 0) AS CHAR) AS Sati, CAST(p.Izn_Bruto AS CHAR) AS Bruto,
         CAST(p.Osnovica AS CHAR) AS Osnovica,
         CAST(IFNULL(p.Izn_PIO, 0) + IFNULL(p.Izn_Dopl_PIO, 0) AS CHAR) AS PIO,
         CAST(IFNULL(p.Izn_Zdr, 0) + IFNULL(p.Izn_Dopl_Zdr, 0) AS CHAR) AS Zdr,
         CAST(IFNULL(p.Izn_Vrab, 0) + IFNULL(p.Izn_Dopl_Vrab, 0) AS CHAR) AS Vrab,
         CAST(IFNULL(p.Izn_DopolZdr, 0) + IFNULL(p.Izn_Dopl_DopolZdr, 0) AS CHAR) AS DopolZdr,
         CAST(p.PD_Osn AS CHAR) AS PD_Osn, CAST(p.Izn_PD AS CHAR) AS Izn_PD, CAST(p.Izn_Neto AS CHAR) AS Izn_Neto
    FROM Pres_mak p JOIN Rabotnik r ON r.Sifra_Rab = p.Sif_Rabot
    WHERE p.Sifra_Firma = p_Sifra_Firma AND p.GodMes = p_GodMes AND p.Sif_Zadr = p_Sif_Zadr
      AND (p_Od IS NULL OR p.Sif_Rabot >= p_Od) AND (p_Do IS NULL OR p.Sif_Rabot <= p_Do)
    ORDER BY p.Sif_Rabot;
END$$

CREATE PROCEDURE pl_PripremiZaMPIN (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_Sif_RabotOd INT,
  IN p_Sif_RAbotDo INT, IN p_IgnRbr CHAR(1))
BEGIN
  CALL pl_MPINStavki(p_Sifra_Firma, p_GodMes, 0, p_Sif_RabotOd, p_Sif_RAbotDo, p_IgnRbr);
END$$

CREATE PROCEDURE pl_PripremiZaMPINAvans (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_Sif_Zadr INT)
BEGIN
  CALL pl_MPINStavki(p_Sifra_Firma, p_GodMes, p_Sif_Zadr, NULL, NULL, 'N');
END$$

-- PDD-GI (annual personal income tax), fixed width: the payer's summary line (tax number 13, name 60,
-- year 4, employees 6, then gross, contributions, tax and net as cents in 15 digits) and one line per
-- employee (EMBG 13, name 40, months 2, the same amounts); pay of the months and other payments.
CREATE PROCEDURE pl_GI_Podatoci (IN p_Sifra_Firma INT, IN p_GodMesOd CHAR(7), IN p_GodMesDo CHAR(7))
BEGIN
  DROP TEMPORARY TABLE IF EXISTS tGI;
  CREATE TEMPORARY TABLE tGI ENGINE = MEMORY AS
    SELECT x.Sif_Rabot, COUNT(DISTINCT x.GodMes) AS Meseci, SUM(x.Bruto) AS Bruto, SUM(x.Prid) AS Prid,
           SUM(x.PD) AS PD, SUM(x.Neto) AS Neto
      FROM (SELECT Sif_Rabot, GodMes, Izn_Bruto AS Bruto,
                   IFNULL(Izn_PIO, 0) + IFNULL(Izn_Zdr, 0) + IFNULL(Izn_Vrab, 0) + IFNULL(Izn_DopolZdr, 0) AS Prid,
                   Izn_PD AS PD, Izn_Neto AS Neto
              FROM Pres_mak WHERE Sifra_Firma = p_Sifra_Firma AND Sif_Zadr = 0 AND GodMes BETWEEN p_GodMesOd AND p_GodMesDo
            UNION ALL
            SELECT Sif_Rabot, GodMes, Iznos_Bruto, 0, Izn_PD, Iznos_Neto
              FROM DrIsplati WHERE Sifra_Firma = p_Sifra_Firma AND GodMes BETWEEN p_GodMesOd AND p_GodMesDo) x
      GROUP BY x.Sif_Rabot;
END$$

CREATE PROCEDURE pl_GI_Sumar (IN p_Sifra_Firma INT, IN p_GodMesOd CHAR(7), IN p_GodMesDo CHAR(7))
BEGIN
  CALL pl_GI_Podatoci(p_Sifra_Firma, p_GodMesOd, p_GodMesDo);
  SELECT RPAD(IFNULL(f.Danocen, ''), 13, ' ') AS Danocen, RPAD(LEFT(IFNULL(f.ImeFirma, ''), 60), 60, ' ') AS ImeFirma,
         LEFT(p_GodMesDo, 4) AS Godina, LPAD(COUNT(t.Sif_Rabot), 6, '0') AS BrRab,
         pl_fIznFix(SUM(t.Bruto), 15) AS Bruto, pl_fIznFix(SUM(t.Prid), 15) AS Prid,
         pl_fIznFix(SUM(t.PD), 15) AS PD, pl_fIznFix(SUM(t.Neto), 15) AS Neto
    FROM Firmi f LEFT JOIN tGI t ON 1 = 1 WHERE f.Sifra_Firma = p_Sifra_Firma GROUP BY f.Sifra_Firma;
  DROP TEMPORARY TABLE tGI;
END$$

CREATE PROCEDURE pl_GI_Poed (IN p_Sifra_Firma INT, IN p_GodMesOd CHAR(7), IN p_GodMesDo CHAR(7))
BEGIN
  CALL pl_GI_Podatoci(p_Sifra_Firma, p_GodMesOd, p_GodMesDo);
  SELECT RPAD(IFNULL(r.Mat_Br, ''), 13, ' ') AS Mat_Br, RPAD(LEFT(IFNULL(r.ImeRab, ''), 40), 40, ' ') AS ImeRab,
         LPAD(t.Meseci, 2, '0') AS Meseci, pl_fIznFix(t.Bruto, 15) AS Bruto, pl_fIznFix(t.Prid, 15) AS Prid,
         pl_fIznFix(t.PD, 15) AS PD, pl_fIznFix(t.Neto, 15) AS Neto
    FROM tGI t JOIN Rabotnik r ON r.Sifra_Rab = t.Sif_Rabot ORDER BY t.Sif_Rabot;
  DROP TEMPORARY TABLE tGI;
END$$

-- Deductions of a month for a bank's file, fixed width: the bank's export mark (4), contract (20),
-- EMBG (13), name (35), amount in cents (13), period YYYYMM. With a mark, only deductions whose payee
-- banks there (the partner's bank as typed: the bank's code or name).
CREATE PROCEDURE pl_ExportZadr (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_Sifra_Oe INT, IN p_Sif_Zadr VARCHAR(10),
  IN p_OznExp VARCHAR(10))
BEGIN
  SELECT RPAD(IFNULL(p_OznExp, ''), 4, ' ') AS Ozn, RPAD(LEFT(IFNULL(z.Dogovor_Br, ''), 20), 20, ' ') AS Dogovor,
         RPAD(IFNULL(r.Mat_Br, ''), 13, ' ') AS Mat_Br, RPAD(LEFT(IFNULL(r.ImeRab, ''), 35), 35, ' ') AS ImeRab,
         pl_fIznFix(z.Iznos, 13) AS Iznos, REPLACE(z.GodMes, '/', '') AS Period
    FROM PresmZadr z JOIN Rabotnik r ON r.Sifra_Rab = z.Sif_Rabot
    LEFT JOIN Komint k ON k.Sifra_Kup = z.Sif_Primatel
    LEFT JOIN Banki b ON k.Banka IN (b.Sifra_Ban, b.ImeBanka)
    WHERE z.Sifra_Firma = p_Sifra_Firma AND z.GodMes = p_GodMes AND (p_Sifra_Oe IS NULL OR z.Sifra_Oe = p_Sifra_Oe)
      AND (NULLIF(TRIM(p_Sif_Zadr), '') IS NULL OR z.Sif_Zadr = p_Sif_Zadr)
      AND (IFNULL(TRIM(p_OznExp), '') = '' OR b.Oznaka = TRIM(p_OznExp))
    ORDER BY z.Sif_Rabot, z.Sif_Zadr;
END$$

-- Tax data of the months per employee for the XML declaration (SR).
CREATE PROCEDURE pl_PripremiXMLFile_SR (IN p_Sifra_Firma INT, IN p_GodMesOd CHAR(7), IN p_GodMesDo CHAR(7),
  IN p_Sif_Rabot INT, IN p_Sif_RabotDo INT)
BEGIN
  SELECT ROW_NUMBER() OVER (ORDER BY p.Sif_Rabot) AS Rbr, r.Mat_Br,
         SUBSTRING_INDEX(TRIM(r.ImeRab), ' ', 1) AS Prezime,
         TRIM(SUBSTRING(TRIM(r.ImeRab), LENGTH(SUBSTRING_INDEX(TRIM(r.ImeRab), ' ', 1)) + 1)) AS Ime,
         SUM(p.Izn_Bruto) AS Bruto, SUM(p.PD_Osn) AS OsnPor, SUM(p.Izn_PD) AS Izn_PD, SUM(p.Osnovica) AS OsnDop,
         SUM(IFNULL(p.Izn_PIO, 0) + IFNULL(p.Izn_Dopl_PIO, 0)) AS Izn_PIO,
         SUM(IFNULL(p.Izn_Zdr, 0) + IFNULL(p.Izn_Dopl_Zdr, 0)) AS Izn_Zdr,
         SUM(IFNULL(p.Izn_Vrab, 0) + IFNULL(p.Izn_Dopl_Vrab, 0)) AS Izn_Vrab
    FROM Pres_mak p JOIN Rabotnik r ON r.Sifra_Rab = p.Sif_Rabot
    WHERE p.Sifra_Firma = p_Sifra_Firma AND p.Sif_Zadr = 0 AND p.GodMes BETWEEN p_GodMesOd AND p_GodMesDo
      AND (p_Sif_Rabot IS NULL OR p.Sif_Rabot >= p_Sif_Rabot) AND (p_Sif_RabotDo IS NULL OR p.Sif_Rabot <= p_Sif_RabotDo)
    GROUP BY p.Sif_Rabot, r.Mat_Br, r.ImeRab
    ORDER BY p.Sif_Rabot;
END$$

-- Treasury payment file of a month, fixed width: folio (17), dispatch date ddmmyy, institution code (4),
-- cycle (3), account (18), name (35), amount in cents (15). @Sto 1: the employees' net payouts,
-- 2: tax and contributions to their payees (by the work municipality's payees), 3: deductions to their
-- payees, anything else: all three. Volunteers only: the employees counted as volunteers.
CREATE PROCEDURE pl_filetrezor (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_Folio VARCHAR(30), IN p_Datum DATETIME,
  IN p_Identif VARCHAR(10), IN p_BrCiklus VARCHAR(10), IN p_Sto VARCHAR(2), IN p_SamoVolonteri CHAR(1))
BEGIN
  DECLARE vSto CHAR(1) DEFAULT IF(p_Sto IN ('1', '2', '3'), p_Sto, '0');
  SELECT RPAD(LEFT(IFNULL(p_Folio, ''), 17), 17, ' ') AS Folio, DATE_FORMAT(p_Datum, '%d%m%y') AS Datum,
         RPAD(LEFT(IFNULL(p_Identif, ''), 4), 4, ' ') AS Identif, LPAD(IFNULL(p_BrCiklus, ''), 3, '0') AS BrCiklus,
         RPAD(LEFT(IFNULL(x.Smetka, ''), 18), 18, ' ') AS Smetka, RPAD(LEFT(IFNULL(x.Ime, ''), 35), 35, ' ') AS Ime,
         pl_fIznFix(x.Iznos, 15) AS Iznos
    FROM (SELECT 1 AS Red, p.Sif_Rabot AS Sifra, p.Rab_Smetka AS Smetka, r.ImeRab AS Ime, p.Za_Isplata AS Iznos
            FROM Pres_mak p JOIN Rabotnik r ON r.Sifra_Rab = p.Sif_Rabot
            WHERE vSto IN ('0', '1') AND p.Sifra_Firma = p_Sifra_Firma AND p.GodMes = p_GodMes AND p.Sif_Zadr = 0
              AND (p_SamoVolonteri <> 'D' OR pl_fVolonter(p.Sif_Rabot) = 'D')
          UNION ALL
          SELECT 2, d.Sif_Prim, pr.Smetka, IFNULL(pr.Ime_Primatel, d.Vid), SUM(d.Iznos)
            FROM (SELECT IF(k.n = 1, o.Sif_Prim_PD, IF(k.n = 2, o.Sif_Prim_PIO, IF(k.n = 3, o.Sif_Prim_Zdr,
                           IF(k.n = 4, o.Sif_Prim_Vrab, o.Sif_Prim_DopolZdr)))) AS Sif_Prim,
                         ELT(k.n, 'Personalen danok', 'PIO', 'Zdravstvo', 'Vrabotuvanje', 'Dopolnitelno zdravstvo') AS Vid,
                         ELT(k.n, p.Izn_PD, p.Izn_PIO + IFNULL(p.Izn_Dopl_PIO, 0), p.Izn_Zdr + IFNULL(p.Izn_Dopl_Zdr, 0),
                             p.Izn_Vrab + IFNULL(p.Izn_Dopl_Vrab, 0), p.Izn_DopolZdr + IFNULL(p.Izn_Dopl_DopolZdr, 0)) AS Iznos
                    FROM Pres_mak p
                    JOIN (SELECT 1 AS n UNION ALL SELECT 2 UNION ALL SELECT 3 UNION ALL SELECT 4 UNION ALL SELECT 5) k
                    LEFT JOIN Opstini o ON o.Sif_Opstina = p.Sif_Opst_Rab
                    WHERE vSto IN ('0', '2') AND p.Sifra_Firma = p_Sifra_Firma AND p.GodMes = p_GodMes AND p.Sif_Zadr = 0
                      AND (p_SamoVolonteri <> 'D' OR pl_fVolonter(p.Sif_Rabot) = 'D')) d
            LEFT JOIN Primateli pr ON pr.Sif_Primatel = d.Sif_Prim
            GROUP BY d.Sif_Prim, d.Vid, pr.Smetka, pr.Ime_Primatel
          UNION ALL
          SELECT 3, z.Sif_Primatel, k.Ziro, IFNULL(k.ImeKup, zd.Ime_Zadr), SUM(z.Iznos)
            FROM PresmZadr z JOIN Zadrski zd ON zd.Sif_Zadr = z.Sif_Zadr
            LEFT JOIN Komint k ON k.Sifra_Kup = z.Sif_Primatel
            WHERE vSto IN ('0', '3') AND z.Sifra_Firma = p_Sifra_Firma AND z.GodMes = p_GodMes
              AND (p_SamoVolonteri <> 'D' OR pl_fVolonter(z.Sif_Rabot) = 'D')
            GROUP BY z.Sif_Primatel, zd.Ime_Zadr, k.Ziro, k.ImeKup) x
    WHERE x.Iznos <> 0
    ORDER BY x.Red, x.Sifra;
END$$

-- ---------------------------------------------------------------- ledger posting (ObrKnizPlata)
-- Status (Sts_Kniz: D closed, N open) and date of a journal; no result set (the caller reads the
-- outputs of an open reader).
CREATE PROCEDURE pl_StatusNalog (IN p_Sifra_Nal INT, IN p_Broj_Nal INT, OUT p_Status CHAR(1), OUT p_Datum_Nal DATETIME)
BEGIN
  SET p_Status = (SELECT Sts_Kniz FROM Nalozi WHERE Sifra_Nal = p_Sifra_Nal AND Broj_Nal = p_Broj_Nal);
  SET p_Datum_Nal = (SELECT Datum_Nal FROM Nalozi WHERE Sifra_Nal = p_Sifra_Nal AND Broj_Nal = p_Broj_Nal);
END$$

CREATE PROCEDURE pl_ZacuvajNalozi (IN p_Sifra_Nal INT, IN p_Broj_Nal INT, IN p_Datum_nal DATETIME, IN p_Sts_kniz CHAR(1),
  IN p_VleguvaVoRekap CHAR(1))
BEGIN
  INSERT INTO Nalozi (Sifra_Nal, Broj_Nal, Datum_Nal, Sts_Kniz, VleguvaVoRekap)
    VALUES (p_Sifra_Nal, p_Broj_Nal, p_Datum_nal, p_Sts_kniz, p_VleguvaVoRekap)
  ON DUPLICATE KEY UPDATE Datum_Nal = VALUES(Datum_Nal), Sts_Kniz = VALUES(Sts_Kniz),
    VleguvaVoRekap = VALUES(VleguvaVoRekap);
END$$

-- The amounts of a calculated month by kind for the posting rules (AvtKont.KojIznos: 1 net, 2 personal
-- tax, 3 PIO, 4 health, 5 employment, 6 additional health, 7 chamber of commerce, 8 other chamber,
-- 9 water, A gross) per org unit; per work municipality only for kinds that have rules by municipality,
-- and the gross per earning group only when there are gross rules by group. @KojaFirma: the company of
-- a parallel database (FirParal.Rbr) instead of @Sifra_Firma.
CREATE PROCEDURE pl_Kont_Plata (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_KojaFirma INT)
BEGIN
  DECLARE vFirma INT DEFAULT IF(IFNULL(p_KojaFirma, 0) > 0, p_KojaFirma, p_Sifra_Firma);
  DECLARE vGrupa INT DEFAULT EXISTS (SELECT 1 FROM AvtKont WHERE KojIznos = 'A' AND IFNULL(Sif_GrupaZarab, '') <> '');
  SELECT CAST(SUM(x.Iznos) AS DECIMAL(18,2)) AS Iznos, x.KojIznos, x.Sifra_Oe,
         IF(EXISTS (SELECT 1 FROM AvtKont a WHERE a.KojIznos = x.KojIznos AND IFNULL(a.Sif_Opstina, '') <> ''),
            x.Sif_Opst, NULL) AS Sif_Opstina, x.Sif_GrupaZarab
    FROM (SELECT k.n AS KojIznos, p.Sifra_Oe, p.Sif_Opst_Rab AS Sif_Opst, NULL AS Sif_GrupaZarab,
                 ELT(LOCATE(k.n, '123456789A'), p.Izn_Neto, p.Izn_PD, p.Izn_PIO + IFNULL(p.Izn_Dopl_PIO, 0),
                     p.Izn_Zdr + IFNULL(p.Izn_Dopl_Zdr, 0), p.Izn_Vrab + IFNULL(p.Izn_Dopl_Vrab, 0),
                     p.Izn_DopolZdr + IFNULL(p.Izn_Dopl_DopolZdr, 0), p.Izn_KomoraRM, p.Izn_KomoraDr, p.Izn_Vodostop,
                     p.Izn_Bruto) AS Iznos
            FROM Pres_mak p
            JOIN (SELECT '1' AS n UNION ALL SELECT '2' UNION ALL SELECT '3' UNION ALL SELECT '4' UNION ALL SELECT '5'
                  UNION ALL SELECT '6' UNION ALL SELECT '7' UNION ALL SELECT '8' UNION ALL SELECT '9' UNION ALL SELECT 'A') k
            WHERE p.Sifra_Firma = vFirma AND p.GodMes = p_GodMes AND p.Sif_Zadr = 0 AND NOT (k.n = 'A' AND vGrupa)
          UNION ALL
          SELECT 'A', z.Sifra_Oe, p.Sif_Opst_Rab, zr.Sif_GrupaZarab, z.Izn_Bruto
            FROM PresmZarab z JOIN Zarab zr ON zr.Sif_Zarab = z.Sif_Zarab
            JOIN Pres_mak p ON p.Sifra_Firma = z.Sifra_Firma AND p.GodMes = z.GodMes AND p.Sif_Rabot = z.Sif_Rabot
                           AND p.Sif_Zadr = 0
            WHERE vGrupa AND z.Sifra_Firma = vFirma AND z.GodMes = p_GodMes) x
    GROUP BY x.KojIznos, x.Sifra_Oe, Sif_Opstina, x.Sif_GrupaZarab
    HAVING SUM(x.Iznos) <> 0
    ORDER BY x.KojIznos, x.Sifra_Oe;
END$$

-- The highest line number of a journal and its number of lines.
CREATE PROCEDURE pl_MaxRbrZaNalog (IN p_Sifra_Nal INT, IN p_Broj_Nal INT, OUT p_Max1 INT, OUT p_Max2 INT)
BEGIN
  SELECT IFNULL(MAX(RbrNalog), 0), COUNT(*) INTO p_Max1, p_Max2
    FROM GStav WHERE Sifra_Nal = p_Sifra_Nal AND Broj_Nal = p_Broj_Nal;
END$$

CREATE PROCEDURE pl_ZacuvajGStav (OUT p_GStID INT, IN p_Sifra_Nal INT, IN p_Broj_Nal INT, IN p_Datum_Nal DATETIME,
  IN p_Datum_Dok DATETIME, IN p_Sifra_OE INT, IN p_FDrugo1 VARCHAR(20), IN p_FDrugo2 VARCHAR(20),
  IN p_FDrugo3 VARCHAR(20), IN p_Kto_Anal VARCHAR(10), IN p_Dolzi DECIMAL(18,2), IN p_Pobaruva DECIMAL(18,2),
  IN p_Dev_Dolzi DECIMAL(18,2), IN p_Dev_Pobaruva DECIMAL(18,2), IN p_Kurs DECIMAL(18,4), IN p_KojaVal VARCHAR(3),
  IN p_Str_Kto VARCHAR(10), IN p_Bazna_Dolzi DECIMAL(18,2), IN p_Bazna_Pobaruva DECIMAL(18,2), IN p_OdKade VARCHAR(10),
  IN p_Sts_Kniz CHAR(1), IN p_KolkuVrski INT, IN p_RbrNalog INT, IN p_Opis VARCHAR(100), IN p_Opis2 VARCHAR(100),
  IN p_Sifra_Div INT)
BEGIN
  INSERT INTO GStav (Sifra_Nal, Broj_Nal, Datum_Nal, Datum_Dok, Sifra_OE, FDrugo1, FDrugo2, FDrugo3, Kto_Anal, Dolzi,
                     Pobaruva, Dev_Dolzi, Dev_Pobaruva, Kurs, KojaVal, Str_Kto, Bazna_Dolzi, Bazna_Pobaruva, OdKade,
                     Sts_Kniz, KolkuVrski, RbrNalog, Opis, Opis2, Sifra_Div)
    VALUES (p_Sifra_Nal, p_Broj_Nal, p_Datum_Nal, p_Datum_Dok, p_Sifra_OE, p_FDrugo1, p_FDrugo2, p_FDrugo3,
            NULLIF(p_Kto_Anal, ''), p_Dolzi, p_Pobaruva, p_Dev_Dolzi, p_Dev_Pobaruva, p_Kurs, p_KojaVal, p_Str_Kto,
            p_Bazna_Dolzi, p_Bazna_Pobaruva, p_OdKade, p_Sts_Kniz, p_KolkuVrski, p_RbrNalog, p_Opis, p_Opis2, p_Sifra_Div);
  SET p_GStID = LAST_INSERT_ID();
END$$

-- Adds amounts to a journal line.
CREATE PROCEDURE pl_IzmeniGStavSkr (IN p_GStID INT, IN p_Dolzi DECIMAL(18,2), IN p_Pobaruva DECIMAL(18,2),
  IN p_Dev_Dolzi DECIMAL(18,2), IN p_Dev_Pobaruva DECIMAL(18,2))
BEGIN
  UPDATE GStav SET Dolzi = IFNULL(Dolzi, 0) + IFNULL(p_Dolzi, 0), Pobaruva = IFNULL(Pobaruva, 0) + IFNULL(p_Pobaruva, 0),
         Dev_Dolzi = IFNULL(Dev_Dolzi, 0) + IFNULL(p_Dev_Dolzi, 0),
         Dev_Pobaruva = IFNULL(Dev_Pobaruva, 0) + IFNULL(p_Dev_Pobaruva, 0)
    WHERE GStID = p_GStID;
END$$

-- ---------------------------------------------------------------- time-clock import (ObrPrevzPodatRabVreme)
-- The company's employees with access cards for the clock device, fixed width: card (14), a space,
-- code (6), a space, name (30).
CREATE PROCEDURE pl_DajVraboteniSoKArticki (IN p_Sifra_Firma INT)
BEGIN
  SELECT RPAD(x.Karticka, 14, ' ') AS Karticka, ' ' AS Pr1, LPAD(r.Sifra_Rab, 6, '0') AS Sifra, ' ' AS Pr2,
         RPAD(LEFT(IFNULL(r.ImeRab, ''), 30), 30, ' ') AS ImeRab
    FROM (SELECT Broj_Kart AS Karticka, Sifra_Rab FROM KartKor
          UNION SELECT Id_Card, Sifra_Rab FROM Rabotnik WHERE IFNULL(Id_Card, '') <> '') x
    JOIN Rabotnik r ON r.Sifra_Rab = x.Sifra_Rab
    WHERE r.Sifra_Firma = p_Sifra_Firma
    ORDER BY r.Sifra_Rab, x.Karticka;
END$$

-- The employee of an access card (KartKor, else the employee's card number); an empty card is none.
CREATE PROCEDURE pl_NajdiSifraRabotnikOdKarticka (IN p_Sifra VARCHAR(20))
BEGIN
  SELECT x.Sifra_Rab AS Sifra_rab
    FROM (SELECT Sifra_Rab, 1 AS Red FROM KartKor WHERE Broj_Kart = NULLIF(TRIM(p_Sifra), '')
          UNION ALL SELECT Sifra_Rab, 2 FROM Rabotnik WHERE Id_Card = NULLIF(TRIM(p_Sifra), '')) x
    ORDER BY x.Red LIMIT 1;
END$$

-- The employee's latest clock event up to the given time.
CREATE PROCEDURE pl_DajKodZaVraboten (IN p_Sifra VARCHAR(20), IN p_DatumVreme DATETIME)
BEGIN
  SELECT Datum, Kod FROM VlezIzlezRab
    WHERE Sifra_Rab = NULLIF(TRIM(p_Sifra), '') AND Datum <= p_DatumVreme
    ORDER BY Datum DESC LIMIT 1;
END$$

-- Stores an imported clock event and moves the date of the last import (KonfPL.PoslDatPrevz).
CREATE PROCEDURE pl_ZacuvajVlezIzlezRabOdFile (IN p_Sifra_rab INT, IN p_Datum DATETIME, IN p_Kod CHAR(1))
BEGIN
  INSERT INTO VlezIzlezRab (Sifra_Rab, Datum, Kod) VALUES (p_Sifra_rab, p_Datum, p_Kod)
    ON DUPLICATE KEY UPDATE Kod = VALUES(Kod);
  UPDATE KonfPL SET PoslDatPrevz = DATE_FORMAT(p_Datum, '%Y%m%d%H%i%s')
    WHERE IFNULL(PoslDatPrevz, '') < DATE_FORMAT(p_Datum, '%Y%m%d%H%i%s');
END$$

DELIMITER ;
