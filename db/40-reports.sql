-- Payroll reports (Izvestai menu and the tiles): the procedures whose rows fill the report viewer (IzvIzvestai ->
-- IzvPreglIzvestai, table named after the procedure), the files and payment orders of other payments
-- (PodgRekapDrIsplati) and the payment orders saved by IzvVirmani.PP (a-virman). See 01-tables.sql for
-- the convention. The rows come from what the input and calculation store: the month's pay per employee
-- (Pres_mak, Sif_Zadr 0; an advance under its deduction code), its earning lines (PresmZarab) and
-- deductions (PresmZadr), the entered earnings (VnZarab), standing deductions (VnZadr), other payments
-- (DrIsplati) and the employees' service periods (Staz). Column names are the ones of the typed DataSet
-- Izvestai the report layouts were built on.
-- Lists of codes (org units, earnings, programmes) come as the checked list boxes give them:
-- "1, 2, 3" or "'A', 'B'"; an empty list means all.

DELIMITER $$

-- 1 when the list is empty or holds the value.
CREATE FUNCTION pl_fVoLista (p_Lista TEXT, p_Vred VARCHAR(30)) RETURNS INT DETERMINISTIC
BEGIN
  IF TRIM(IFNULL(p_Lista, '')) = '' THEN RETURN 1; END IF;
  RETURN FIND_IN_SET(TRIM(IFNULL(p_Vred, '')), REPLACE(REPLACE(REPLACE(p_Lista, '''', ''), '"', ''), ' ', '')) > 0;
END$$

-- A contribution or tax rate of a company's month (PodMes, else KonfPL): PIO, ZDR, VRAB, DOPOL, PD.
CREATE FUNCTION pl_fStapka (p_Firma INT, p_GodMes CHAR(7), p_Vid VARCHAR(5)) RETURNS DECIMAL(9,4) READS SQL DATA
BEGIN
  DECLARE vStapka DECIMAL(9,4);
  SELECT CASE p_Vid WHEN 'PIO' THEN IFNULL(pm.Proc_PIO, k.Proc_PIO) WHEN 'ZDR' THEN IFNULL(pm.Proc_ZDR, k.Proc_ZDR)
           WHEN 'VRAB' THEN IFNULL(pm.Proc_Vrab, k.Proc_VRAB) WHEN 'DOPOL' THEN IFNULL(pm.Proc_DopolZdr, k.Proc_DopolZdr)
           WHEN 'PD' THEN IFNULL(pm.Proc_PD1, k.Proc_PD1) END INTO vStapka
    FROM KonfPL k LEFT JOIN PodMes pm ON pm.Sifra_Firma = p_Firma AND pm.GodMes = p_GodMes LIMIT 1;
  RETURN vStapka;
END$$

-- ---------------------------------------------------------------- payslips (a-ispllisti)
-- The payslip of the month's calculation: the earning lines (Sto 1, Denari = their gross), the
-- contributions and the personal tax taken from the gross (Sto 2, Procent = the month's rate), the
-- deductions and advances taken from the net (Sto 3); with @BenStaz D also the employer's contribution
-- for beneficial service (Sto 4: the employee's Proc_BenStaz % of the contribution base). Izn_Bruto and
-- Iznos are the pay's gross and net.
CREATE PROCEDURE pl_IsplatnaSmetka (IN p_Sifra_Firma INT, IN p_Sif_Rabot INT, IN p_Sifra_Oe INT, IN p_GodMes CHAR(7),
  IN p_BenStaz CHAR(1))
BEGIN
  SELECT pm.Sifra_Firma, pm.Sif_Rabot, pm.GodMes, l.Sto, l.Sifra, l.Opis, l.Procent, l.Sati, l.Bodovi, l.Dopl, l.Denari,
         r.ImeRab, pm.Dog_brutoplata, pm.Izn_Bruto, pm.Izn_Neto AS Iznos, l.Br_Prijava, l.VoMesFondSati,
         pm.Vred_Bod AS VredBod, DATE_FORMAT(pm.DatumIspl, '%d.%m.%Y') AS DatumIspl, pm.Sifra_Oe, o.ImeOrg,
         pm.Rab_Smetka AS Rab_smetka, b.ImeBanka
  FROM Pres_mak pm
  JOIN Rabotnik r ON r.Sifra_Rab = pm.Sif_Rabot
  LEFT JOIN OrgEd o ON o.Sifra_Oe = pm.Sifra_Oe
  LEFT JOIN Banki b ON b.Sifra_Ban = pm.Sif_Banka
  JOIN (SELECT z.Sifra_Firma, z.GodMes, z.Sif_Rabot, '1' AS Sto, CAST(z.Sif_Zarab AS CHAR) AS Sifra, zr.Ime_Zarab AS Opis,
               CAST(z.Procent AS CHAR) AS Procent, z.Sati, z.Bodovi, z.Dopl, z.Izn_Bruto AS Denari,
               CAST(z.Br_Prijava AS CHAR) AS Br_Prijava, zr.Vo_MesFondSati AS VoMesFondSati, z.ID AS Red
          FROM PresmZarab z JOIN Zarab zr ON zr.Sif_Zarab = z.Sif_Zarab
        UNION ALL
        SELECT p.Sifra_Firma, p.GodMes, p.Sif_Rabot, '2', k.Vid, k.Opis, CAST(pl_fStapka(p.Sifra_Firma, p.GodMes, k.Vid) AS CHAR),
               NULL, NULL, NULL, CAST(ELT(k.n, p.Izn_PIO, p.Izn_Zdr, p.Izn_Vrab, p.Izn_DopolZdr, p.Izn_PD) AS DECIMAL(18,2)), NULL, NULL, k.n
          FROM Pres_mak p
          JOIN (SELECT 1 AS n, 'PIO' AS Vid, 'Pridones za PIO' AS Opis UNION ALL SELECT 2, 'ZDR', 'Pridones za zdravstvo'
                UNION ALL SELECT 3, 'VRAB', 'Pridones za vrabotuvanje' UNION ALL SELECT 4, 'DOPOL', 'Dopolnitelno zdravstvo'
                UNION ALL SELECT 5, 'PD', 'Personalen danok') k
          WHERE p.Sif_Zadr = 0
        UNION ALL
        SELECT d.Sifra_Firma, d.GodMes, d.Sif_Rabot, '3', CAST(d.Sif_Zadr AS CHAR), zd.Ime_Zadr, NULL, NULL, NULL, NULL,
               d.Iznos, NULL, NULL, d.ID
          FROM PresmZadr d JOIN Zadrski zd ON zd.Sif_Zadr = d.Sif_Zadr
        UNION ALL
        SELECT a.Sifra_Firma, a.GodMes, a.Sif_Rabot, '3', CAST(a.Sif_Zadr AS CHAR), za.Ime_Zadr, NULL, NULL, NULL, NULL,
               a.Izn_Neto, NULL, NULL, 0
          FROM Pres_mak a JOIN Zadrski za ON za.Sif_Zadr = a.Sif_Zadr
          WHERE a.Sif_Zadr <> 0
            AND NOT EXISTS (SELECT 1 FROM PresmZadr e WHERE e.Sifra_Firma = a.Sifra_Firma AND e.GodMes = a.GodMes
                              AND e.Sif_Rabot = a.Sif_Rabot AND e.Sif_Zadr = a.Sif_Zadr)
        UNION ALL
        SELECT p.Sifra_Firma, p.GodMes, p.Sif_Rabot, '4', 'BEN', 'Beneficiran staz', CAST(rb.Proc_BenStaz AS CHAR),
               NULL, NULL, NULL, ROUND(p.Osnovica * rb.Proc_BenStaz / 100, 2), NULL, NULL, 0
          FROM Pres_mak p JOIN Rabotnik rb ON rb.Sifra_Rab = p.Sif_Rabot
          WHERE p_BenStaz = 'D' AND p.Sif_Zadr = 0 AND IFNULL(rb.Proc_BenStaz, 0) <> 0) l
    ON l.Sifra_Firma = pm.Sifra_Firma AND l.GodMes = pm.GodMes AND l.Sif_Rabot = pm.Sif_Rabot
  WHERE pm.Sif_Zadr = 0 AND pm.GodMes = p_GodMes
    AND (p_Sifra_Firma IS NULL OR pm.Sifra_Firma = p_Sifra_Firma)
    AND (p_Sif_Rabot IS NULL OR pm.Sif_Rabot = p_Sif_Rabot)
    AND (p_Sifra_Oe IS NULL OR pm.Sifra_Oe = p_Sifra_Oe)
  ORDER BY pm.Sifra_Firma, pm.Sif_Rabot, l.Sto, l.Red;
END$$

-- The SR and KS payslips have the same rows.
CREATE PROCEDURE pl_IsplatnaSmetkaSR (IN p_Sifra_Firma INT, IN p_Sif_Rabot INT, IN p_Sifra_Oe INT, IN p_GodMes CHAR(7))
BEGIN
  CALL pl_IsplatnaSmetka(p_Sifra_Firma, p_Sif_Rabot, p_Sifra_Oe, p_GodMes, NULL);
END$$

CREATE PROCEDURE pl_IsplatnaSmetkaKS (IN p_Sifra_Firma INT, IN p_Sif_Rabot INT, IN p_Sifra_Oe INT, IN p_GodMes CHAR(7))
BEGIN
  CALL pl_IsplatnaSmetka(p_Sifra_Firma, p_Sif_Rabot, p_Sifra_Oe, p_GodMes, NULL);
END$$

-- The official payslip form (SR "OZ"), one row per employee: P1 fund hours (P1_1_1 / P1_1_2 hours and
-- days worked, P1_2_1 / P1_2_2 hours and days compensated), P2 years of service, P6 pay for work, P7
-- compensations, P8 other earnings, P9 gross, P9_1 contribution base, P10-P13 the employee's PIO,
-- health, unemployment and additional health, P14 their sum, P15 tax relief, P16 tax base, P17 tax,
-- P18 net, P19 advances, P20 deductions, P21 payout, P22-P25 the employer's contributions on the
-- minimum base; the other fields stay 0.
CREATE PROCEDURE pl_IsplatnaSmetkaObrazec (IN p_Sifra_Firma INT, IN p_Sif_Rabot INT, IN p_Sifra_Oe INT, IN p_GodMes CHAR(7))
BEGIN
  SELECT p.Sif_Rabot AS Sif_rabot, IFNULL(p.SatiFond, 0) AS P1, IFNULL(p.R_Sati, 0) AS P1_1_1, IFNULL(p.R_Dena, 0) AS P1_1_2,
         IFNULL(p.B_Sati, 0) AS P1_2_1, IFNULL(p.B_Dena, 0) AS P1_2_2, 0 AS P1_2_3, 0 AS P1_2_4, 0 AS P1_3_1, 0 AS P1_3_2,
         0 AS P1_4_1, 0 AS P1_4_2, 0 AS P1_4_3, 0 AS P1_4_4, ROUND(IFNULL(p.VkStaz, 0)) AS P2, 0 AS P3, 0 AS P4, 0 AS P5,
         IFNULL(p.R_Iznos, 0) AS P6, IFNULL(p.B_Iznos, 0) AS P7,
         p.Izn_Bruto - IFNULL(p.R_Iznos, 0) - IFNULL(p.B_Iznos, 0) AS P8, p.Izn_Bruto AS P9, p.Izn_PIO AS P10,
         p.Izn_Zdr AS P11, p.Izn_Vrab AS P12, p.Izn_DopolZdr AS P13,
         IFNULL(p.Izn_PIO, 0) + IFNULL(p.Izn_Zdr, 0) + IFNULL(p.Izn_Vrab, 0) + IFNULL(p.Izn_DopolZdr, 0) AS P14,
         p.Dan_Osl AS P15, p.PD_Osn AS P16, p.Izn_PD AS P17, p.Izn_Neto AS P18, p.Avans AS P19, p.Zadrski AS P20,
         p.Za_Isplata AS P21, p.Izn_Dopl_PIO AS P22, p.Izn_Dopl_Zdr AS P23, p.Izn_Dopl_Vrab AS P24,
         p.Izn_Dopl_DopolZdr AS P25, 0 AS P26, 0 AS P27, 0 AS P28, 0 AS P29, 0 AS P30, 0 AS P31, 0 AS P32, 0 AS P33,
         r.ImeRab, p.GodMes, p.Osnovica AS P9_1
  FROM Pres_mak p JOIN Rabotnik r ON r.Sifra_Rab = p.Sif_Rabot
  WHERE p.Sif_Zadr = 0 AND p.GodMes = p_GodMes AND (p_Sifra_Firma IS NULL OR p.Sifra_Firma = p_Sifra_Firma)
    AND (p_Sif_Rabot IS NULL OR p.Sif_Rabot = p_Sif_Rabot) AND (p_Sifra_Oe IS NULL OR p.Sifra_Oe = p_Sifra_Oe)
  ORDER BY p.Sif_Rabot;
END$$

-- ---------------------------------------------------------------- salary recap (a-rekapplata)
-- The month's recap of a company over the employees of an org unit / unit range / workplace and a
-- programme (@IskluciProgr D: all but that programme): the earnings (Sto 1, Sifra the earning), the
-- gross (Sto 2), the contributions with their rates, the tax (Sto 3), the net, advances, deductions and
-- payout (Sto 4) and the deductions by kind (Sto 5). ImeRab holds the number of employees of the row.
-- @PoOe D: the same per org unit (Sifra_OE, ImeOrg).
CREATE PROCEDURE pl_RekapPlataIzvrsi (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_Sifra_Oe INT, IN p_Sifra_OeOd INT,
  IN p_Sifra_OeDo INT, IN p_Sif_RabMesto INT, IN p_Sif_progr VARCHAR(11), IN p_IskluciProgr CHAR(1), IN p_PoOe CHAR(1))
BEGIN
  WITH p AS (SELECT p.*, IF(p_PoOe = 'D', p.Sifra_Oe, NULL) AS Grupa FROM Pres_mak p
             WHERE p.Sif_Zadr = 0 AND p.GodMes = p_GodMes AND (p_Sifra_Firma IS NULL OR p.Sifra_Firma = p_Sifra_Firma)
               AND (p_Sifra_Oe IS NULL OR p.Sifra_Oe = p_Sifra_Oe) AND (p_Sifra_OeOd IS NULL OR p.Sifra_Oe >= p_Sifra_OeOd)
               AND (p_Sifra_OeDo IS NULL OR p.Sifra_Oe <= p_Sifra_OeDo)
               AND (p_Sif_RabMesto IS NULL OR p.Sif_RabMesto = p_Sif_RabMesto)
               AND (IFNULL(p_Sif_progr, '') = '' OR (IFNULL(p.Sif_Progr, '') = p_Sif_progr) = (IFNULL(p_IskluciProgr, 'N') <> 'D'))),
       x AS (SELECT '1' AS Sto, CAST(z.Sif_Zarab AS CHAR) AS Sifra, zr.Ime_Zarab AS Naziv, NULL AS Procent, SUM(z.Sati) AS Sati,
                    SUM(z.Izn_Bruto) AS Iznos, COUNT(DISTINCT z.Sif_Rabot) AS Br, p.Grupa, z.Sif_Zarab AS Red
               FROM p JOIN PresmZarab z ON z.Sifra_Firma = p.Sifra_Firma AND z.GodMes = p.GodMes AND z.Sif_Rabot = p.Sif_Rabot
               JOIN Zarab zr ON zr.Sif_Zarab = z.Sif_Zarab
               GROUP BY p.Grupa, z.Sif_Zarab, zr.Ime_Zarab
             UNION ALL
             SELECT k.Sto, k.Vid, k.Opis, IF(k.Vid = '', NULL, pl_fStapka(MIN(p.Sifra_Firma), p_GodMes, k.Vid)),
                    IF(k.n = 1, SUM(p.SatiFond), NULL),
                    SUM(CAST(ELT(k.n, p.Izn_Bruto, p.Izn_PIO + IFNULL(p.Izn_Dopl_PIO, 0), p.Izn_Zdr + IFNULL(p.Izn_Dopl_Zdr, 0),
                            p.Izn_Vrab + IFNULL(p.Izn_Dopl_Vrab, 0), p.Izn_DopolZdr + IFNULL(p.Izn_Dopl_DopolZdr, 0), p.Izn_PD,
                            p.Izn_Neto, p.Avans, p.Zadrski, p.Za_Isplata) AS DECIMAL(18,2))), COUNT(*), p.Grupa, k.n
               FROM p JOIN (SELECT 1 AS n, '2' AS Sto, '' AS Vid, 'Bruto plata' AS Opis
                            UNION ALL SELECT 2, '3', 'PIO', 'Pridones za PIO' UNION ALL SELECT 3, '3', 'ZDR', 'Pridones za zdravstvo'
                            UNION ALL SELECT 4, '3', 'VRAB', 'Pridones za vrabotuvanje'
                            UNION ALL SELECT 5, '3', 'DOPOL', 'Dopolnitelno zdravstvo' UNION ALL SELECT 6, '3', 'PD', 'Personalen danok'
                            UNION ALL SELECT 7, '4', '', 'Neto plata' UNION ALL SELECT 8, '4', '', 'Avansi'
                            UNION ALL SELECT 9, '4', '', 'Zadrski' UNION ALL SELECT 10, '4', '', 'Za isplata') k
               GROUP BY p.Grupa, k.n, k.Sto, k.Vid, k.Opis
             UNION ALL
             SELECT '5', CAST(d.Sif_Zadr AS CHAR), zd.Ime_Zadr, NULL, NULL, SUM(d.Iznos), COUNT(DISTINCT d.Sif_Rabot), p.Grupa, d.Sif_Zadr
               FROM p JOIN PresmZadr d ON d.Sifra_Firma = p.Sifra_Firma AND d.GodMes = p.GodMes AND d.Sif_Rabot = p.Sif_Rabot
               JOIN Zadrski zd ON zd.Sif_Zadr = d.Sif_Zadr
               GROUP BY p.Grupa, d.Sif_Zadr, zd.Ime_Zadr)
  SELECT x.Sto, x.Sifra, x.Naziv, x.Procent, x.Sati, x.Iznos, p_GodMes AS GodMes, CAST(x.Br AS CHAR) AS ImeRab,
         x.Grupa AS Sifra_OE, o.ImeOrg
  FROM x LEFT JOIN OrgEd o ON o.Sifra_Oe = x.Grupa
  ORDER BY x.Grupa, x.Sto, x.Red;
END$$

CREATE PROCEDURE pl_RekapPlata (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_Sifra_Oe INT, IN p_Sifra_OeOd INT,
  IN p_Sifra_OeDo INT, IN p_Sif_RabMesto INT, IN p_Sif_progr VARCHAR(11), IN p_IskluciProgr CHAR(1))
BEGIN
  CALL pl_RekapPlataIzvrsi(p_Sifra_Firma, p_GodMes, p_Sifra_Oe, p_Sifra_OeOd, p_Sifra_OeDo, p_Sif_RabMesto, p_Sif_progr,
    p_IskluciProgr, 'N');
END$$

CREATE PROCEDURE pl_RekapPlataKS (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_Sifra_Oe INT, IN p_Sifra_OeOd INT,
  IN p_Sifra_OeDo INT, IN p_Sif_RabMesto INT, IN p_Sif_progr VARCHAR(11), IN p_IskluciProgr CHAR(1))
BEGIN
  CALL pl_RekapPlataIzvrsi(p_Sifra_Firma, p_GodMes, p_Sifra_Oe, p_Sifra_OeOd, p_Sifra_OeDo, p_Sif_RabMesto, p_Sif_progr,
    p_IskluciProgr, 'N');
END$$

CREATE PROCEDURE pl_RekapPlataSR (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_Sifra_Oe INT, IN p_Sifra_OeOd INT,
  IN p_Sifra_OeDo INT, IN p_Sif_RabMesto INT, IN p_Sif_progr VARCHAR(11), IN p_IskluciProgr CHAR(1))
BEGIN
  CALL pl_RekapPlataIzvrsi(p_Sifra_Firma, p_GodMes, p_Sifra_Oe, p_Sifra_OeOd, p_Sifra_OeDo, p_Sif_RabMesto, p_Sif_progr,
    p_IskluciProgr, 'N');
END$$

CREATE PROCEDURE pl_RekapPlata_PoOrgEd (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_Sifra_Oe INT, IN p_Sifra_OeOd INT,
  IN p_Sifra_OeDo INT, IN p_Sif_RabMesto INT, IN p_Sif_progr VARCHAR(11), IN p_IskluciProgr CHAR(1))
BEGIN
  CALL pl_RekapPlataIzvrsi(p_Sifra_Firma, p_GodMes, p_Sifra_Oe, p_Sifra_OeOd, p_Sifra_OeDo, p_Sif_RabMesto, p_Sif_progr,
    p_IskluciProgr, 'D');
END$$

-- ---------------------------------------------------------------- entered earnings and deductions
-- (a-preglvnzarab, a-preglvnzadr)
-- The earnings entered for a month (VnZarab) of a company, org unit and employee range.
CREATE PROCEDURE pl_PreglVnZarab (IN p_Sifra_Firma INT, IN p_Sifra_Oe INT, IN p_Sif_RabotOd INT, IN p_Sif_RabotDo INT,
  IN p_GodMes CHAR(7))
BEGIN
  SELECT CAST(v.Br_Prijava AS CHAR) AS Br_Prijava, CAST(v.Sif_Zarab AS CHAR) AS Sif_Zarab, z.Ime_Zarab,
         CAST(v.Sif_Rabot AS CHAR) AS Sif_Rabot, r.ImeRab, CAST(IFNULL(v.Sifra_Oe, r.Sifra_Oe) AS CHAR) AS Sifra_Oe,
         v.Sati, v.Iznos, v.Procent
  FROM VnZarab v JOIN Rabotnik r ON r.Sifra_Rab = v.Sif_Rabot JOIN Zarab z ON z.Sif_Zarab = v.Sif_Zarab
  WHERE v.GodMes = p_GodMes AND (p_Sifra_Firma IS NULL OR v.Sifra_Firma = p_Sifra_Firma)
    AND (p_Sifra_Oe IS NULL OR IFNULL(v.Sifra_Oe, r.Sifra_Oe) = p_Sifra_Oe)
    AND (p_Sif_RabotOd IS NULL OR v.Sif_Rabot >= p_Sif_RabotOd) AND (p_Sif_RabotDo IS NULL OR v.Sif_Rabot <= p_Sif_RabotDo)
  ORDER BY v.Sif_Rabot, v.Br_Prijava, v.ID;
END$$

CREATE PROCEDURE pl_PreglVnZarabKS (IN p_Sifra_Firma INT, IN p_Sifra_Oe INT, IN p_Sif_RabotOd INT, IN p_Sif_RabotDo INT,
  IN p_GodMes CHAR(7))
BEGIN
  CALL pl_PreglVnZarab(p_Sifra_Firma, p_Sifra_Oe, p_Sif_RabotOd, p_Sif_RabotDo, p_GodMes);
END$$

-- The standing deductions (VnZadr) running in the month, with their payee.
CREATE PROCEDURE pl_PregVnZadr (IN p_Sifra_Firma INT, IN p_Sif_RabotOd INT, IN p_Sif_RabotDo INT, IN p_Sif_Zadr INT,
  IN p_GodMes CHAR(7))
BEGIN
  SELECT CAST(v.Sif_Zadr AS CHAR) AS Sif_Zadr, z.Ime_Zadr, r.ImeRab, v.Dogovor_Br AS Dogovor_br, k.ImeKup,
         v.Vk_Iznos, v.Prva_Rata, v.Mes_Rata, v.Sif_Rabot AS sif_rabot
  FROM VnZadr v JOIN Rabotnik r ON r.Sifra_Rab = v.Sif_Rabot JOIN Zadrski z ON z.Sif_Zadr = v.Sif_Zadr
  LEFT JOIN Komint k ON k.Sifra_Kup = v.Sif_Primatel
  WHERE (p_Sifra_Firma IS NULL OR v.Sifra_Firma = p_Sifra_Firma) AND v.Poc_Mesec <= p_GodMes
    AND IFNULL(NULLIF(v.Kr_Mesec, ''), '9999/99') >= p_GodMes
    AND (p_Sif_RabotOd IS NULL OR v.Sif_Rabot >= p_Sif_RabotOd) AND (p_Sif_RabotDo IS NULL OR v.Sif_Rabot <= p_Sif_RabotDo)
    AND (p_Sif_Zadr IS NULL OR v.Sif_Zadr = p_Sif_Zadr)
  ORDER BY v.Sif_Zadr, v.Sif_Rabot;
END$$

-- Uncollected deductions of a calculated month: the instalment due of each running fixed-instalment
-- deduction (the first instalment in its start month, else the monthly one, at most what is left of the
-- total) less what the calculation took; of the employees from @Sif_RabotOd to @Sif_RabotDo.
CREATE PROCEDURE pl_PreglNenapZadr (IN p_Sifra_Firma INT, IN p_Sif_RabotOd INT, IN p_Sif_RabotDo INT, IN p_GodMes CHAR(7))
BEGIN
  SELECT CAST(x.Sif_Rabot AS CHAR) AS Sif_Rabot, r.ImeRab, CAST(x.Sif_Zadr AS CHAR) AS Sif_Zadr, z.Ime_Zadr AS ImeZadr,
         x.Dolg - x.Zemeno AS iznos
  FROM (SELECT v.Sif_Rabot, v.Sif_Zadr,
               IF(IFNULL(v.Vk_Iznos, 0) > 0, LEAST(v.Rata, GREATEST(v.Vk_Iznos - v.Prethodno, 0)), v.Rata) AS Dolg, v.Zemeno
          FROM (SELECT d.*, IF(d.Poc_Mesec = p_GodMes AND IFNULL(d.Prva_Rata, 0) > 0, d.Prva_Rata, IFNULL(d.Mes_Rata, 0)) AS Rata,
                       (SELECT IFNULL(SUM(pz.Iznos), 0) FROM PresmZadr pz WHERE pz.Sifra_Firma = d.Sifra_Firma
                          AND pz.Sif_Rabot = d.Sif_Rabot AND pz.Sif_Zadr = d.Sif_Zadr AND pz.GodMes >= d.Poc_Mesec
                          AND pz.GodMes < p_GodMes AND IFNULL(pz.Dogovor_Br, '') = IFNULL(d.Dogovor_Br, '')) AS Prethodno,
                       (SELECT IFNULL(SUM(pz.Iznos), 0) FROM PresmZadr pz WHERE pz.Sifra_Firma = d.Sifra_Firma
                          AND pz.Sif_Rabot = d.Sif_Rabot AND pz.Sif_Zadr = d.Sif_Zadr AND pz.GodMes = p_GodMes
                          AND IFNULL(pz.Dogovor_Br, '') = IFNULL(d.Dogovor_Br, '')) AS Zemeno
                  FROM VnZadr d JOIN Zadrski zd ON zd.Sif_Zadr = d.Sif_Zadr
                  WHERE (p_Sifra_Firma IS NULL OR d.Sifra_Firma = p_Sifra_Firma) AND d.Poc_Mesec <= p_GodMes
                    AND IFNULL(NULLIF(d.Kr_Mesec, ''), '9999/99') >= p_GodMes
                    AND (p_Sif_RabotOd IS NULL OR d.Sif_Rabot >= p_Sif_RabotOd) AND (p_Sif_RabotDo IS NULL OR d.Sif_Rabot <= p_Sif_RabotDo)
                    AND IFNULL(zd.NacinObr, '') NOT IN ('0090', '0095')) v) x
  JOIN Rabotnik r ON r.Sifra_Rab = x.Sif_Rabot JOIN Zadrski z ON z.Sif_Zadr = x.Sif_Zadr
  WHERE x.Dolg - x.Zemeno > 0
  ORDER BY x.Sif_Rabot, x.Sif_Zadr;
END$$

-- ---------------------------------------------------------------- tax and contributions (a-rekappddmp, a-preglpersdanok)
-- Tax and contributions of a month by the employees' work municipality (@OrgEd: only those org units):
-- 1 gross, 2-5 PIO, health, unemployment and additional health with the employer's top-ups (Stapka =
-- the month's rate), 6 personal tax, 7 water, 8 chamber, 9 net. @Prik I: only disabled employees, Z: the
-- others, anything else: all.
CREATE PROCEDURE pl_DanPridIzvrsi (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_Prik CHAR(1), IN p_OrgEd TEXT)
BEGIN
  SELECT p.Sifra_Firma, p.Sif_Opst_Rab AS Sif_Opst, CAST(k.n AS CHAR) AS Sifra, k.Opis,
         IF(k.Vid = '', NULL, pl_fStapka(p.Sifra_Firma, p_GodMes, k.Vid)) AS Stapka,
         SUM(CAST(ELT(k.n, p.Izn_Bruto, p.Izn_PIO + IFNULL(p.Izn_Dopl_PIO, 0), p.Izn_Zdr + IFNULL(p.Izn_Dopl_Zdr, 0),
                 p.Izn_Vrab + IFNULL(p.Izn_Dopl_Vrab, 0), p.Izn_DopolZdr + IFNULL(p.Izn_Dopl_DopolZdr, 0), p.Izn_PD,
                 p.Izn_Vodostop, IFNULL(p.Izn_KomoraRM, 0) + IFNULL(p.Izn_KomoraDr, 0), p.Izn_Neto) AS DECIMAL(18,2))) AS Iznos, p.GodMes
  FROM Pres_mak p JOIN Rabotnik r ON r.Sifra_Rab = p.Sif_Rabot
  JOIN (SELECT 1 AS n, '' AS Vid, 'Bruto plata' AS Opis UNION ALL SELECT 2, 'PIO', 'Pridones za PIO'
        UNION ALL SELECT 3, 'ZDR', 'Pridones za zdravstvo' UNION ALL SELECT 4, 'VRAB', 'Pridones za vrabotuvanje'
        UNION ALL SELECT 5, 'DOPOL', 'Dopolnitelno zdravstvo' UNION ALL SELECT 6, 'PD', 'Personalen danok'
        UNION ALL SELECT 7, '', 'Vodostopanstvo' UNION ALL SELECT 8, '', 'Stopanska komora' UNION ALL SELECT 9, '', 'Neto plata') k
  WHERE p.Sif_Zadr = 0 AND p.GodMes = p_GodMes AND (p_Sifra_Firma IS NULL OR p.Sifra_Firma = p_Sifra_Firma)
    AND pl_fVoLista(p_OrgEd, p.Sifra_Oe)
    AND (IFNULL(p_Prik, 'S') NOT IN ('I', 'Z') OR (IFNULL(r.Invalid, 'N') = 'D') = (p_Prik = 'I'))
  GROUP BY p.Sifra_Firma, p.Sif_Opst_Rab, k.n, k.Vid, k.Opis, p.GodMes
  ORDER BY p.Sif_Opst_Rab, k.n;
END$$

CREATE PROCEDURE pl_Rekapitular_DanPrid (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_Prik CHAR(1))
BEGIN
  CALL pl_DanPridIzvrsi(p_Sifra_Firma, p_GodMes, p_Prik, NULL);
END$$

CREATE PROCEDURE pl_Rekapitular_DanPridSR (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_OrgEd TEXT)
BEGIN
  CALL pl_DanPridIzvrsi(p_Sifra_Firma, p_GodMes, 'S', p_OrgEd);
END$$

-- Personal tax of a month by the employees' home municipality: those who pay tax (Neto_Plata, Br_Vrab,
-- Per_Dan) and those relieved of it (Dali_Danok N: ..._Osl), the total tax; Zdr the
-- health contributions and SkaPD / SkaZdr the accounts of the municipality's tax and health payees.
CREATE PROCEDURE pl_Rekap_PersDanok (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7))
BEGIN
  SELECT p.Sif_Opst_Zivee, o.Ime_Opstina,
         SUM(IF(x.Osl, 0, p.Izn_Neto)) AS Neto_Plata, SUM(NOT x.Osl) AS Br_Vrab, SUM(IF(x.Osl, 0, p.Izn_PD)) AS Per_Dan,
         SUM(IF(x.Osl, p.Izn_Neto, 0)) AS Neto_Osl, SUM(x.Osl) AS Br_Vrab_Osl, SUM(IF(x.Osl, p.Izn_PD, 0)) AS Per_Dan_Osl,
         SUM(p.Izn_PD) AS VkPersDan, p.Sifra_Firma, p.GodMes,
         SUM(p.Izn_Zdr + IFNULL(p.Izn_Dopl_Zdr, 0)) AS Zdr, MIN(pd.Smetka) AS SkaPD, MIN(pz.Smetka) AS SkaZdr
  FROM Pres_mak p
  JOIN (SELECT Sifra_Rab, IFNULL(Dali_Danok, 'D') = 'N' AS Osl FROM Rabotnik) x ON x.Sifra_Rab = p.Sif_Rabot
  LEFT JOIN Opstini o ON o.Sif_Opstina = p.Sif_Opst_Zivee
  LEFT JOIN Primateli pd ON pd.Sif_Primatel = o.Sif_Prim_PD
  LEFT JOIN Primateli pz ON pz.Sif_Primatel = o.Sif_Prim_Zdr
  WHERE p.Sif_Zadr = 0 AND p.GodMes = p_GodMes AND (p_Sifra_Firma IS NULL OR p.Sifra_Firma = p_Sifra_Firma)
  GROUP BY p.Sifra_Firma, p.GodMes, p.Sif_Opst_Zivee, o.Ime_Opstina
  ORDER BY p.Sif_Opst_Zivee;
END$$

CREATE PROCEDURE pl_Rekap_PersDanokKS (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7))
BEGIN
  CALL pl_Rekap_PersDanok(p_Sifra_Firma, p_GodMes);
END$$

CREATE PROCEDURE pl_Rekap_PersDanokSR (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7))
BEGIN
  CALL pl_Rekap_PersDanok(p_Sifra_Firma, p_GodMes);
END$$

-- ---------------------------------------------------------------- bank lists (a-spisbanka)
-- The payout of a month per employee for the bank (the employee's bank; @Sifra_Ban: only that bank;
-- @Orged: only those org units): Iznos the payout, Iznos2 the net. With @Sif_Isplata the other
-- payments of that kind instead (Iznos their net, Iznos2 their gross).
CREATE PROCEDURE pl_SmetkaBanka (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_Sifra_Ban VARCHAR(6),
  IN p_Sif_Isplata VARCHAR(10), IN p_Orged TEXT)
BEGIN
  SELECT r.Sifra_Rab, r.ImeRab, r.Mat_Br, r.Rab_Smetka, x.Iznos, CAST(x.Sifra_Firma AS CHAR) AS Sifra_Firma, p_GodMes AS GodMes,
         b.ImeBanka, x.Iznos2, CAST(r.Sifra_Oe AS CHAR) AS Sifra_oe, o.ImeOrg, CAST(r.Sif_RabMesto AS CHAR) AS Sif_RabMesto,
         rm.Ime_RabMesto
  FROM (SELECT Sifra_Firma, Sif_Rabot, Za_Isplata AS Iznos, Izn_Neto AS Iznos2 FROM Pres_mak
          WHERE NULLIF(TRIM(p_Sif_Isplata), '') IS NULL AND Sif_Zadr = 0 AND GodMes = p_GodMes
        UNION ALL
        SELECT Sifra_Firma, Sif_Rabot, SUM(Iznos_Neto), SUM(Iznos_Bruto) FROM DrIsplati
          WHERE Sif_Isplata = NULLIF(TRIM(p_Sif_Isplata), '') AND GodMes = p_GodMes GROUP BY Sifra_Firma, Sif_Rabot) x
  JOIN Rabotnik r ON r.Sifra_Rab = x.Sif_Rabot
  LEFT JOIN Banki b ON b.Sifra_Ban = r.Sif_Banka
  LEFT JOIN OrgEd o ON o.Sifra_Oe = r.Sifra_Oe
  LEFT JOIN RabMesta rm ON rm.Sif_RabMesto = r.Sif_RabMesto
  WHERE (p_Sifra_Firma IS NULL OR x.Sifra_Firma = p_Sifra_Firma) AND (NULLIF(TRIM(p_Sifra_Ban), '') IS NULL OR r.Sif_Banka = p_Sifra_Ban)
    AND pl_fVoLista(p_Orged, r.Sifra_Oe)
  ORDER BY b.ImeBanka, r.Sifra_Rab;
END$$

-- The employees with their payouts of the two months before (Iznos the month before, Iznos2 the one
-- before that), or of the other payments of a kind.
CREATE PROCEDURE pl_SmetkaBanka1 (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_Sifra_Ban VARCHAR(6),
  IN p_Sif_Isplata VARCHAR(10))
BEGIN
  DECLARE vGodMesPred1 CHAR(7) DEFAULT pl_fGodMesPred(p_GodMes, 1);
  DECLARE vGodMesPred2 CHAR(7) DEFAULT pl_fGodMesPred(p_GodMes, 2);
  SELECT r.Sifra_Rab, r.ImeRab, r.Mat_Br, r.Rab_Smetka, SUM(IF(x.GodMes = vGodMesPred1, x.Iznos, 0)) AS Iznos,
         CAST(x.Sifra_Firma AS CHAR) AS Sifra_Firma, p_GodMes AS GodMes, b.ImeBanka, SUM(IF(x.GodMes = vGodMesPred2, x.Iznos, 0)) AS Iznos2,
         CAST(r.Sifra_Oe AS CHAR) AS Sifra_oe, o.ImeOrg, CAST(r.Sif_RabMesto AS CHAR) AS Sif_RabMesto, rm.Ime_RabMesto
  FROM (SELECT Sifra_Firma, Sif_Rabot, GodMes, Za_Isplata AS Iznos FROM Pres_mak
          WHERE NULLIF(TRIM(p_Sif_Isplata), '') IS NULL AND Sif_Zadr = 0 AND GodMes IN (vGodMesPred1, vGodMesPred2)
        UNION ALL
        SELECT Sifra_Firma, Sif_Rabot, GodMes, Iznos_Neto FROM DrIsplati
          WHERE Sif_Isplata = NULLIF(TRIM(p_Sif_Isplata), '') AND GodMes IN (vGodMesPred1, vGodMesPred2)) x
  JOIN Rabotnik r ON r.Sifra_Rab = x.Sif_Rabot
  LEFT JOIN Banki b ON b.Sifra_Ban = r.Sif_Banka
  LEFT JOIN OrgEd o ON o.Sifra_Oe = r.Sifra_Oe
  LEFT JOIN RabMesta rm ON rm.Sif_RabMesto = r.Sif_RabMesto
  WHERE (p_Sifra_Firma IS NULL OR x.Sifra_Firma = p_Sifra_Firma) AND (NULLIF(TRIM(p_Sifra_Ban), '') IS NULL OR r.Sif_Banka = p_Sifra_Ban)
  GROUP BY x.Sifra_Firma, r.Sifra_Rab, r.ImeRab, r.Mat_Br, r.Rab_Smetka, b.ImeBanka, r.Sifra_Oe, o.ImeOrg, r.Sif_RabMesto,
           rm.Ime_RabMesto
  ORDER BY b.ImeBanka, r.Sifra_Rab;
END$$

-- Meal vouchers and transport of the company's employees working in the month (their record's values).
CREATE PROCEDURE pl_SpisokBonoviPrevoz (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7))
BEGIN
  SELECT CAST(r.Sifra_Rab AS CHAR) AS Sifra_Rab, r.ImeRab, CAST(IFNULL(r.Bonovi, 0) AS CHAR) AS Bonovi,
         CAST(IFNULL(r.Prevoz, 0) AS CHAR) AS Prevoz
  FROM Rabotnik r
  WHERE (p_Sifra_Firma IS NULL OR r.Sifra_Firma = p_Sifra_Firma) AND RabVoMesec(r.Sifra_Rab, p_GodMes, 'N') = 1
    AND (IFNULL(r.Bonovi, 0) <> 0 OR IFNULL(r.Prevoz, 0) <> 0)
  ORDER BY r.Sifra_Rab;
END$$

-- The month's basic net pay per employee: the net of the pay (Neto) and what is paid out (Iznos).
CREATE PROCEDURE pl_IzvOsnPlata (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7))
BEGIN
  SELECT p.Sif_Rabot AS Sifra_Rab, r.ImeRab, r.Mat_Br, p.Sifra_Oe, o.ImeOrg, p.Rab_Smetka, b.ImeBanka, p.Izn_Bruto AS Bruto,
         p.Izn_Neto AS Neto, p.Za_Isplata AS Iznos, p.GodMes
  FROM Pres_mak p JOIN Rabotnik r ON r.Sifra_Rab = p.Sif_Rabot
  LEFT JOIN OrgEd o ON o.Sifra_Oe = p.Sifra_Oe LEFT JOIN Banki b ON b.Sifra_Ban = p.Sif_Banka
  WHERE p.Sif_Zadr = 0 AND p.GodMes = p_GodMes AND (p_Sifra_Firma IS NULL OR p.Sifra_Firma = p_Sifra_Firma)
  ORDER BY p.Sif_Rabot;
END$$

-- ---------------------------------------------------------------- deductions (a-rekapzadrs, a-pregzadrOe, a-kartzadrs)
-- The deductions taken in a month for the payment orders, per employee with the payee's account, or
-- with @DaliZbirno D summed per deduction and payee; @IznRazlOdNula D leaves out zero amounts.
CREATE PROCEDURE pl_zadrskizanalozi (IN p_Sifra_Firma VARCHAR(10), IN p_Sifra_Oe VARCHAR(10), IN p_GodMes CHAR(7),
  IN p_DaliZbirno CHAR(1), IN p_Sif_Primatel VARCHAR(10), IN p_IznRazlOdNula CHAR(1), IN p_Sif_zadr VARCHAR(10))
BEGIN
  SELECT CAST(d.Sif_Zadr AS CHAR) AS Sif_Zadr, z.Ime_Zadr, d.GodMes, IF(p_DaliZbirno = 'D', NULL, d.Dogovor_Br) AS Dogovor_Br,
         IF(p_DaliZbirno = 'D', NULL, CAST(d.Sif_Rabot AS CHAR)) AS Sif_Rabot, IF(p_DaliZbirno = 'D', NULL, r.ImeRab) AS ImeRab,
         CAST(d.Sif_Primatel AS CHAR) AS Sif_Primatel, k.Ziro AS Smetka, k.ImeKup, SUM(d.Iznos) AS Iznos
  FROM PresmZadr d JOIN Zadrski z ON z.Sif_Zadr = d.Sif_Zadr JOIN Rabotnik r ON r.Sifra_Rab = d.Sif_Rabot
  LEFT JOIN Komint k ON k.Sifra_Kup = d.Sif_Primatel
  WHERE d.GodMes = p_GodMes AND (NULLIF(p_Sifra_Firma, '') IS NULL OR d.Sifra_Firma = p_Sifra_Firma)
    AND (NULLIF(p_Sifra_Oe, '') IS NULL OR d.Sifra_Oe = p_Sifra_Oe)
    AND (NULLIF(p_Sif_Primatel, '') IS NULL OR d.Sif_Primatel = p_Sif_Primatel)
    AND (NULLIF(TRIM(p_Sif_zadr), '') IS NULL OR d.Sif_Zadr = p_Sif_zadr)
  GROUP BY d.Sif_Zadr, z.Ime_Zadr, d.GodMes, d.Sif_Primatel, k.Ziro, k.ImeKup,
           IF(p_DaliZbirno = 'D', NULL, d.ID)
  HAVING p_IznRazlOdNula <> 'D' OR SUM(d.Iznos) <> 0
  ORDER BY d.Sif_Zadr, d.Sif_Primatel, MIN(d.Sif_Rabot);
END$$

-- The deductions taken in a month per org unit (@OrgEd: only those units; @Sif_Zadr: one kind).
CREATE PROCEDURE pl_RekapZadrskiOe (IN p_Sifra_Firma INT, IN p_Sif_Zadr INT, IN p_GodMes CHAR(7), IN p_OrgEd TEXT)
BEGIN
  SELECT CAST(d.Sifra_Firma AS CHAR) AS Sifra_firma, CAST(d.Sif_Rabot AS CHAR) AS Sif_Rabot, k.ImeKup,
         d.Iznos, CAST(d.Sif_Zadr AS CHAR) AS Sif_Zadr, z.Ime_Zadr, d.GodMes, CAST(d.Sifra_Oe AS CHAR) AS Sifra_Oe,
         o.ImeOrg AS ImeOrgEd
  FROM PresmZadr d JOIN Zadrski z ON z.Sif_Zadr = d.Sif_Zadr
  LEFT JOIN Komint k ON k.Sifra_Kup = d.Sif_Primatel LEFT JOIN OrgEd o ON o.Sifra_Oe = d.Sifra_Oe
  WHERE d.GodMes = p_GodMes AND (p_Sifra_Firma IS NULL OR d.Sifra_Firma = p_Sifra_Firma)
    AND (p_Sif_Zadr IS NULL OR d.Sif_Zadr = p_Sif_Zadr) AND pl_fVoLista(p_OrgEd, d.Sifra_Oe)
  ORDER BY d.Sifra_Oe, d.Sif_Zadr, d.Sif_Rabot;
END$$

-- The standing deductions of an employee / a kind that run in the month range.
CREATE PROCEDURE pl_KarticaZadrski (IN p_Sif_Rabot VARCHAR(10), IN p_Sif_Zadr VARCHAR(10), IN p_GodMesOd CHAR(7),
  IN p_GodMesDo CHAR(7))
BEGIN
  SELECT v.Sif_Rabot, r.ImeRab, f.ImeFirma, CAST(v.Sif_Primatel AS CHAR) AS Sif_Primatel, v.Vk_Iznos, v.Prva_Rata AS Prva_rata,
         v.Mes_Rata AS Mes_rata, v.Poc_Mesec, v.Kr_Mesec, z.Ime_Zadr
  FROM VnZadr v JOIN Rabotnik r ON r.Sifra_Rab = v.Sif_Rabot JOIN Zadrski z ON z.Sif_Zadr = v.Sif_Zadr
  JOIN Firmi f ON f.Sifra_Firma = v.Sifra_Firma
  WHERE (NULLIF(p_Sif_Rabot, '') IS NULL OR v.Sif_Rabot = p_Sif_Rabot) AND (NULLIF(p_Sif_Zadr, '') IS NULL OR v.Sif_Zadr = p_Sif_Zadr)
    AND (NULLIF(p_GodMesDo, '') IS NULL OR v.Poc_Mesec <= p_GodMesDo)
    AND (NULLIF(p_GodMesOd, '') IS NULL OR IFNULL(NULLIF(v.Kr_Mesec, ''), '9999/99') >= p_GodMesOd)
  ORDER BY v.Sif_Rabot, v.Sif_Zadr, v.Poc_Mesec;
END$$

-- ---------------------------------------------------------------- certificate (a-potvrdav)
-- An employee's pay (net) over a month range: one row, or with @VkMes M one row per month (GodMesOd =
-- GodMesDo = the month); ProsPlata the average net of the months, Pocnal the start of the first service
-- period in the company, PoslednaPrijava / PoslednaPrijavaDo the latest period.
CREATE PROCEDURE pl_Potvrda (IN p_Sif_Rabot INT, IN p_Sifra_Firma VARCHAR(10), IN p_GodMesOd CHAR(7), IN p_GodMesDo CHAR(7),
  IN p_VkMes CHAR(1))
BEGIN
  SELECT p.Sif_Rabot, p.Sifra_Firma, IF(p_VkMes = 'M', p.GodMes, p_GodMesOd) AS GodMesOd,
         IF(p_VkMes = 'M', p.GodMes, p_GodMesDo) AS GodMesDo, r.ImeRab, IFNULL(rm.Ime_RabMesto, r.RabMesto) AS Ime_RabMesto,
         f.ImeFirma, SUM(p.Izn_Neto) AS Iznos,
         CAST(ROUND((SELECT AVG(a.Izn_Neto) FROM Pres_mak a WHERE a.Sifra_Firma = p.Sifra_Firma AND a.Sif_Rabot = p.Sif_Rabot
                   AND a.Sif_Zadr = 0 AND a.GodMes BETWEEN p_GodMesOd AND p_GodMesDo), 2) AS CHAR) AS ProsPlata,
         (SELECT MIN(s.DatumOd) FROM Staz s WHERE s.Sifra_Rab = p.Sif_Rabot AND IFNULL(s.Staz_DrFirma, 'N') <> 'D') AS Pocnal,
         (SELECT s.DatumDo FROM Staz s WHERE s.Sifra_Rab = p.Sif_Rabot ORDER BY s.DatumOd DESC LIMIT 1) AS PoslednaPrijavaDo,
         (SELECT MAX(s.DatumOd) FROM Staz s WHERE s.Sifra_Rab = p.Sif_Rabot) AS PoslednaPrijava
  FROM Pres_mak p JOIN Rabotnik r ON r.Sifra_Rab = p.Sif_Rabot JOIN Firmi f ON f.Sifra_Firma = p.Sifra_Firma
  LEFT JOIN RabMesta rm ON rm.Sif_RabMesto = r.Sif_RabMesto
  WHERE p.Sif_Zadr = 0 AND p.GodMes BETWEEN p_GodMesOd AND p_GodMesDo
    AND (p_Sif_Rabot IS NULL OR p.Sif_Rabot = p_Sif_Rabot) AND (NULLIF(p_Sifra_Firma, '') IS NULL OR p.Sifra_Firma = p_Sifra_Firma)
  GROUP BY p.Sif_Rabot, p.Sifra_Firma, IF(p_VkMes = 'M', p.GodMes, NULL), r.ImeRab, rm.Ime_RabMesto, r.RabMesto, f.ImeFirma
  ORDER BY p.Sif_Rabot, MIN(p.GodMes);
END$$

-- ---------------------------------------------------------------- paid salaries, taxes and contributions (a-spisokfzo)
-- Per employee (@GrupirajPo M: per employee and month) over a month range: days, hours and amounts of
-- work (R_) and compensation (B_), the hours fund, net, relief, tax, gross and the contributions with the
-- employer's top-ups. @DaliDanok: P those who pay tax, N / B those who do not, Z those without health
-- contribution, another letter: the employees with that tax mark. @Invalidi D: only the disabled, N:
-- the others. @PodrediPo I: by name.
CREATE PROCEDURE pl_SpisokFZO (IN p_Sifra_Firma INT, IN p_GodMesOd CHAR(7), IN p_GodMesDo CHAR(7), IN p_DaliDanok VARCHAR(2),
  IN p_Sif_Rabot VARCHAR(10), IN p_GrupirajPo CHAR(1), IN p_PodrediPo CHAR(1), IN p_Invalidi CHAR(1), IN p_MinPlata VARCHAR(20),
  IN p_GPlata VARCHAR(20))
BEGIN
  SELECT ROW_NUMBER() OVER (ORDER BY IF(p_PodrediPo = 'I', MIN(r.ImeRab), ''), p.Sif_Rabot, MIN(p.GodMes)) AS rbr,
         p.Sif_Rabot, MIN(r.ImeRab) AS PrezimeIme, MIN(r.Mat_Br) AS Mat_Br, SUM(p.R_Dena) AS R_Dena, SUM(p.R_Sati) AS R_Sati,
         SUM(p.R_Iznos) AS R_Iznos, SUM(p.B_Dena) AS B_Dena, SUM(p.B_Sati) AS B_Sati, SUM(p.B_Iznos) AS B_Iznos,
         SUM(p.SatiFond) AS SatiFond, SUM(p.Izn_Neto) AS VkupnoNeto, SUM(p.Dan_Osl) AS Dan_Osl, SUM(p.Izn_PD) AS Izn_PD,
         SUM(p.Izn_Bruto) AS Bruto, SUM(p.Izn_PIO) AS Izn_PIO, SUM(p.Izn_Dopl_PIO) AS Izn_Dopl_PIO, SUM(p.Izn_Zdr) AS Izn_Zdr,
         SUM(p.Izn_Dopl_Zdr) AS Izn_Dopl_Zdr, SUM(p.Izn_DopolZdr) AS Izn_Dopol_Zdr,
         SUM(p.Izn_Dopl_DopolZdr) AS Izn_Dopl_Dopol_Zdr, SUM(p.Izn_Vrab) AS Izn_Vrab, SUM(p.Izn_Dopl_Vrab) AS Izn_Dopl_Vrab,
         IF(p_GrupirajPo = 'M', p.GodMes, CONCAT(p_GodMesOd, '-', p_GodMesDo)) AS GodMes
  FROM Pres_mak p JOIN Rabotnik r ON r.Sifra_Rab = p.Sif_Rabot
  WHERE p.Sif_Zadr = 0 AND p.GodMes BETWEEN p_GodMesOd AND p_GodMesDo AND (p_Sifra_Firma IS NULL OR p.Sifra_Firma = p_Sifra_Firma)
    AND (NULLIF(TRIM(p_Sif_Rabot), '') IS NULL OR p.Sif_Rabot = p_Sif_Rabot)
    AND CASE TRIM(IFNULL(p_DaliDanok, '')) WHEN '' THEN 1 WHEN 'P' THEN IFNULL(r.Dali_Danok, 'D') <> 'N'
          WHEN 'N' THEN r.Dali_Danok = 'N' WHEN 'B' THEN r.Dali_Danok = 'N' WHEN 'Z' THEN IFNULL(p.Izn_Zdr, 0) = 0
          ELSE r.Dali_Danok = TRIM(p_DaliDanok) END
    AND (IFNULL(p_Invalidi, '') NOT IN ('D', 'N') OR IFNULL(r.Invalid, 'N') = p_Invalidi)
  GROUP BY p.Sif_Rabot, IF(p_GrupirajPo = 'M', p.GodMes, NULL)
  ORDER BY rbr;
END$$

-- ---------------------------------------------------------------- advances (a-rekapavansi)
-- The calculated advances of a month (Pres_mak under the advance's deduction code): gross, the entered
-- percentage, tax and contributions.
CREATE PROCEDURE pl_RekapAvansi (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_Sif_Zadr INT, IN p_Sifra_Oe INT)
BEGIN
  SELECT p.Sifra_Firma, p.Sif_Rabot AS Sif_rabot, r.ImeRab, p.GodMes, p.Sif_Zadr AS Sif_zadr, p.Izn_Bruto AS Iznos,
         IFNULL(a.Procent, p.Procent) AS Procent, p.Izn_PD, p.Izn_PIO, p.Izn_Zdr, p.Izn_DopolZdr, p.Izn_Vrab, p.Izn_Neto
  FROM Pres_mak p JOIN Rabotnik r ON r.Sifra_Rab = p.Sif_Rabot
  LEFT JOIN Avansi a ON a.Sifra_Firma = p.Sifra_Firma AND a.GodMes = p.GodMes AND a.Sif_Rabot = p.Sif_Rabot AND a.Sif_Zadr = p.Sif_Zadr
  WHERE p.Sif_Zadr <> 0 AND p.GodMes = p_GodMes AND (p_Sifra_Firma IS NULL OR p.Sifra_Firma = p_Sifra_Firma)
    AND (p_Sif_Zadr IS NULL OR p.Sif_Zadr = p_Sif_Zadr) AND (p_Sifra_Oe IS NULL OR p.Sifra_Oe = p_Sifra_Oe)
  ORDER BY p.Sif_Zadr, p.Sif_Rabot;
END$$

-- ---------------------------------------------------------------- other payments (a-rekapdrisplati, a-kartdrisplati)
-- The other payments (DrIsplati) of a month: one row per payment (Sto 1) with the employee's bank
-- (@Sifra_Ban: only that bank).
CREATE PROCEDURE pl_rekapdrisplati (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_Sif_Isplata VARCHAR(10), IN p_Sifra_Oe INT,
  IN p_Sifra_Ban VARCHAR(6), IN p_DatOd DATETIME, IN p_DatDo DATETIME)
BEGIN
  SELECT d.Sifra_Firma, d.Sif_Rabot AS Sif_rabot, d.GodMes, d.Sif_Isplata, d.Iznos_Bruto AS Iznos, d.Izn_PD, r.ImeRab,
         d.Iznos_Neto, b.ImeBanka, i.Vid_Isplata, d.Dan_Osl, d.Datum, '1' AS Sto, d.Opis
  FROM DrIsplati d JOIN Rabotnik r ON r.Sifra_Rab = d.Sif_Rabot JOIN Isplati i ON i.Sif_Isplata = d.Sif_Isplata
  LEFT JOIN Banki b ON b.Sifra_Ban = r.Sif_Banka
  WHERE (NULLIF(TRIM(p_GodMes), '') IS NULL OR d.GodMes = p_GodMes) AND (p_Sifra_Firma IS NULL OR d.Sifra_Firma = p_Sifra_Firma)
    AND (NULLIF(TRIM(p_Sif_Isplata), '') IS NULL OR d.Sif_Isplata = p_Sif_Isplata)
    AND (p_Sifra_Oe IS NULL OR IFNULL(d.Sifra_Oe, r.Sifra_Oe) = p_Sifra_Oe)
    AND (NULLIF(TRIM(p_Sifra_Ban), '') IS NULL OR r.Sif_Banka = p_Sifra_Ban)
    AND (p_DatOd IS NULL OR d.Datum >= DATE(p_DatOd)) AND (p_DatDo IS NULL OR d.Datum < DATE(p_DatDo) + INTERVAL 1 DAY)
  ORDER BY d.Sif_Isplata, d.Sif_Rabot, d.Datum;
END$$

-- The firm marked PKB (KonfPL FirmaOzn) picks the payments by their date instead of the month.
CREATE PROCEDURE pl_rekapdrisplati_PKB (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_Sif_Isplata VARCHAR(10), IN p_Sifra_Oe INT,
  IN p_Sifra_Ban VARCHAR(6), IN p_DatOd DATETIME, IN p_DatDo DATETIME)
BEGIN
  CALL pl_rekapdrisplati(p_Sifra_Firma, p_GodMes, p_Sif_Isplata, p_Sifra_Oe, p_Sifra_Ban, p_DatOd, p_DatDo);
END$$

-- Personal tax of the other payments of a month by the employees' home municipality.
CREATE PROCEDURE pl_rekap_persdanok_opstini (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_Sif_Isplata VARCHAR(10),
  IN p_Sifra_Oe INT)
BEGIN
  SELECT r.Sif_Opst_Zivee AS Sif_Opstina, o.Ime_Opstina, CAST(d.Sifra_Firma AS CHAR) AS Sifra_Firma, d.GodMes,
         SUM(d.Izn_PD) AS Iznos
  FROM DrIsplati d JOIN Rabotnik r ON r.Sifra_Rab = d.Sif_Rabot LEFT JOIN Opstini o ON o.Sif_Opstina = r.Sif_Opst_Zivee
  WHERE d.GodMes = p_GodMes AND (p_Sifra_Firma IS NULL OR d.Sifra_Firma = p_Sifra_Firma)
    AND (NULLIF(TRIM(p_Sif_Isplata), '') IS NULL OR d.Sif_Isplata = p_Sif_Isplata)
    AND (p_Sifra_Oe IS NULL OR IFNULL(d.Sifra_Oe, r.Sifra_Oe) = p_Sifra_Oe)
  GROUP BY r.Sif_Opst_Zivee, o.Ime_Opstina, d.Sifra_Firma, d.GodMes
  ORDER BY r.Sif_Opst_Zivee;
END$$

-- The same tax per municipality for public-revenue payment orders (PP50): the municipality's tax payee
-- (Opstini.Sif_Prim_PD) with its bank, account, reference and codes, the company as the payer.
CREATE PROCEDURE pl_rekap_PersDanok_Opstini_ZaVirmani (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_Sif_Isplata VARCHAR(10),
  IN p_Sifra_Oe INT)
BEGIN
  SELECT r.Sif_Opst_Zivee AS Sif_Opstina, pr.Upl_Sm, o.Ozn_PD AS Ozn_Pd, MAX(d.Datum) AS Datum, pr.Ime_Primatel,
         bp.ImeBanka AS Banka, pr.Mesto AS MestoPrim, pr.Danocen, pr.Smetka, pr.Cel_Upl1, SUM(d.Izn_PD) AS Izn_PD, pr.Sif_Vir,
         pr.NacProcIspl, pr.Prih_Sifra, f.ImeFirma, f.Mesto AS MestoNal, bf.ImeBanka, f.Danocen AS DanocenNal, f.Smetka AS SmetkaNal
  FROM DrIsplati d JOIN Rabotnik r ON r.Sifra_Rab = d.Sif_Rabot JOIN Firmi f ON f.Sifra_Firma = d.Sifra_Firma
  LEFT JOIN Opstini o ON o.Sif_Opstina = r.Sif_Opst_Zivee LEFT JOIN Primateli pr ON pr.Sif_Primatel = o.Sif_Prim_PD
  LEFT JOIN Banki bp ON bp.Sifra_Ban = pr.Banka LEFT JOIN Banki bf ON bf.Sifra_Ban = f.Sifra_Ban
  WHERE d.GodMes = p_GodMes AND (p_Sifra_Firma IS NULL OR d.Sifra_Firma = p_Sifra_Firma)
    AND (NULLIF(TRIM(p_Sif_Isplata), '') IS NULL OR d.Sif_Isplata = p_Sif_Isplata)
    AND (p_Sifra_Oe IS NULL OR IFNULL(d.Sifra_Oe, r.Sifra_Oe) = p_Sifra_Oe)
  GROUP BY r.Sif_Opst_Zivee, o.Ozn_PD, pr.Sif_Primatel, bp.ImeBanka, f.Sifra_Firma, bf.ImeBanka
  HAVING SUM(d.Izn_PD) <> 0
  ORDER BY r.Sif_Opst_Zivee;
END$$

-- The net of the other payments of a month per employees' bank, for the company's payment orders
-- (PP30) to the banks: the bank as recipient with its account at the central bank.
CREATE PROCEDURE pl_drisplati_virmani (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_Sif_Isplata VARCHAR(10), IN p_Sifra_Oe INT)
BEGIN
  SELECT f.ImeFirma, b.ImeBanka AS Ime_Primatel, bf.ImeBanka, f.Smetka AS SmetkaNal, b.ImeBanka AS Banka,
         b.ZiroSkaNBRM AS Smetka, MIN(i.Vid_Isplata) AS Vid_Isplata, SUM(d.Iznos_Neto) AS Iznos_Neto, MAX(d.Datum) AS Datum,
         f.Mesto
  FROM DrIsplati d JOIN Rabotnik r ON r.Sifra_Rab = d.Sif_Rabot JOIN Firmi f ON f.Sifra_Firma = d.Sifra_Firma
  JOIN Isplati i ON i.Sif_Isplata = d.Sif_Isplata JOIN Banki b ON b.Sifra_Ban = r.Sif_Banka
  LEFT JOIN Banki bf ON bf.Sifra_Ban = f.Sifra_Ban
  WHERE d.GodMes = p_GodMes AND (p_Sifra_Firma IS NULL OR d.Sifra_Firma = p_Sifra_Firma)
    AND (NULLIF(TRIM(p_Sif_Isplata), '') IS NULL OR d.Sif_Isplata = p_Sif_Isplata)
    AND (p_Sifra_Oe IS NULL OR IFNULL(d.Sifra_Oe, r.Sifra_Oe) = p_Sifra_Oe)
  GROUP BY f.Sifra_Firma, b.Sifra_Ban, bf.ImeBanka
  ORDER BY b.Sifra_Ban;
END$$

-- The bank's file of the other payments of a kind, fixed width: the bank's export mark (4), account
-- (18), EMBG (13), name (35), net in cents (13), date ddmmyyyy; only employees banking where the mark is.
CREATE PROCEDURE pl_eksportdrisplati (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_Sif_Isplata VARCHAR(10), IN p_Sifra_Oe INT,
  IN p_OznExp VARCHAR(10), IN p_DatumOd DATETIME)
BEGIN
  SELECT RPAD(LEFT(p_OznExp, 4), 4, ' ') AS Ozn, RPAD(LEFT(IFNULL(r.Rab_Smetka, ''), 18), 18, ' ') AS Smetka,
         RPAD(IFNULL(r.Mat_Br, ''), 13, ' ') AS Mat_Br, RPAD(LEFT(IFNULL(r.ImeRab, ''), 35), 35, ' ') AS ImeRab,
         pl_fIznFix(SUM(d.Iznos_Neto), 13) AS Iznos, DATE_FORMAT(IFNULL(p_DatumOd, MAX(d.Datum)), '%d%m%Y') AS Datum
  FROM DrIsplati d JOIN Rabotnik r ON r.Sifra_Rab = d.Sif_Rabot JOIN Banki b ON b.Sifra_Ban = r.Sif_Banka
  WHERE d.Sifra_Firma = p_Sifra_Firma AND d.GodMes = p_GodMes AND d.Sif_Isplata = p_Sif_Isplata AND b.Oznaka = p_OznExp
    AND (p_Sifra_Oe IS NULL OR IFNULL(d.Sifra_Oe, r.Sifra_Oe) = p_Sifra_Oe)
  GROUP BY r.Sifra_Rab
  ORDER BY r.Sifra_Rab;
END$$

-- The same for the bank marked KOM: account (15), name (40), net with a decimal point (15), period YYYYMM.
CREATE PROCEDURE pl_eksportdrisplatiKomercijalna (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_Sif_Isplata VARCHAR(10),
  IN p_Sifra_Oe INT, IN p_OznExp VARCHAR(10), IN p_DatumOd DATETIME)
BEGIN
  SELECT RPAD(LEFT(IFNULL(r.Rab_Smetka, ''), 15), 15, ' ') AS Smetka, RPAD(LEFT(IFNULL(r.ImeRab, ''), 40), 40, ' ') AS ImeRab,
         LPAD(CAST(SUM(d.Iznos_Neto) AS CHAR), 15, ' ') AS Iznos, REPLACE(p_GodMes, '/', '') AS Period
  FROM DrIsplati d JOIN Rabotnik r ON r.Sifra_Rab = d.Sif_Rabot JOIN Banki b ON b.Sifra_Ban = r.Sif_Banka
  WHERE d.Sifra_Firma = p_Sifra_Firma AND d.GodMes = p_GodMes AND d.Sif_Isplata = p_Sif_Isplata AND b.Oznaka = p_OznExp
    AND (p_Sifra_Oe IS NULL OR IFNULL(d.Sifra_Oe, r.Sifra_Oe) = p_Sifra_Oe)
  GROUP BY r.Sifra_Rab
  ORDER BY r.Sifra_Rab;
END$$

-- The other payments of an employee / org unit / kind over a month range.
CREATE PROCEDURE pl_Kartdrisplati (IN p_Sifra_Firma INT, IN p_GodMesOd CHAR(7), IN p_GodMesDo CHAR(7), IN p_Sif_Isplata VARCHAR(10),
  IN p_Sifra_Oe INT, IN p_Sif_Rabot INT)
BEGIN
  SELECT d.Sifra_Firma, d.Sif_Rabot AS Sif_rabot, d.GodMes, d.Sif_Isplata, d.Iznos_Bruto, d.Izn_PD, r.ImeRab, d.Iznos_Neto,
         i.Vid_Isplata, d.Dan_Osl, d.Datum
  FROM DrIsplati d JOIN Rabotnik r ON r.Sifra_Rab = d.Sif_Rabot JOIN Isplati i ON i.Sif_Isplata = d.Sif_Isplata
  WHERE d.GodMes BETWEEN p_GodMesOd AND p_GodMesDo AND (p_Sifra_Firma IS NULL OR d.Sifra_Firma = p_Sifra_Firma)
    AND (NULLIF(TRIM(p_Sif_Isplata), '') IS NULL OR d.Sif_Isplata = p_Sif_Isplata)
    AND (p_Sifra_Oe IS NULL OR IFNULL(d.Sifra_Oe, r.Sifra_Oe) = p_Sifra_Oe) AND (p_Sif_Rabot IS NULL OR d.Sif_Rabot = p_Sif_Rabot)
  ORDER BY d.Sif_Rabot, d.GodMes, d.Datum;
END$$

-- ---------------------------------------------------------------- forms NP1 / NP1-1 / NP2 / NP3 (a-obrazecnp)
-- The months a sick-leave compensation is averaged over end with the month before @GodMes; their number
-- is the largest Kolku_Pros of the sick-leave earnings' methods (Zarab.Za_Prosek_Bol 2). The pay of a
-- month counts only the earnings in @Zarab when a list is given (their share of the gross, applied to
-- the net and the health contribution).
CREATE PROCEDURE pl_NPMeseci (IN p_Sif_Rabot INT, IN p_Sifra_Firma VARCHAR(10), IN p_GodMes CHAR(7), IN p_Zarab TEXT)
BEGIN
  DECLARE vKolku INT DEFAULT (SELECT IFNULL(MAX(n.Kolku_Pros), 0) FROM Zarab z JOIN NacinPresmZ n ON n.Sif_NacPresZ = z.Sif_NacPresZ
                               WHERE z.Za_Prosek_Bol = '2');
  DROP TEMPORARY TABLE IF EXISTS tNP;
  CREATE TEMPORARY TABLE tNP AS
    SELECT p.GodMes, p.Sif_Rabot, p.R_Dena, p.R_Sati, p.SatiFond, p.DatumIspl, pm.Sati_Mes,
           p.Izn_Neto * x.Udel AS Neto, (p.Izn_Zdr + IFNULL(p.Izn_Dopl_Zdr, 0)) * x.Udel AS Zdr, x.BolSati, x.BolNeto
      FROM Pres_mak p
      JOIN (SELECT z.Sifra_Firma, z.GodMes, z.Sif_Rabot,
                   IFNULL(SUM(IF(pl_fVoLista(p_Zarab, z.Sif_Zarab), z.Izn_Bruto, 0)) / NULLIF(SUM(z.Izn_Bruto), 0), 0) AS Udel,
                   SUM(IF(zr.Za_Prosek_Bol = '2', z.Sati, 0)) AS BolSati,
                   SUM(IF(zr.Za_Prosek_Bol = '2', z.Izn_Bruto, 0)) AS BolNeto
              FROM PresmZarab z JOIN Zarab zr ON zr.Sif_Zarab = z.Sif_Zarab
              GROUP BY z.Sifra_Firma, z.GodMes, z.Sif_Rabot) x
        ON x.Sifra_Firma = p.Sifra_Firma AND x.GodMes = p.GodMes AND x.Sif_Rabot = p.Sif_Rabot
      LEFT JOIN PodMes pm ON pm.Sifra_Firma = p.Sifra_Firma AND pm.GodMes = p.GodMes
      WHERE p.Sif_Zadr = 0 AND (NULLIF(p_Sifra_Firma, '') IS NULL OR p.Sifra_Firma = p_Sifra_Firma)
        AND (p_Sif_Rabot IS NULL OR p.Sif_Rabot = p_Sif_Rabot)
        AND p.GodMes < p_GodMes AND p.GodMes >= pl_fGodMesPred(p_GodMes, IF(vKolku > 0, vKolku, 12));
  -- The sick-leave net: the sick-leave gross at the month's net share.
  UPDATE tNP t JOIN Pres_mak p ON p.GodMes = t.GodMes AND p.Sif_Rabot = t.Sif_Rabot AND p.Sif_Zadr = 0
    SET t.BolNeto = t.BolNeto * p.Izn_Neto / NULLIF(p.Izn_Bruto, 0)
    WHERE NULLIF(p_Sifra_Firma, '') IS NULL OR p.Sifra_Firma = p_Sifra_Firma;
END$$

-- NP1: the employee's months.
CREATE PROCEDURE pl_ObrazecNP1 (IN p_Sif_Rabot INT, IN p_Sifra_Firma VARCHAR(10), IN p_GodMes CHAR(7), IN p_Zarab TEXT)
BEGIN
  CALL pl_NPMeseci(p_Sif_Rabot, p_Sifra_Firma, p_GodMes, p_Zarab);
  SELECT GodMes, R_Dena AS RabDenovi, R_Sati AS RabCasovi, ROUND(Neto, 2) AS NetoPlata, ROUND(Zdr, 2) AS Izn_Zdr,
         DATE_FORMAT(DatumIspl, '%d.%m.%Y') AS DatIsp
  FROM tNP ORDER BY GodMes;
  DROP TEMPORARY TABLE tNP;
END$$

-- NP1-1: the same with the month's hours, the sick-leave days, hours and net, the full-time hours.
CREATE PROCEDURE pl_ObrazecNP1_1 (IN p_Sif_Rabot INT, IN p_Sifra_Firma VARCHAR(10), IN p_GodMes CHAR(7), IN p_Zarab TEXT)
BEGIN
  CALL pl_NPMeseci(p_Sif_Rabot, p_Sifra_Firma, p_GodMes, p_Zarab);
  SELECT GodMes, R_Dena AS RabDenovi, R_Sati AS RabCasovi, ROUND(Neto, 2) AS NetoPlata, ROUND(Zdr, 2) AS Izn_Zdr,
         DatumIspl AS DatIsp, CAST(SatiFond AS CHAR) AS VkCasovi, CAST(ROUND(BolSati / 8) AS CHAR) AS BolDenovi,
         CAST(BolSati AS CHAR) AS BolCasovi, CAST(ROUND(BolNeto, 2) AS CHAR) AS NetoPlataBol, CAST(Sati_Mes AS CHAR) AS RabotVreme,
         '0' AS PrekuvCasovi
  FROM tNP ORDER BY GodMes;
  DROP TEMPORARY TABLE tNP;
END$$

-- NP2: the company's months (all employees).
CREATE PROCEDURE pl_ObrazecNP2 (IN p_Sifra_Firma VARCHAR(10), IN p_GodMes CHAR(7), IN p_Zarab TEXT)
BEGIN
  CALL pl_NPMeseci(NULL, p_Sifra_Firma, p_GodMes, p_Zarab);
  SELECT GodMes, SUM(R_Dena) AS RabDenovi, SUM(R_Sati) AS RabCasovi, ROUND(SUM(Neto), 2) AS NetoPlata,
         ROUND(SUM(Zdr), 2) AS Izn_Zdr, COUNT(*) AS BrRabot, DATE_FORMAT(MAX(DatumIspl), '%d.%m.%Y') AS DatIsp
  FROM tNP GROUP BY GodMes ORDER BY GodMes;
  DROP TEMPORARY TABLE tNP;
END$$

-- NP3: the company's average net per employee of each month.
CREATE PROCEDURE pl_ObrazecNP3 (IN p_Sifra_Firma VARCHAR(10), IN p_GodMes CHAR(7), IN p_Zarab TEXT)
BEGIN
  CALL pl_NPMeseci(NULL, p_Sifra_Firma, p_GodMes, p_Zarab);
  SELECT GodMes, ROUND(SUM(Neto), 2) AS NetoPlata, CAST(COUNT(*) AS CHAR) AS BrRabot, ROUND(SUM(Neto) / COUNT(*), 2) AS Prosek,
         RIGHT(GodMes, 2) AS Mesec, LEFT(GodMes, 4) AS Godina
  FROM tNP GROUP BY GodMes ORDER BY GodMes;
  DROP TEMPORARY TABLE tNP;
END$$

-- ---------------------------------------------------------------- taxes for bookkeeping (a-danociknizi)
-- The month's net, tax and contributions (with the employer's top-ups), chamber and water fees per
-- org unit of the list (@DaliRabot D: per employee); PD_Osl the tax relief, Zdr_Osl the health
-- contribution on the top-up to the minimum base.
CREATE PROCEDURE pl_DanociZaKnizi (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_OrgEd TEXT, IN p_DaliRabot CHAR(1))
BEGIN
  SELECT p.Sifra_Oe, o.ImeOrg, IF(p_DaliRabot = 'D', p.Sif_Rabot, NULL) AS Sif_Rabot, IF(p_DaliRabot = 'D', MIN(r.ImeRab), NULL) AS ImeRab,
         SUM(p.Izn_Neto) AS Neto, SUM(p.Izn_PD) AS PD, SUM(p.Izn_PIO + IFNULL(p.Izn_Dopl_PIO, 0)) AS PIO,
         SUM(p.Izn_Zdr + IFNULL(p.Izn_Dopl_Zdr, 0)) AS Zdr, SUM(p.Izn_Vrab + IFNULL(p.Izn_Dopl_Vrab, 0)) AS Vrab,
         SUM(p.Izn_DopolZdr + IFNULL(p.Izn_Dopl_DopolZdr, 0)) AS Dopol_Zdr, SUM(p.Izn_KomoraDr) AS Komora_Dr,
         SUM(p.Izn_KomoraRM) AS Komora_Rm, SUM(p.Izn_Vodostop) AS Vodostop, SUM(p.Dan_Osl) AS PD_Osl,
         SUM(IFNULL(p.Izn_Dopl_Zdr, 0)) AS Zdr_Osl, p.GodMes, SUM(p.Izn_Bruto) AS Bruto
  FROM Pres_mak p JOIN Rabotnik r ON r.Sifra_Rab = p.Sif_Rabot LEFT JOIN OrgEd o ON o.Sifra_Oe = p.Sifra_Oe
  WHERE p.Sif_Zadr = 0 AND p.GodMes = p_GodMes AND (p_Sifra_Firma IS NULL OR p.Sifra_Firma = p_Sifra_Firma)
    AND pl_fVoLista(p_OrgEd, p.Sifra_Oe)
  GROUP BY p.Sifra_Oe, o.ImeOrg, p.GodMes, IF(p_DaliRabot = 'D', p.Sif_Rabot, NULL)
  ORDER BY p.Sifra_Oe, Sif_Rabot;
END$$

-- ---------------------------------------------------------------- annual pay card (a-kartvrab)
-- An employee's year: per month the calculated earnings (Sati, Iznos = Izn_Bruto, the earning's card
-- column and its heading from KonfKolKartVrab), then the net (Sif_Zarab N) and the tax and
-- contributions (Sif_Zarab D) of the month.
CREATE PROCEDURE pl_KartVrab (IN p_Sifra_Firma INT, IN p_Sifra_RabOd INT, IN p_Sifra_RabDo INT, IN p_Sifra_Oe INT, IN p_Godina INT)
BEGIN
  SELECT CAST(p.Sifra_Firma AS CHAR) AS Sifra_Firma, f.ImeFirma, CAST(p.Sif_Rabot AS CHAR) AS Sif_Rabot, r.ImeRab,
         LEFT(p.GodMes, 4) AS Godina, x.Sif_Zarab, x.Ime_Zarab, CAST(p.Sifra_Oe AS CHAR) AS Sifra_Oe, o.ImeOrg, x.Sati, x.Iznos,
         x.Procent, x.KolonaVoKartica, k.ImeKolonaKV, x.Iznos AS Izn_Bruto, RIGHT(p.GodMes, 2) AS Mesec, r.Mat_Br
  FROM Pres_mak p
  JOIN (SELECT z.Sifra_Firma, z.GodMes, z.Sif_Rabot, CAST(z.Sif_Zarab AS CHAR) AS Sif_Zarab, zr.Ime_Zarab, SUM(z.Sati) AS Sati,
               SUM(z.Izn_Bruto) AS Iznos, MAX(z.Procent) AS Procent, zr.KolonaVoKartica, z.Sif_Zarab AS Red
          FROM PresmZarab z JOIN Zarab zr ON zr.Sif_Zarab = z.Sif_Zarab
          WHERE LEFT(z.GodMes, 4) = p_Godina
          GROUP BY z.Sifra_Firma, z.GodMes, z.Sif_Rabot, z.Sif_Zarab, zr.Ime_Zarab, zr.KolonaVoKartica
        UNION ALL
        SELECT Sifra_Firma, GodMes, Sif_Rabot, 'N', 'Neto plata', NULL, Izn_Neto, NULL, NULL, 999999998 FROM Pres_mak
          WHERE Sif_Zadr = 0 AND LEFT(GodMes, 4) = p_Godina
        UNION ALL
        SELECT Sifra_Firma, GodMes, Sif_Rabot, 'D', 'Danok i pridonesi', NULL,
               IFNULL(Izn_PIO, 0) + IFNULL(Izn_Zdr, 0) + IFNULL(Izn_Vrab, 0) + IFNULL(Izn_DopolZdr, 0) + IFNULL(Izn_PD, 0),
               NULL, NULL, 999999999 FROM Pres_mak
          WHERE Sif_Zadr = 0 AND LEFT(GodMes, 4) = p_Godina) x
    ON x.Sifra_Firma = p.Sifra_Firma AND x.GodMes = p.GodMes AND x.Sif_Rabot = p.Sif_Rabot
  JOIN Rabotnik r ON r.Sifra_Rab = p.Sif_Rabot JOIN Firmi f ON f.Sifra_Firma = p.Sifra_Firma
  LEFT JOIN OrgEd o ON o.Sifra_Oe = p.Sifra_Oe LEFT JOIN KonfKolKartVrab k ON k.RbrKolonaKV = x.KolonaVoKartica
  WHERE p.Sif_Zadr = 0 AND LEFT(p.GodMes, 4) = p_Godina AND (p_Sifra_Firma IS NULL OR p.Sifra_Firma = p_Sifra_Firma)
    AND (p_Sifra_RabOd IS NULL OR p.Sif_Rabot >= p_Sifra_RabOd) AND (p_Sifra_RabDo IS NULL OR p.Sif_Rabot <= p_Sifra_RabDo)
    AND (p_Sifra_Oe IS NULL OR p.Sifra_Oe = p_Sifra_Oe)
  ORDER BY p.Sif_Rabot, p.GodMes, x.Red;
END$$

-- The service periods of the employees of the card (subreport).
CREATE PROCEDURE pl_PreglStazKartVrab (IN p_Sifra_RabOd INT, IN p_Sifra_RabDo INT)
BEGIN
  SELECT Sifra_Rab, DatumOd, DatumDo, Zabeleska FROM Staz
  WHERE (p_Sifra_RabOd IS NULL OR Sifra_Rab >= p_Sifra_RabOd) AND (p_Sifra_RabDo IS NULL OR Sifra_Rab <= p_Sifra_RabDo)
  ORDER BY Sifra_Rab, DatumOd;
END$$

-- ---------------------------------------------------------------- payments per taxpayer (a-prijavapddgi, a-isplataobvrznik)
-- What a company paid its employees over a month range: the pay (Sif_Isplata 0, Vid_Isplata "Plata")
-- and the other payments of each kind, with gross, contributions (Odbitoci), contribution base, tax
-- relief, tax base, tax and net. @Sif_Isplata: only that kind (0: the pay).
CREATE PROCEDURE pl_IsplatiObvrznik (IN p_Sifra_Firma INT, IN p_Sifra_Oe INT, IN p_Sif_Rabot INT, IN p_GodMesOd CHAR(7),
  IN p_GodMesDo CHAR(7), IN p_Sif_Isplata VARCHAR(10))
BEGIN
  DROP TEMPORARY TABLE IF EXISTS tIspl;
  CREATE TEMPORARY TABLE tIspl AS
    SELECT x.* FROM (
      SELECT p.Sifra_Firma, p.Sif_Rabot, p.Sifra_Oe, '0' AS Sif_Isplata, 'Plata' AS Vid_Isplata, p.GodMes, p.Izn_Bruto AS Bruto,
             IFNULL(p.Izn_PIO, 0) + IFNULL(p.Izn_Zdr, 0) + IFNULL(p.Izn_Vrab, 0) + IFNULL(p.Izn_DopolZdr, 0) AS Odbitoci,
             p.Osnovica, p.Dan_Osl AS DanOsl, p.PD_Osn AS PDOsn, p.Izn_PD AS PD, p.Izn_Neto AS Neto
        FROM Pres_mak p WHERE p.Sif_Zadr = 0
      UNION ALL
      SELECT d.Sifra_Firma, d.Sif_Rabot, IFNULL(d.Sifra_Oe, r.Sifra_Oe), CAST(d.Sif_Isplata AS CHAR), i.Vid_Isplata, d.GodMes,
             d.Iznos_Bruto, IFNULL(d.Odbitoci, 0), 0, d.Dan_Osl, d.Iznos_Bruto - IFNULL(d.Odbitoci, 0) - IFNULL(d.Dan_Osl, 0),
             d.Izn_PD, d.Iznos_Neto
        FROM DrIsplati d JOIN Rabotnik r ON r.Sifra_Rab = d.Sif_Rabot JOIN Isplati i ON i.Sif_Isplata = d.Sif_Isplata) x
    WHERE x.GodMes BETWEEN p_GodMesOd AND p_GodMesDo AND (p_Sifra_Firma IS NULL OR x.Sifra_Firma = p_Sifra_Firma)
      AND (p_Sifra_Oe IS NULL OR x.Sifra_Oe = p_Sifra_Oe) AND (p_Sif_Rabot IS NULL OR x.Sif_Rabot = p_Sif_Rabot)
      AND (NULLIF(TRIM(p_Sif_Isplata), '') IS NULL OR x.Sif_Isplata = TRIM(p_Sif_Isplata));
END$$

-- The annual tax filing: per employee and kind of payment.
CREATE PROCEDURE pl_GodPrijava (IN p_Sifra_Firma INT, IN p_Datum_Od CHAR(7), IN p_Datum_Do CHAR(7), IN p_Sifra_Oe INT)
BEGIN
  CALL pl_IsplatiObvrznik(p_Sifra_Firma, p_Sifra_Oe, NULL, p_Datum_Od, p_Datum_Do, NULL);
  SELECT r.Mat_Br, r.ImeRab, SUM(t.Bruto) AS Bruto, SUM(t.Odbitoci) AS Odbitoci, SUM(t.DanOsl) AS DanOsl, SUM(t.PD) AS PD,
         SUM(t.Neto) AS Neto, t.Sif_Isplata
  FROM tIspl t JOIN Rabotnik r ON r.Sifra_Rab = t.Sif_Rabot
  GROUP BY t.Sif_Rabot, r.Mat_Br, r.ImeRab, t.Sif_Isplata
  ORDER BY t.Sif_Rabot, t.Sif_Isplata;
  DROP TEMPORARY TABLE tIspl;
END$$

-- Per employee over the range (the amounts as text, as the report reads them).
CREATE PROCEDURE pl_IsplataNaObvrznik (IN p_Sifra_Firma INT, IN p_Sifra_Oe INT, IN p_Sif_Rabot INT, IN p_Datum_Od CHAR(7),
  IN p_Datum_Do CHAR(7), IN p_Sif_Isplata VARCHAR(10))
BEGIN
  CALL pl_IsplatiObvrznik(p_Sifra_Firma, p_Sifra_Oe, p_Sif_Rabot, p_Datum_Od, p_Datum_Do, p_Sif_Isplata);
  SELECT CAST(t.Sif_Rabot AS CHAR) AS Sif_Rabot, r.Mat_Br, r.ImeRab, CAST(SUM(t.Bruto) AS CHAR) AS Bruto,
         CAST(SUM(t.Odbitoci) AS CHAR) AS Odbitoci, CAST(SUM(t.Osnovica) AS CHAR) AS Osnovica, CAST(SUM(t.DanOsl) AS CHAR) AS DanOsl,
         CAST(SUM(t.PDOsn) AS CHAR) AS PDOsn, CAST(SUM(t.PD) AS CHAR) AS PD, CAST(SUM(t.Neto) AS CHAR) AS Neto,
         p_Datum_Od AS GodMesOd, p_Datum_Do AS GodMesDo
  FROM tIspl t JOIN Rabotnik r ON r.Sifra_Rab = t.Sif_Rabot
  GROUP BY t.Sif_Rabot, r.Mat_Br, r.ImeRab
  ORDER BY t.Sif_Rabot;
  DROP TEMPORARY TABLE tIspl;
END$$

-- Per kind of payment and employee over the range, with the employee's addresses.
CREATE PROCEDURE pl_IsplataNaObvrznikZbirno (IN p_Sifra_Firma INT, IN p_Sifra_Oe INT, IN p_Sif_Rabot INT, IN p_Datum_Od CHAR(7),
  IN p_Datum_Do CHAR(7), IN p_Sif_Isplata VARCHAR(10))
BEGIN
  CALL pl_IsplatiObvrznik(p_Sifra_Firma, p_Sifra_Oe, p_Sif_Rabot, p_Datum_Od, p_Datum_Do, p_Sif_Isplata);
  SELECT t.Sif_Isplata, MIN(t.Vid_Isplata) AS Vid_Isplata, CAST(t.Sif_Rabot AS CHAR) AS Sif_Rabot, r.Mat_Br, r.ImeRab, r.Adresa,
         SUM(t.Bruto) AS Bruto, SUM(t.Odbitoci) AS Odbitoci, SUM(t.DanOsl) AS DanOsl, SUM(t.PD) AS PD, SUM(t.Neto) AS Neto,
         p_Datum_Od AS GodMesOd, p_Datum_Do AS GodMesDo, r.Adresa2
  FROM tIspl t JOIN Rabotnik r ON r.Sifra_Rab = t.Sif_Rabot
  GROUP BY t.Sif_Isplata, t.Sif_Rabot, r.Mat_Br, r.ImeRab, r.Adresa, r.Adresa2
  ORDER BY t.Sif_Isplata, t.Sif_Rabot;
  DROP TEMPORARY TABLE tIspl;
END$$

-- ---------------------------------------------------------------- earnings lists (a-spiszarab, a-toplistaboled)
-- The calculated lines of the chosen earnings over a month range, per employee, earning and month.
CREATE PROCEDURE pl_SpisokOdredeniZarab (IN p_Sifra_Firma INT, IN p_GodMesOd CHAR(7), IN p_Sifra_Oe INT, IN p_Zarabotki TEXT,
  IN p_GodMesDo CHAR(7))
BEGIN
  SELECT z.Sif_Rabot AS Sifra_Rab, r.ImeRab, zr.Ime_Zarab, f.ImeFirma, z.GodMes, SUM(z.Sati) AS Sati, SUM(z.Iznos) AS Iznos,
         SUM(z.Izn_Bruto) AS Izn_Bruto, z.Sifra_Oe AS Sifra_OE, CAST(z.Sif_Zarab AS CHAR) AS Sif_Zarab
  FROM PresmZarab z JOIN Rabotnik r ON r.Sifra_Rab = z.Sif_Rabot JOIN Zarab zr ON zr.Sif_Zarab = z.Sif_Zarab
  JOIN Firmi f ON f.Sifra_Firma = z.Sifra_Firma
  WHERE z.GodMes BETWEEN p_GodMesOd AND p_GodMesDo AND (p_Sifra_Firma IS NULL OR z.Sifra_Firma = p_Sifra_Firma)
    AND (p_Sifra_Oe IS NULL OR z.Sifra_Oe = p_Sifra_Oe) AND pl_fVoLista(p_Zarabotki, z.Sif_Zarab)
  GROUP BY z.Sif_Rabot, r.ImeRab, z.Sif_Zarab, zr.Ime_Zarab, f.ImeFirma, z.GodMes, z.Sifra_Oe
  ORDER BY z.Sif_Zarab, z.Sif_Rabot, z.GodMes;
END$$

-- The sick-leave earnings (Zarab.Za_Prosek_Bol 2), code and name.
CREATE PROCEDURE pl_PreglBoled ()
BEGIN
  SELECT Sif_Zarab, Ime_Zarab FROM Zarab WHERE Za_Prosek_Bol = '2' ORDER BY Sif_Zarab;
END$$

-- Employees by their sick-leave hours over a month range, most first (the chosen earnings, else all
-- sick-leave earnings).
CREATE PROCEDURE pl_TopListaBoled (IN p_Sifra_Firma INT, IN p_GodMesOd CHAR(7), IN p_Sifra_Oe INT, IN p_Zarabotki TEXT,
  IN p_GodMesDo CHAR(7))
BEGIN
  SELECT z.Sif_Rabot AS Sifra_Rab, r.ImeRab, 'Boleduvanje' AS Ime_Zarab, f.ImeFirma, CONCAT(p_GodMesOd, '-', p_GodMesDo) AS GodMes,
         SUM(z.Sati) AS Sati, SUM(z.Iznos) AS Iznos, SUM(z.Izn_Bruto) AS Izn_Bruto, r.Sifra_Oe AS Sifra_OE, NULL AS Sif_Zarab
  FROM PresmZarab z JOIN Rabotnik r ON r.Sifra_Rab = z.Sif_Rabot JOIN Zarab zr ON zr.Sif_Zarab = z.Sif_Zarab
  JOIN Firmi f ON f.Sifra_Firma = z.Sifra_Firma
  WHERE z.GodMes BETWEEN p_GodMesOd AND p_GodMesDo AND (p_Sifra_Firma IS NULL OR z.Sifra_Firma = p_Sifra_Firma)
    AND (p_Sifra_Oe IS NULL OR r.Sifra_Oe = p_Sifra_Oe)
    AND IF(TRIM(IFNULL(p_Zarabotki, '')) = '', zr.Za_Prosek_Bol = '2', pl_fVoLista(p_Zarabotki, z.Sif_Zarab))
  GROUP BY z.Sif_Rabot, r.ImeRab, f.ImeFirma, r.Sifra_Oe
  ORDER BY Sati DESC, z.Sif_Rabot;
END$$

-- ---------------------------------------------------------------- earnings per employee (a-primrab)
-- The calculated earnings per employee and month over a range (@Program: the checked programmes of the
-- lines; @Sif_Rabot: one employee), with @SoZadrski D also the deductions (Sif_Zarab Z + code, amounts
-- negative). Rbr numbers the employees by code or, with @Podred I, by name.
CREATE PROCEDURE pl_PrimVrab (IN p_Sifra_Firma INT, IN p_GodMesOd CHAR(7), IN p_GodMesDo CHAR(7), IN p_Sifra_Oe INT,
  IN p_SoZadrski CHAR(1), IN p_Podred CHAR(1), IN p_Program TEXT, IN p_Sif_Rabot INT)
BEGIN
  SELECT CAST(x.Sifra_Firma AS CHAR) AS Sifra_Firma, f.ImeFirma, x.Sif_Rabot, r.ImeRab, x.GodMes, x.Sif_Zarab, x.Ime_Zarab,
         CAST(x.Sifra_Oe AS CHAR) AS Sifra_Oe, o.ImeOrg, x.Sati, x.Iznos, x.KolonaVoKartica, k.ImeKolonaKV, x.Izn_Bruto,
         DENSE_RANK() OVER (ORDER BY IF(p_Podred = 'I', r.ImeRab, ''), x.Sif_Rabot) AS Rbr
  FROM (SELECT z.Sifra_Firma, z.Sif_Rabot, z.GodMes, CAST(z.Sif_Zarab AS CHAR) AS Sif_Zarab, zr.Ime_Zarab, z.Sifra_Oe,
               SUM(z.Sati) AS Sati, SUM(z.Iznos) AS Iznos, zr.KolonaVoKartica, SUM(z.Izn_Bruto) AS Izn_Bruto, 1 AS Red
          FROM PresmZarab z JOIN Zarab zr ON zr.Sif_Zarab = z.Sif_Zarab
          WHERE z.GodMes BETWEEN p_GodMesOd AND p_GodMesDo AND pl_fVoLista(p_Program, z.Sif_Progr)
          GROUP BY z.Sifra_Firma, z.Sif_Rabot, z.GodMes, z.Sif_Zarab, zr.Ime_Zarab, z.Sifra_Oe, zr.KolonaVoKartica
        UNION ALL
        SELECT d.Sifra_Firma, d.Sif_Rabot, d.GodMes, CONCAT('Z', d.Sif_Zadr), zd.Ime_Zadr, d.Sifra_Oe, NULL, -SUM(d.Iznos), NULL,
               -SUM(d.Iznos), 2
          FROM PresmZadr d JOIN Zadrski zd ON zd.Sif_Zadr = d.Sif_Zadr
          WHERE p_SoZadrski = 'D' AND d.GodMes BETWEEN p_GodMesOd AND p_GodMesDo
          GROUP BY d.Sifra_Firma, d.Sif_Rabot, d.GodMes, d.Sif_Zadr, zd.Ime_Zadr, d.Sifra_Oe) x
  JOIN Rabotnik r ON r.Sifra_Rab = x.Sif_Rabot JOIN Firmi f ON f.Sifra_Firma = x.Sifra_Firma
  LEFT JOIN OrgEd o ON o.Sifra_Oe = x.Sifra_Oe LEFT JOIN KonfKolKartVrab k ON k.RbrKolonaKV = x.KolonaVoKartica
  WHERE (p_Sifra_Firma IS NULL OR x.Sifra_Firma = p_Sifra_Firma) AND (p_Sifra_Oe IS NULL OR x.Sifra_Oe = p_Sifra_Oe)
    AND (p_Sif_Rabot IS NULL OR x.Sif_Rabot = p_Sif_Rabot)
  ORDER BY Rbr, x.GodMes, x.Red, x.Sif_Zarab;
END$$

-- The payroll list and form F-1 of the budget users: the same rows (report plPrimVrab) over the range.
CREATE PROCEDURE pl_PlatenSpisok (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_GodMesDo CHAR(7), IN p_Sifra_Oe INT)
BEGIN
  CALL pl_PrimVrab(p_Sifra_Firma, p_GodMes, p_GodMesDo, p_Sifra_Oe, 'D', 'S', NULL, NULL);
END$$

CREATE PROCEDURE pl_PlatenSpisokObrf1 (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_GodMesDo CHAR(7), IN p_Sifra_Oe INT,
  IN p_Razdel VARCHAR(20), IN p_RKB VARCHAR(20))
BEGIN
  CALL pl_PrimVrab(p_Sifra_Firma, p_GodMes, p_GodMesDo, p_Sifra_Oe, 'D', 'S', NULL, NULL);
END$$

-- Totals per employee over the range: the earnings (Ime_Order 1, Sif_Zadr the earning) and the
-- deductions (Ime_Order 2).
CREATE PROCEDURE pl_PrimVrabxml (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_Sifra_Oe INT, IN p_GodMesDo CHAR(7),
  IN p_Drzava VARCHAR(2))
BEGIN
  SELECT CAST(x.Sif_Rabot AS CHAR) AS Sif_Rabot, r.ImeRab, x.Sif_Zadr, x.Ime_Zadr, x.Sati, x.Iznos, x.Izn_Bruto, x.Ime_Order
  FROM (SELECT z.Sif_Rabot, z.Sifra_Firma, z.Sifra_Oe, CAST(z.Sif_Zarab AS CHAR) AS Sif_Zadr, zr.Ime_Zarab AS Ime_Zadr,
               SUM(z.Sati) AS Sati, SUM(z.Iznos) AS Iznos, SUM(z.Izn_Bruto) AS Izn_Bruto, '1' AS Ime_Order
          FROM PresmZarab z JOIN Zarab zr ON zr.Sif_Zarab = z.Sif_Zarab
          WHERE z.GodMes BETWEEN p_GodMes AND p_GodMesDo
          GROUP BY z.Sif_Rabot, z.Sifra_Firma, z.Sifra_Oe, z.Sif_Zarab, zr.Ime_Zarab
        UNION ALL
        SELECT d.Sif_Rabot, d.Sifra_Firma, d.Sifra_Oe, CAST(d.Sif_Zadr AS CHAR), zd.Ime_Zadr, NULL, SUM(d.Iznos), NULL, '2'
          FROM PresmZadr d JOIN Zadrski zd ON zd.Sif_Zadr = d.Sif_Zadr
          WHERE d.GodMes BETWEEN p_GodMes AND p_GodMesDo
          GROUP BY d.Sif_Rabot, d.Sifra_Firma, d.Sifra_Oe, d.Sif_Zadr, zd.Ime_Zadr) x
  JOIN Rabotnik r ON r.Sifra_Rab = x.Sif_Rabot
  WHERE (p_Sifra_Firma IS NULL OR x.Sifra_Firma = p_Sifra_Firma) AND (p_Sifra_Oe IS NULL OR x.Sifra_Oe = p_Sifra_Oe)
  ORDER BY x.Sif_Rabot, x.Ime_Order, x.Sif_Zadr;
END$$

-- A month's list of earnings and pay per employee: hours and gross of work (Z) and compensation (B), the net.
CREATE PROCEDURE pl_SpisokPrimanja (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_Sifra_Oe INT)
BEGIN
  SELECT p.Sif_Rabot, r.ImeRab, p.R_Sati AS SatiZ, p.R_Iznos AS IznosZ, p.B_Sati AS SatiB, p.B_Iznos AS IznosB,
         p.Izn_Neto AS Iznos, p.Sifra_Oe
  FROM Pres_mak p JOIN Rabotnik r ON r.Sifra_Rab = p.Sif_Rabot
  WHERE p.Sif_Zadr = 0 AND p.GodMes = p_GodMes AND (p_Sifra_Firma IS NULL OR p.Sifra_Firma = p_Sifra_Firma)
    AND (p_Sifra_Oe IS NULL OR p.Sifra_Oe = p_Sifra_Oe)
  ORDER BY p.Sifra_Oe, p.Sif_Rabot;
END$$

-- ---------------------------------------------------------------- statistics (a-statizv, a-izvstaz)
-- 1 when the employee is employed on the day by the service periods (Staz) in this company; an
-- employee without service periods counts as employed.
CREATE FUNCTION pl_fVrabotenNa (p_Sifra_Rab INT, p_Datum DATE) RETURNS INT READS SQL DATA
BEGIN
  IF NOT EXISTS (SELECT 1 FROM Staz s WHERE s.Sifra_Rab = p_Sifra_Rab AND IFNULL(s.Staz_DrFirma, 'N') <> 'D') THEN RETURN 1; END IF;
  RETURN EXISTS (SELECT 1 FROM Staz s WHERE s.Sifra_Rab = p_Sifra_Rab AND IFNULL(s.Staz_DrFirma, 'N') <> 'D'
                   AND s.DatumOd <= p_Datum AND (s.DatumDo IS NULL OR s.DatumDo >= p_Datum));
END$$

-- The "Raboten odnos" filter of the employee lists (m-rabodopis): D in employment today, N not, S or blank all.
CREATE FUNCTION pl_fRabOdnos (p_Rab_Odnos VARCHAR(2), p_Sifra_Rab INT) RETURNS INT READS SQL DATA
  RETURN IFNULL(TRIM(p_Rab_Odnos), 'S') IN ('', 'S') OR (UPPER(TRIM(p_Rab_Odnos)) = 'D') = pl_fVrabotenNa(p_Sifra_Rab, CURDATE())$$

-- The statistical form (tables 4 and 5): the month's gross and net, employees at the month's end and
-- paid, paid hours, hours of annual leave and holidays (the earnings listed in @ZarZaGodOrmor and
-- @ZarZaDrPraznik, KonfPL koizarzagododmor / koizarzadrpraznik) and sick-leave hours; table 4 for the
-- company, table 5 per org unit (Sto).
CREATE PROCEDURE pl_StatIzv (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_OrgEd TEXT, IN p_ZarZaGodOrmor TEXT,
  IN p_ZarZaDrPraznik TEXT)
BEGIN
  DECLARE vKraj DATE DEFAULT LAST_DAY(PrvDenMesec(p_GodMes));
  WITH p AS (SELECT p.*, (SELECT IFNULL(SUM(IF(TRIM(IFNULL(p_ZarZaGodOrmor, '')) <> '' AND pl_fVoLista(p_ZarZaGodOrmor, z.Sif_Zarab)
                                               OR TRIM(IFNULL(p_ZarZaDrPraznik, '')) <> '' AND pl_fVoLista(p_ZarZaDrPraznik, z.Sif_Zarab),
                                               z.Sati, 0)), 0)
                               FROM PresmZarab z WHERE z.Sifra_Firma = p.Sifra_Firma AND z.GodMes = p.GodMes AND z.Sif_Rabot = p.Sif_Rabot) AS PreCas,
                              (SELECT IFNULL(SUM(z.Sati), 0) FROM PresmZarab z JOIN Zarab zr ON zr.Sif_Zarab = z.Sif_Zarab
                               WHERE z.Sifra_Firma = p.Sifra_Firma AND z.GodMes = p.GodMes AND z.Sif_Rabot = p.Sif_Rabot
                                 AND zr.Za_Prosek_Bol = '2') AS BolCas
             FROM Pres_mak p WHERE p.Sif_Zadr = 0 AND p.GodMes = p_GodMes AND p.Sifra_Firma = p_Sifra_Firma
               AND pl_fVoLista(p_OrgEd, p.Sifra_Oe)),
       v AS (SELECT r.Sifra_Oe FROM Rabotnik r WHERE r.Sifra_Firma = p_Sifra_Firma AND pl_fVoLista(p_OrgEd, r.Sifra_Oe)
               AND pl_fVrabotenNa(r.Sifra_Rab, vKraj)),
       g AS (SELECT '4' AS Tabela, NULL AS Grupa UNION ALL SELECT DISTINCT '5', Sifra_Oe FROM p)
  SELECT g.Tabela, IFNULL(o.ImeOrg, 'Vkupno') AS Sto, f.Sifra_Firma, f.ImeFirma,
         (SELECT SUM(Izn_Bruto) FROM p WHERE g.Grupa IS NULL OR p.Sifra_Oe = g.Grupa) AS Bruto_Plata,
         (SELECT SUM(Izn_Neto) FROM p WHERE g.Grupa IS NULL OR p.Sifra_Oe = g.Grupa) AS Neto_Plata,
         (SELECT COUNT(*) FROM v WHERE g.Grupa IS NULL OR v.Sifra_Oe = g.Grupa) AS Br_Vrab,
         (SELECT COUNT(*) FROM p WHERE g.Grupa IS NULL OR p.Sifra_Oe = g.Grupa) AS Br_IspVrab,
         (SELECT SUM(SatiFond) FROM p WHERE g.Grupa IS NULL OR p.Sifra_Oe = g.Grupa) AS Br_PlCasovi,
         (SELECT SUM(PreCas) FROM p WHERE g.Grupa IS NULL OR p.Sifra_Oe = g.Grupa) AS PreCas,
         (SELECT SUM(BolCas) FROM p WHERE g.Grupa IS NULL OR p.Sifra_Oe = g.Grupa) AS BolCas, p_GodMes AS GodMes
  FROM g JOIN Firmi f ON f.Sifra_Firma = p_Sifra_Firma LEFT JOIN OrgEd o ON o.Sifra_Oe = g.Grupa
  ORDER BY g.Tabela, g.Grupa;
END$$

-- Employees by age at the month's end: employed at the end of the previous month, newly employed and
-- leaving in the month (by their service periods), employed at the month's end.
CREATE PROCEDURE pl_VozrastVraboteni (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_OrgEd TEXT)
BEGIN
  DECLARE vPoc DATE DEFAULT PrvDenMesec(p_GodMes);
  DECLARE vKraj DATE DEFAULT LAST_DAY(vPoc);
  SELECT g.Rbr, g.ImeKolona, p_GodMes AS GodMes, SUM(r.Sifra_Rab IS NOT NULL AND pl_fVrabotenNa(r.Sifra_Rab, vKraj)) AS Br_Rabot,
         SUM(r.Sifra_Rab IS NOT NULL AND pl_fVrabotenNa(r.Sifra_Rab, vPoc - INTERVAL 1 DAY)) AS BrVrabPrethMesec, 0 AS VrabPrevzDelSub,
         SUM(EXISTS (SELECT 1 FROM Staz s WHERE s.Sifra_Rab = r.Sifra_Rab AND IFNULL(s.Staz_DrFirma, 'N') <> 'D'
                       AND s.DatumOd BETWEEN vPoc AND vKraj)) AS NovoVrabRab, 0 AS NovoVrabBezRab, 0 AS VrabPref, 0 AS VrabPenz,
         SUM(EXISTS (SELECT 1 FROM Staz s WHERE s.Sifra_Rab = r.Sifra_Rab AND IFNULL(s.Staz_DrFirma, 'N') <> 'D'
                       AND s.DatumDo BETWEEN vPoc AND vKraj)) AS VrabOtkaz,
         SUM(r.Sifra_Rab IS NOT NULL AND pl_fVrabotenNa(r.Sifra_Rab, vKraj)) AS BrVrabKrajMesec
  FROM (SELECT 1 AS Rbr, 'do 24 godini' AS ImeKolona, 0 AS Od, 24 AS Do UNION ALL SELECT 2, '25 - 34', 25, 34
        UNION ALL SELECT 3, '35 - 44', 35, 44 UNION ALL SELECT 4, '45 - 54', 45, 54 UNION ALL SELECT 5, '55 - 64', 55, 64
        UNION ALL SELECT 6, '65 i povekje', 65, 999) g
  LEFT JOIN Rabotnik r ON r.Sifra_Firma = p_Sifra_Firma AND pl_fVoLista(p_OrgEd, r.Sifra_Oe)
    AND TIMESTAMPDIFF(YEAR, r.DatumRag, vKraj) BETWEEN g.Od AND g.Do
  GROUP BY g.Rbr, g.ImeKolona
  ORDER BY g.Rbr;
END$$

-- Employees at the month's end by education: on a fixed term (their current service period has an
-- end) or not.
CREATE PROCEDURE pl_ObrazovanieVraboteni (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_OrgEd TEXT)
BEGIN
  DECLARE vKraj DATE DEFAULT LAST_DAY(PrvDenMesec(p_GodMes));
  SELECT r.Sif_Obraz AS Sif_obraz, IFNULL(o.Ime_Obraz, '') AS Ime_Obraz,
         CAST(SUM(x.Opr) AS CHAR) AS Opredeleno, CAST(SUM(NOT x.Opr) AS CHAR) AS Neopredeleno, p_GodMes AS GodMes
  FROM Rabotnik r
  JOIN (SELECT r2.Sifra_Rab, EXISTS (SELECT 1 FROM Staz s WHERE s.Sifra_Rab = r2.Sifra_Rab AND s.DatumOd <= vKraj
                                       AND s.DatumDo >= vKraj AND IFNULL(s.Staz_DrFirma, 'N') <> 'D') AS Opr
          FROM Rabotnik r2) x ON x.Sifra_Rab = r.Sifra_Rab
  LEFT JOIN Obrazovanie o ON o.Sif_Obraz = r.Sif_Obraz
  WHERE r.Sifra_Firma = p_Sifra_Firma AND pl_fVoLista(p_OrgEd, r.Sifra_Oe) AND pl_fVrabotenNa(r.Sifra_Rab, vKraj)
  GROUP BY r.Sif_Obraz, o.Ime_Obraz
  ORDER BY r.Sif_Obraz;
END$$

-- Employees by their month's net as a share of the month's average pay (PodMes.MesProsPlata, else
-- KonfPL mesprosplata).
CREATE PROCEDURE pl_VisinaPrimanja (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_OrgEd TEXT)
BEGIN
  DECLARE vPros DECIMAL(18,2) DEFAULT (SELECT IFNULL(NULLIF(pm.MesProsPlata, 0), k.mesprosplata) FROM KonfPL k
    LEFT JOIN PodMes pm ON pm.Sifra_Firma = p_Sifra_Firma AND pm.GodMes = p_GodMes LIMIT 1);
  SELECT g.ImeKolona, COUNT(p.Sif_Rabot) AS Br_Rabot, p_GodMes AS GodMes, CAST(g.Rbr AS CHAR) AS Rbr
  FROM (SELECT 1 AS Rbr, 'do 50 % od prosecnata plata' AS ImeKolona, -1 AS Od, 50 AS Do
        UNION ALL SELECT 2, '50 - 80 %', 50, 80 UNION ALL SELECT 3, '80 - 100 %', 80, 100 UNION ALL SELECT 4, '100 - 150 %', 100, 150
        UNION ALL SELECT 5, '150 - 200 %', 150, 200 UNION ALL SELECT 6, 'nad 200 %', 200, 999999) g
  LEFT JOIN Pres_mak p ON p.Sif_Zadr = 0 AND p.GodMes = p_GodMes AND p.Sifra_Firma = p_Sifra_Firma
    AND pl_fVoLista(p_OrgEd, p.Sifra_Oe) AND p.Izn_Neto * 100 / NULLIF(vPros, 0) > g.Od AND p.Izn_Neto * 100 / NULLIF(vPros, 0) <= g.Do
  GROUP BY g.Rbr, g.ImeKolona
  ORDER BY g.Rbr;
END$$

-- Registrations and deregistrations of the month (service periods starting / ending in it) per org unit.
CREATE PROCEDURE pl_promenastaz (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_OrgEd TEXT)
BEGIN
  DECLARE vPoc DATE DEFAULT PrvDenMesec(p_GodMes);
  DECLARE vKraj DATE DEFAULT LAST_DAY(vPoc);
  SELECT IFNULL(o.ImeOrg, '') AS Sto, p_GodMes AS GodMes, SUM(s.DatumOd BETWEEN vPoc AND vKraj) AS Br_Prijaveni,
         CAST(SUM(IFNULL(s.DatumDo BETWEEN vPoc AND vKraj, 0)) AS CHAR) AS Br_Odjaveni,
         SUM(s.DatumOd BETWEEN vPoc AND vKraj AND IFNULL(s.DatumDo BETWEEN vPoc AND vKraj, 0)) AS Br_PrijaveniOdjaveni
  FROM Staz s JOIN Rabotnik r ON r.Sifra_Rab = s.Sifra_Rab LEFT JOIN OrgEd o ON o.Sifra_Oe = r.Sifra_Oe
  WHERE r.Sifra_Firma = p_Sifra_Firma AND pl_fVoLista(p_OrgEd, r.Sifra_Oe) AND IFNULL(s.Staz_DrFirma, 'N') <> 'D'
    AND (s.DatumOd BETWEEN vPoc AND vKraj OR s.DatumDo BETWEEN vPoc AND vKraj)
  GROUP BY r.Sifra_Oe, o.ImeOrg
  ORDER BY r.Sifra_Oe;
END$$

-- Service periods of the company's employees that start or end within the dates (none given: all).
CREATE PROCEDURE pl_IzvStaz (IN p_Sifra_Firma INT, IN p_DatumOd DATETIME, IN p_DatumDo DATETIME, IN p_Sifra_Oe INT)
BEGIN
  SELECT s.Sifra_Rab, r.ImeRab, s.DatumOd, s.DatumDo, CAST(r.Sifra_Oe AS CHAR) AS Sifra_Oe, o.ImeOrg
  FROM Staz s JOIN Rabotnik r ON r.Sifra_Rab = s.Sifra_Rab LEFT JOIN OrgEd o ON o.Sifra_Oe = r.Sifra_Oe
  WHERE (p_Sifra_Firma IS NULL OR r.Sifra_Firma = p_Sifra_Firma) AND (p_Sifra_Oe IS NULL OR r.Sifra_Oe = p_Sifra_Oe)
    AND IFNULL(s.Staz_DrFirma, 'N') <> 'D'
    AND (DATE(s.DatumOd) BETWEEN IFNULL(DATE(p_DatumOd), '0001-01-01') AND IFNULL(DATE(p_DatumDo), '9999-12-31')
         OR DATE(s.DatumDo) BETWEEN IFNULL(DATE(p_DatumOd), '0001-01-01') AND IFNULL(DATE(p_DatumDo), '9999-12-31'))
  ORDER BY s.Sifra_Rab, s.DatumOd;
END$$

-- ---------------------------------------------------------------- SR tax forms (a-podgrekapobrasci)
-- PP-OD: the month's employees, gross, tax base, tax and the PIO, health and unemployment
-- contributions (with the employer's top-ups), split into the employees paid between the bases
-- (IspZar), those below the minimum base (NiskaOsn) and those above the maximum (VisokaOsn).
CREATE PROCEDURE pl_Rekap_PPOD (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_OrgEd TEXT)
BEGIN
  SELECT CAST(k.n AS CHAR) AS Rbr, k.Opis, CONCAT('10', k.n) AS OznAOP, SUM(x.Izn) AS Vkupno,
         SUM(IF(x.Osn = 0, x.Izn, 0)) AS IspZar, SUM(IF(x.Osn > 0, x.Izn, 0)) AS NiskaOsn, SUM(IF(x.Osn < 0, x.Izn, 0)) AS VisokaOsn,
         NULL AS Smetka, p_GodMes AS GodMes
  FROM (SELECT 1 AS n, 'Broj na vraboteni' AS Opis UNION ALL SELECT 2, 'Bruto zarabotka' UNION ALL SELECT 3, 'Osnovica za porez'
        UNION ALL SELECT 4, 'Porez' UNION ALL SELECT 5, 'Pridones za PIO' UNION ALL SELECT 6, 'Pridones za zdravstvo'
        UNION ALL SELECT 7, 'Pridones za nevrabotenost') k
  JOIN (SELECT SIGN(p.Osnovica - p.Izn_Bruto) AS Osn, n.n,
               CAST(ELT(n.n, 1, p.Izn_Bruto, p.PD_Osn, p.Izn_PD, p.Izn_PIO + IFNULL(p.Izn_Dopl_PIO, 0),
                   p.Izn_Zdr + IFNULL(p.Izn_Dopl_Zdr, 0), p.Izn_Vrab + IFNULL(p.Izn_Dopl_Vrab, 0)) AS DECIMAL(18,2)) AS Izn
          FROM Pres_mak p
          JOIN (SELECT 1 AS n UNION ALL SELECT 2 UNION ALL SELECT 3 UNION ALL SELECT 4 UNION ALL SELECT 5 UNION ALL SELECT 6
                UNION ALL SELECT 7) n
          WHERE p.Sif_Zadr = 0 AND p.GodMes = p_GodMes AND (p_Sifra_Firma IS NULL OR p.Sifra_Firma = p_Sifra_Firma)
            AND pl_fVoLista(p_OrgEd, p.Sifra_Oe)) x ON x.n = k.n
  GROUP BY k.n, k.Opis
  ORDER BY k.n;
END$$

-- The month's tax per work municipality (PP-OD) or home municipality (PP-OPJ).
CREATE PROCEDURE pl_Spec_PPOD (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_OrgEd TEXT)
BEGIN
  SELECT p.Sif_Opst_Rab, o.Ime_Opstina, SUM(p.Izn_PD) AS Porez, p.GodMes, o.Ozn_PD
  FROM Pres_mak p LEFT JOIN Opstini o ON o.Sif_Opstina = p.Sif_Opst_Rab
  WHERE p.Sif_Zadr = 0 AND p.GodMes = p_GodMes AND (p_Sifra_Firma IS NULL OR p.Sifra_Firma = p_Sifra_Firma)
    AND pl_fVoLista(p_OrgEd, p.Sifra_Oe)
  GROUP BY p.Sif_Opst_Rab, o.Ime_Opstina, p.GodMes, o.Ozn_PD
  ORDER BY p.Sif_Opst_Rab;
END$$

CREATE PROCEDURE pl_Spec_PPOPJ (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_OrgEd TEXT)
BEGIN
  SELECT p.Sif_Opst_Zivee, o.Ime_Opstina, SUM(p.Izn_PD) AS Porez, p.GodMes, o.Ozn_PD
  FROM Pres_mak p LEFT JOIN Opstini o ON o.Sif_Opstina = p.Sif_Opst_Zivee
  WHERE p.Sif_Zadr = 0 AND p.GodMes = p_GodMes AND (p_Sifra_Firma IS NULL OR p.Sifra_Firma = p_Sifra_Firma)
    AND pl_fVoLista(p_OrgEd, p.Sifra_Oe)
  GROUP BY p.Sif_Opst_Zivee, o.Ime_Opstina, p.GodMes, o.Ozn_PD
  ORDER BY p.Sif_Opst_Zivee;
END$$

-- ---------------------------------------------------------------- programmes (a-rekapprogrami, a-preglprogramigodmes)
-- An employee's month split over programmes: each programme's share of the calculated gross lines
-- (PresmZarab.Sif_Progr, else the employee's programme) applied to the pay's amounts.
CREATE PROCEDURE pl_ProgramiUdeli (IN p_Sifra_Firma INT, IN p_GodMesOd CHAR(7), IN p_GodMesDo CHAR(7))
BEGIN
  DROP TEMPORARY TABLE IF EXISTS tPrg;
  CREATE TEMPORARY TABLE tPrg AS
    SELECT p.Sifra_Firma, p.GodMes, p.Sif_Rabot, p.Sifra_Oe, x.Sif_Progr, x.Udel * p.Izn_Bruto AS Izn_Bruto,
           x.Udel * p.Izn_Neto AS Izn_Neto, x.Udel * p.Izn_PD AS Izn_PD, x.Udel * p.Izn_PIO AS Izn_PIO, x.Udel * p.Izn_Zdr AS Izn_Zdr,
           x.Udel * p.Izn_Vrab AS Izn_Vrab, x.Udel * IFNULL(p.Izn_DopolZdr, 0) AS Izn_DopolZdr, x.Udel * IFNULL(p.Izn_ProfZ, 0) AS Izn_ProfZ
      FROM Pres_mak p
      JOIN (SELECT z.Sifra_Firma, z.GodMes, z.Sif_Rabot, IFNULL(z.Sif_Progr, MIN(r.Sif_Progr)) AS Sif_Progr,
                   SUM(z.Izn_Bruto) / NULLIF((SELECT SUM(a.Izn_Bruto) FROM PresmZarab a WHERE a.Sifra_Firma = z.Sifra_Firma
                                                AND a.GodMes = z.GodMes AND a.Sif_Rabot = z.Sif_Rabot), 0) AS Udel
              FROM PresmZarab z JOIN Rabotnik r ON r.Sifra_Rab = z.Sif_Rabot
              WHERE z.Sifra_Firma = p_Sifra_Firma AND z.GodMes BETWEEN p_GodMesOd AND p_GodMesDo
              GROUP BY z.Sifra_Firma, z.GodMes, z.Sif_Rabot, z.Sif_Progr) x
        ON x.Sifra_Firma = p.Sifra_Firma AND x.GodMes = p.GodMes AND x.Sif_Rabot = p.Sif_Rabot
      WHERE p.Sif_Zadr = 0;
END$$

-- The month by programme: @GrupirajPo R one row per employee (Sifra, Ime) under each programme
-- (SifSubTot, ImeSubTot), P one row per org unit under each programme.
CREATE PROCEDURE pl_RekapProgrami (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_GrupirajPo CHAR(1))
BEGIN
  CALL pl_ProgramiUdeli(p_Sifra_Firma, p_GodMes, p_GodMes);
  SELECT IF(p_GrupirajPo = 'P', t.Sifra_Oe, t.Sif_Rabot) AS Sifra, t.Sif_Progr AS SifSubTot, CAST(t.Sifra_Oe AS CHAR) AS Sifra_Oe,
         ROUND(SUM(t.Izn_Neto), 2) AS Izn_Neto, ROUND(SUM(t.Izn_Bruto), 2) AS Izn_Bruto, ROUND(SUM(t.Izn_PD), 2) AS Izn_PD,
         ROUND(SUM(t.Izn_PIO), 2) AS Izn_PIO, ROUND(SUM(t.Izn_Zdr), 2) AS Izn_Zdr, ROUND(SUM(t.Izn_Vrab), 2) AS Izn_Vrab,
         ROUND(SUM(t.Izn_ProfZ), 2) AS Izn_ProfZ, IFNULL(g.Ime_Progr, '') AS ImeSubTot, MIN(f.ImeFirma) AS ImeTotal,
         IF(p_GrupirajPo = 'P', MIN(o.ImeOrg), MIN(r.ImeRab)) AS Ime
  FROM tPrg t JOIN Rabotnik r ON r.Sifra_Rab = t.Sif_Rabot JOIN Firmi f ON f.Sifra_Firma = t.Sifra_Firma
  LEFT JOIN Programi g ON g.Sif_Progr = t.Sif_Progr LEFT JOIN OrgEd o ON o.Sifra_Oe = t.Sifra_Oe
  GROUP BY t.Sif_Progr, g.Ime_Progr, t.Sifra_Oe, IF(p_GrupirajPo = 'P', NULL, t.Sif_Rabot)
  ORDER BY t.Sif_Progr, Sifra;
  DROP TEMPORARY TABLE tPrg;
END$$

-- Per employee, month and programme over a range (@Program: one programme); gross, net and
-- contributions only where asked (@Prikazi... D).
CREATE PROCEDURE pl_PreglProgramGodMes (IN p_Sifra_Firma INT, IN p_GodMesOd CHAR(7), IN p_GodMesDo CHAR(7), IN p_Sifra_Oe INT,
  IN p_Podred CHAR(1), IN p_Program VARCHAR(11), IN p_PrikaziBruto CHAR(1), IN p_PrikaziNeto CHAR(1), IN p_PrikaziPridonesi CHAR(1))
BEGIN
  CALL pl_ProgramiUdeli(p_Sifra_Firma, p_GodMesOd, p_GodMesDo);
  SELECT t.Sifra_Firma, f.ImeFirma, t.Sif_Rabot, r.ImeRab, t.GodMes, t.Sifra_Oe, o.ImeOrg,
         IF(p_PrikaziNeto = 'D', ROUND(t.Izn_Neto, 2), NULL) AS Izn_Neto, IF(p_PrikaziBruto = 'D', ROUND(t.Izn_Bruto, 2), NULL) AS Izn_Bruto,
         IF(p_PrikaziPridonesi = 'D', ROUND(t.Izn_PIO + t.Izn_Zdr + t.Izn_Vrab + t.Izn_DopolZdr, 2), NULL) AS Pridonesi,
         t.Sif_Progr, g.Ime_Progr
  FROM tPrg t JOIN Rabotnik r ON r.Sifra_Rab = t.Sif_Rabot JOIN Firmi f ON f.Sifra_Firma = t.Sifra_Firma
  LEFT JOIN Programi g ON g.Sif_Progr = t.Sif_Progr LEFT JOIN OrgEd o ON o.Sifra_Oe = t.Sifra_Oe
  WHERE (p_Sifra_Oe IS NULL OR t.Sifra_Oe = p_Sifra_Oe) AND (NULLIF(TRIM(p_Program), '') IS NULL OR t.Sif_Progr = TRIM(p_Program))
  ORDER BY t.Sif_Progr, IF(p_Podred = 'I', r.ImeRab, ''), t.Sif_Rabot, t.GodMes;
  DROP TEMPORARY TABLE tPrg;
END$$

-- ---------------------------------------------------------------- treasury specification (a-spectrezor)
-- The payments of a month for the treasury, from the company's account @Smetka / @RKB, its posting
-- account and programme: @Sto 1 the employees' net payouts (PP30), 2 tax and contributions to the work
-- municipality's payees (PP50), 3 deductions to their payees (PP30), anything else all three;
-- @SamoVolonteri D: only the volunteers.
CREATE PROCEDURE pl_SpecTrezor (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_Folio VARCHAR(30), IN p_Smetka VARCHAR(30),
  IN p_RKB VARCHAR(30), IN p_Sto VARCHAR(2), IN p_SamoVolonteri CHAR(1))
BEGIN
  DECLARE vSto CHAR(1) DEFAULT IF(p_Sto IN ('1', '2', '3'), p_Sto, '0');
  SELECT p_Smetka AS Smetka, p_RKB AS RKB, f.Konto_Zadolz AS Konto, f.Programa, p_Folio AS Folio, x.Danocen, x.Red AS Nacin,
         IF(x.Red = 2, 'PP50', 'PP30') AS Obrazec, x.Iznos, x.Ziro, x.Naziv
  FROM (SELECT 1 AS Red, p.Sif_Rabot AS Sifra, r.Mat_Br AS Danocen, p.Rab_Smetka AS Ziro, r.ImeRab AS Naziv, p.Za_Isplata AS Iznos
          FROM Pres_mak p JOIN Rabotnik r ON r.Sifra_Rab = p.Sif_Rabot
          WHERE vSto IN ('0', '1') AND p.Sifra_Firma = p_Sifra_Firma AND p.GodMes = p_GodMes AND p.Sif_Zadr = 0
            AND (IFNULL(p_SamoVolonteri, 'N') <> 'D' OR pl_fVolonter(p.Sif_Rabot) = 'D')
        UNION ALL
        SELECT 2, d.Sif_Prim, pr.Danocen, pr.Smetka, IFNULL(pr.Ime_Primatel, d.Vid), SUM(d.Iznos)
          FROM (SELECT ELT(k.n, o.Sif_Prim_PD, o.Sif_Prim_PIO, o.Sif_Prim_Zdr, o.Sif_Prim_Vrab, o.Sif_Prim_DopolZdr) AS Sif_Prim,
                       ELT(k.n, 'Personalen danok', 'PIO', 'Zdravstvo', 'Vrabotuvanje', 'Dopolnitelno zdravstvo') AS Vid,
                       CAST(ELT(k.n, p.Izn_PD, p.Izn_PIO + IFNULL(p.Izn_Dopl_PIO, 0), p.Izn_Zdr + IFNULL(p.Izn_Dopl_Zdr, 0),
                           p.Izn_Vrab + IFNULL(p.Izn_Dopl_Vrab, 0), p.Izn_DopolZdr + IFNULL(p.Izn_Dopl_DopolZdr, 0)) AS DECIMAL(18,2)) AS Iznos
                  FROM Pres_mak p
                  JOIN (SELECT 1 AS n UNION ALL SELECT 2 UNION ALL SELECT 3 UNION ALL SELECT 4 UNION ALL SELECT 5) k
                  LEFT JOIN Opstini o ON o.Sif_Opstina = p.Sif_Opst_Rab
                  WHERE vSto IN ('0', '2') AND p.Sifra_Firma = p_Sifra_Firma AND p.GodMes = p_GodMes AND p.Sif_Zadr = 0
                    AND (IFNULL(p_SamoVolonteri, 'N') <> 'D' OR pl_fVolonter(p.Sif_Rabot) = 'D')) d
          LEFT JOIN Primateli pr ON pr.Sif_Primatel = d.Sif_Prim
          GROUP BY d.Sif_Prim, d.Vid, pr.Danocen, pr.Smetka, pr.Ime_Primatel
        UNION ALL
        SELECT 3, z.Sif_Primatel, k.Danocen, k.Ziro, IFNULL(k.ImeKup, zd.Ime_Zadr), SUM(z.Iznos)
          FROM PresmZadr z JOIN Zadrski zd ON zd.Sif_Zadr = z.Sif_Zadr LEFT JOIN Komint k ON k.Sifra_Kup = z.Sif_Primatel
          WHERE vSto IN ('0', '3') AND z.Sifra_Firma = p_Sifra_Firma AND z.GodMes = p_GodMes
            AND (IFNULL(p_SamoVolonteri, 'N') <> 'D' OR pl_fVolonter(z.Sif_Rabot) = 'D')
          GROUP BY z.Sif_Primatel, zd.Ime_Zadr, k.Danocen, k.Ziro, k.ImeKup) x
  JOIN Firmi f ON f.Sifra_Firma = p_Sifra_Firma
  WHERE x.Iznos <> 0
  ORDER BY x.Red, x.Sifra;
END$$

-- The deductions part alone.
CREATE PROCEDURE pl_SpecTrezorZadr (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_Folio VARCHAR(30), IN p_Smetka VARCHAR(30),
  IN p_RKB VARCHAR(30))
BEGIN
  CALL pl_SpecTrezor(p_Sifra_Firma, p_GodMes, p_Folio, p_Smetka, p_RKB, '3', 'N');
END$$

-- ---------------------------------------------------------------- average number of employees (a-prosbrvrab)
-- Over a month range: the paid hours per month (ProsSatiVrab) and the hours of a month (ProsSatiMes,
-- PodMes.Sati_Mes), on average; their ratio is the average number of employees.
CREATE PROCEDURE pl_ProsBrVrab (IN p_Sifra_Firma INT, IN p_GodMes_Od CHAR(7), IN p_GodMes_Do CHAR(7))
BEGIN
  SELECT (SELECT SUM(p.SatiFond) FROM Pres_mak p WHERE p.Sif_Zadr = 0 AND p.GodMes BETWEEN p_GodMes_Od AND p_GodMes_Do
            AND (p_Sifra_Firma IS NULL OR p.Sifra_Firma = p_Sifra_Firma)) / COUNT(*) AS ProsSatiVrab,
         AVG(pm.Sati_Mes) AS ProsSatiMes
  FROM PodMes pm
  WHERE pm.GodMes BETWEEN p_GodMes_Od AND p_GodMes_Do AND (p_Sifra_Firma IS NULL OR pm.Sifra_Firma = p_Sifra_Firma)
    AND EXISTS (SELECT 1 FROM Pres_mak p WHERE p.Sifra_Firma = pm.Sifra_Firma AND p.GodMes = pm.GodMes AND p.Sif_Zadr = 0);
END$$

-- ---------------------------------------------------------------- payment orders (IzvVirmani.PP, a-virman)
-- A printed payment order is kept; a new one gets its VirID.
CREATE PROCEDURE pl_ZacuvajVirmani (IN p_Sifra_Virman VARCHAR(10), IN p_Sifra_Nal VARCHAR(10), IN p_Sifra_Ban_Nal VARCHAR(6),
  IN p_Sifra_Prim VARCHAR(10), IN p_Sifra_Ban_Prim VARCHAR(6), IN p_Pov_Nal VARCHAR(30), IN p_Pov_Prim VARCHAR(30),
  IN p_Banka_Nal VARCHAR(60), IN p_Banka_Prim VARCHAR(60), IN p_Ska_Nal VARCHAR(30), IN p_Ska_Prim VARCHAR(30),
  IN p_Iznos DECIMAL(18,2), IN p_Cel VARCHAR(100), IN p_Sifra VARCHAR(10), IN p_Nacin VARCHAR(10), IN p_Dat_Pec DATETIME,
  IN p_Dat_Dok DATETIME, IN p_Dat_Upl DATETIME, IN p_Dat_Val DATETIME, IN p_Broj_Db_Lk VARCHAR(30), IN p_Budzet VARCHAR(20),
  IN p_Uplatna VARCHAR(30), IN p_Prihodna VARCHAR(10), IN p_Sifra_Oe INT, IN p_Sifra_Dok INT, IN p_Broj_Dok INT,
  IN p_Prioritet CHAR(1))
BEGIN
  INSERT INTO Virmani (Sifra_Virman, Sifra_Nal, Sifra_Ban_Nal, Sifra_Prim, Sifra_Ban_Prim, Pov_Nal, Pov_Prim, Banka_Nal,
    Banka_Prim, Ska_Nal, Ska_Prim, Iznos, Cel, Sifra, Nacin, Dat_Pec, Dat_Dok, Dat_Upl, Dat_Val, Broj_Db_Lk, Budzet, Uplatna,
    Prihodna, Sifra_Oe, Sifra_Dok, Broj_Dok, Prioritet)
  VALUES (p_Sifra_Virman, p_Sifra_Nal, p_Sifra_Ban_Nal, p_Sifra_Prim, p_Sifra_Ban_Prim, p_Pov_Nal, p_Pov_Prim, p_Banka_Nal,
    p_Banka_Prim, p_Ska_Nal, p_Ska_Prim, p_Iznos, p_Cel, p_Sifra, p_Nacin, p_Dat_Pec, p_Dat_Dok, p_Dat_Upl, p_Dat_Val,
    p_Broj_Db_Lk, p_Budzet, p_Uplatna, p_Prihodna, p_Sifra_Oe, p_Sifra_Dok, p_Broj_Dok, p_Prioritet);
END$$

CREATE PROCEDURE pl_IzmeniVirmani (IN p_VirID INT, IN p_Sifra_Virman VARCHAR(10), IN p_Sifra_Nal VARCHAR(10),
  IN p_Sifra_Ban_Nal VARCHAR(6), IN p_Sifra_Prim VARCHAR(10), IN p_Sifra_Ban_Prim VARCHAR(6), IN p_Pov_Nal VARCHAR(30),
  IN p_Pov_Prim VARCHAR(30), IN p_Banka_Nal VARCHAR(60), IN p_Banka_Prim VARCHAR(60), IN p_Ska_Nal VARCHAR(30),
  IN p_Ska_Prim VARCHAR(30), IN p_Iznos DECIMAL(18,2), IN p_Cel VARCHAR(100), IN p_Sifra VARCHAR(10), IN p_Nacin VARCHAR(10),
  IN p_Dat_Pec DATETIME, IN p_Dat_Dok DATETIME, IN p_Dat_Upl DATETIME, IN p_Dat_Val DATETIME, IN p_Broj_Db_Lk VARCHAR(30),
  IN p_Budzet VARCHAR(20), IN p_Uplatna VARCHAR(30), IN p_Prihodna VARCHAR(10), IN p_Sifra_Oe INT, IN p_Sifra_Dok INT,
  IN p_Broj_Dok INT, IN p_Prioritet CHAR(1))
BEGIN
  UPDATE Virmani SET Sifra_Virman = p_Sifra_Virman, Sifra_Nal = p_Sifra_Nal, Sifra_Ban_Nal = p_Sifra_Ban_Nal,
    Sifra_Prim = p_Sifra_Prim, Sifra_Ban_Prim = p_Sifra_Ban_Prim, Pov_Nal = p_Pov_Nal, Pov_Prim = p_Pov_Prim,
    Banka_Nal = p_Banka_Nal, Banka_Prim = p_Banka_Prim, Ska_Nal = p_Ska_Nal, Ska_Prim = p_Ska_Prim, Iznos = p_Iznos,
    Cel = p_Cel, Sifra = p_Sifra, Nacin = p_Nacin, Dat_Pec = p_Dat_Pec, Dat_Dok = p_Dat_Dok, Dat_Upl = p_Dat_Upl,
    Dat_Val = p_Dat_Val, Broj_Db_Lk = p_Broj_Db_Lk, Budzet = p_Budzet, Uplatna = p_Uplatna, Prihodna = p_Prihodna,
    Sifra_Oe = p_Sifra_Oe, Sifra_Dok = p_Sifra_Dok, Broj_Dok = p_Broj_Dok, Prioritet = p_Prioritet
  WHERE VirID = p_VirID;
END$$

CREATE PROCEDURE pl_BrisiVirmani (IN p_VirID INT)
BEGIN
  DELETE FROM Virmani WHERE VirID = p_VirID;
END$$

DELIMITER ;
