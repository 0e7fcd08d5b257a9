-- Employees and the monthly payroll input (Vnes menu): employee record with photo and languages, duplicate
-- checks, service periods, monthly parameters, monthly earnings (MesPodRab + VnZarab) and their bulk
-- entries, the Excel hours import, standing deductions (VnZadr), advances (Avansi), other payments
-- (DrIsplati), one-off deductions (DrZadrski), programme splits, the advance and other-payment
-- gross/net calculation and the net payslip data. See 01-tables.sql for the convention.

DELIMITER $$

-- ---------------------------------------------------------------- helpers
-- First day of a 'YYYY/MM' month.
CREATE FUNCTION PrvDenMesec (p_GodMes VARCHAR(7)) RETURNS DATE DETERMINISTIC
BEGIN
  RETURN STR_TO_DATE(CONCAT(TRIM(p_GodMes), '/01'), '%Y/%m/%d');
END$$

-- 1 when the employee works in the month by the service periods (Staz): any overlap, or with
-- p_Cel = 'D' the whole month (not registered or deregistered during it). An employee without
-- service periods counts as working.
CREATE FUNCTION RabVoMesec (p_Sif_Rabot INT, p_GodMes VARCHAR(7), p_Cel CHAR(1)) RETURNS INT
READS SQL DATA
BEGIN
  DECLARE v_Od DATE DEFAULT PrvDenMesec(p_GodMes);
  DECLARE v_Do DATE DEFAULT LAST_DAY(v_Od);
  IF NOT EXISTS (SELECT 1 FROM Staz s WHERE s.Sifra_Rab = p_Sif_Rabot) THEN RETURN 1; END IF;
  RETURN EXISTS (SELECT 1 FROM Staz s WHERE s.Sifra_Rab = p_Sif_Rabot
                   AND s.DatumOd <= IF(p_Cel = 'D', v_Od, v_Do)
                   AND (s.DatumDo IS NULL OR s.DatumDo >= IF(p_Cel = 'D', v_Do, v_Od)));
END$$

-- ---------------------------------------------------------------- employee (BazaRabotnik)
CREATE PROCEDURE pl_ZacuvajRabotnik (IN p_Sifra_Rab INT, IN p_ImeRab VARCHAR(60), IN p_Sifra_Oe VARCHAR(10),
  IN p_Sif_Opst_Rab VARCHAR(5), IN p_Sif_Opst_Zivee VARCHAR(5), IN p_Mat_Br VARCHAR(13), IN p_Reg_Br VARCHAR(20),
  IN p_Dali_Danok CHAR(1), IN p_RabMesto VARCHAR(60), IN p_Smeni_Rab VARCHAR(10), IN p_Nacin_Ispl CHAR(1),
  IN p_Sif_Banka VARCHAR(6), IN p_Invalid CHAR(1), IN p_Rab_Smetka VARCHAR(30), IN p_Br_Boda DECIMAL(18,4),
  IN p_Koef_Sloz DECIMAL(9,4), IN p_Staz_Vk INT, IN p_Mes_Prom_Staz INT, IN p_Sifra_Firma VARCHAR(10),
  IN p_ClenVtorPenzStolb CHAR(1), IN p_Pov_Smetka VARCHAR(30), IN p_Sif_Progr VARCHAR(11),
  IN p_Sif_RabMesto VARCHAR(10), IN p_Sif_StrSprema VARCHAR(10), IN p_Sif_Obraz VARCHAR(10),
  IN p_Sif_StsRabMesto VARCHAR(10), IN p_DatumRag DATETIME, IN p_MestoRag VARCHAR(40), IN p_Adresa VARCHAR(60),
  IN p_Adresa2 VARCHAR(60), IN p_Telefon_Doma VARCHAR(30), IN p_Telefon_Mob VARCHAR(30), IN p_email_adr VARCHAR(60),
  IN p_Br_Obleka VARCHAR(10), IN p_Br_Cevli VARCHAR(10), IN p_Br_Kapa VARCHAR(10), IN p_Br_Dogovor_Rab VARCHAR(30),
  IN p_Bracen_Sts CHAR(1), IN p_Krvna_Grupa VARCHAR(10), IN p_Dog_brutoplata DECIMAL(18,2), IN p_Pol CHAR(1),
  IN p_Vid_Staz CHAR(1), IN p_Proc_0047 DECIMAL(9,4), IN p_Proc_BenStaz DECIMAL(9,4), IN p_Br_ZdrLeg VARCHAR(20),
  IN p_Id_Card VARCHAR(20), IN p_Voz_Dozvol VARCHAR(20), IN p_Vero_Isp VARCHAR(30), IN p_Opis VARCHAR(255),
  IN p_KonfFile VARCHAR(255), IN p_Sif_Zarab INT, IN p_Stepen_Zgol INT, IN p_SatiPrekuvremeni INT,
  IN p_Bonovi INT, IN p_Prevoz INT, IN p_Redosled INT, IN p_Prisuten_TekMesec CHAR(1), IN p_DaliRakov CHAR(1))
BEGIN
  INSERT INTO Rabotnik (Sifra_Rab, DatumDodaden) VALUES (p_Sifra_Rab, NOW());
  CALL pl_IzmeniRabotnik (p_Sifra_Rab, p_ImeRab, p_Sifra_Oe, p_Sif_Opst_Rab, p_Sif_Opst_Zivee, p_Mat_Br, p_Reg_Br,
    p_Dali_Danok, p_RabMesto, p_Smeni_Rab, p_Nacin_Ispl, p_Sif_Banka, p_Invalid, p_Rab_Smetka, p_Br_Boda,
    p_Koef_Sloz, p_Staz_Vk, p_Mes_Prom_Staz, p_Sifra_Firma, p_ClenVtorPenzStolb, p_Pov_Smetka, p_Sif_Progr,
    p_Sif_RabMesto, p_Sif_StrSprema, p_Sif_Obraz, p_Sif_StsRabMesto, p_DatumRag, p_MestoRag, p_Adresa,
    p_Adresa2, p_Telefon_Doma, p_Telefon_Mob, p_email_adr, p_Br_Obleka, p_Br_Cevli, p_Br_Kapa,
    p_Br_Dogovor_Rab, p_Bracen_Sts, p_Krvna_Grupa, p_Dog_brutoplata, p_Pol, p_Vid_Staz, p_Proc_0047,
    p_Proc_BenStaz, p_Br_ZdrLeg, p_Id_Card, p_Voz_Dozvol, p_Vero_Isp, p_Opis, p_KonfFile, p_Sif_Zarab,
    p_Stepen_Zgol, p_SatiPrekuvremeni, p_Bonovi, p_Prevoz, p_Redosled, p_Prisuten_TekMesec, p_DaliRakov);
  -- Added, not changed.
  UPDATE Rabotnik SET DatumIzmenet = NULL WHERE Sifra_Rab = p_Sifra_Rab;
END$$

CREATE PROCEDURE pl_IzmeniRabotnik (IN p_Sifra_Rab INT, IN p_ImeRab VARCHAR(60), IN p_Sifra_Oe VARCHAR(10),
  IN p_Sif_Opst_Rab VARCHAR(5), IN p_Sif_Opst_Zivee VARCHAR(5), IN p_Mat_Br VARCHAR(13), IN p_Reg_Br VARCHAR(20),
  IN p_Dali_Danok CHAR(1), IN p_RabMesto VARCHAR(60), IN p_Smeni_Rab VARCHAR(10), IN p_Nacin_Ispl CHAR(1),
  IN p_Sif_Banka VARCHAR(6), IN p_Invalid CHAR(1), IN p_Rab_Smetka VARCHAR(30), IN p_Br_Boda DECIMAL(18,4),
  IN p_Koef_Sloz DECIMAL(9,4), IN p_Staz_Vk INT, IN p_Mes_Prom_Staz INT, IN p_Sifra_Firma VARCHAR(10),
  IN p_ClenVtorPenzStolb CHAR(1), IN p_Pov_Smetka VARCHAR(30), IN p_Sif_Progr VARCHAR(11),
  IN p_Sif_RabMesto VARCHAR(10), IN p_Sif_StrSprema VARCHAR(10), IN p_Sif_Obraz VARCHAR(10),
  IN p_Sif_StsRabMesto VARCHAR(10), IN p_DatumRag DATETIME, IN p_MestoRag VARCHAR(40), IN p_Adresa VARCHAR(60),
  IN p_Adresa2 VARCHAR(60), IN p_Telefon_Doma VARCHAR(30), IN p_Telefon_Mob VARCHAR(30), IN p_email_adr VARCHAR(60),
  IN p_Br_Obleka VARCHAR(10), IN p_Br_Cevli VARCHAR(10), IN p_Br_Kapa VARCHAR(10), IN p_Br_Dogovor_Rab VARCHAR(30),
  IN p_Bracen_Sts CHAR(1), IN p_Krvna_Grupa VARCHAR(10), IN p_Dog_brutoplata DECIMAL(18,2), IN p_Pol CHAR(1),
  IN p_Vid_Staz CHAR(1), IN p_Proc_0047 DECIMAL(9,4), IN p_Proc_BenStaz DECIMAL(9,4), IN p_Br_ZdrLeg VARCHAR(20),
  IN p_Id_Card VARCHAR(20), IN p_Voz_Dozvol VARCHAR(20), IN p_Vero_Isp VARCHAR(30), IN p_Opis VARCHAR(255),
  IN p_KonfFile VARCHAR(255), IN p_Sif_Zarab INT, IN p_Stepen_Zgol INT, IN p_SatiPrekuvremeni INT,
  IN p_Bonovi INT, IN p_Prevoz INT, IN p_Redosled INT, IN p_Prisuten_TekMesec CHAR(1), IN p_DaliRakov CHAR(1))
BEGIN
  UPDATE Rabotnik SET ImeRab = p_ImeRab, Sifra_Oe = NULLIF(p_Sifra_Oe, ''),
    Sif_Opst_Rab = NULLIF(p_Sif_Opst_Rab, ''), Sif_Opst_Zivee = NULLIF(p_Sif_Opst_Zivee, ''), Mat_Br = p_Mat_Br,
    Reg_Br = p_Reg_Br, Dali_Danok = p_Dali_Danok, RabMesto = p_RabMesto, Smeni_Rab = p_Smeni_Rab,
    Nacin_Ispl = p_Nacin_Ispl, Sif_Banka = NULLIF(p_Sif_Banka, ''), Invalid = p_Invalid, Rab_Smetka = p_Rab_Smetka,
    Br_Boda = p_Br_Boda, Koef_Sloz = p_Koef_Sloz, Staz_Vk = p_Staz_Vk, Mes_Prom_Staz = p_Mes_Prom_Staz,
    Sifra_Firma = NULLIF(p_Sifra_Firma, ''), ClenVtorPenzStolb = p_ClenVtorPenzStolb, Pov_Smetka = p_Pov_Smetka,
    Sif_Progr = NULLIF(p_Sif_Progr, ''), Sif_RabMesto = NULLIF(p_Sif_RabMesto, ''),
    Sif_StrSprema = NULLIF(p_Sif_StrSprema, ''), Sif_Obraz = NULLIF(p_Sif_Obraz, ''),
    Sif_StsRabMesto = NULLIF(p_Sif_StsRabMesto, ''), DatumRag = p_DatumRag, MestoRag = p_MestoRag,
    Adresa = p_Adresa, Adresa2 = p_Adresa2, Telefon_Doma = p_Telefon_Doma, Telefon_Mob = p_Telefon_Mob,
    email_adr = p_email_adr, Br_Obleka = p_Br_Obleka, Br_Cevli = p_Br_Cevli, Br_Kapa = p_Br_Kapa,
    Br_Dogovor_Rab = p_Br_Dogovor_Rab, Bracen_Sts = p_Bracen_Sts, Krvna_Grupa = p_Krvna_Grupa,
    Dog_brutoplata = p_Dog_brutoplata, Pol = p_Pol, Vid_Staz = p_Vid_Staz, Proc_0047 = p_Proc_0047,
    Proc_BenStaz = p_Proc_BenStaz, Br_ZdrLeg = p_Br_ZdrLeg, Id_Card = NULLIF(p_Id_Card, ''), Voz_Dozvol = p_Voz_Dozvol,
    Vero_Isp = p_Vero_Isp, Opis = p_Opis, KonfFile = p_KonfFile, Sif_Zarab = NULLIF(p_Sif_Zarab, 0),
    Stepen_Zgol = p_Stepen_Zgol, SatiPrekuvremeni = p_SatiPrekuvremeni, Bonovi = p_Bonovi, Prevoz = p_Prevoz,
    Redosled = p_Redosled, Prisuten_TekMesec = p_Prisuten_TekMesec, DaliRakov = p_DaliRakov,
    DatumIzmenet = NOW()
  WHERE Sifra_Rab = p_Sifra_Rab;
END$$

-- Languages the employee speaks (the rows are rewritten on every save).
CREATE PROCEDURE pl_ZacuvajJazik (IN p_Sifra_Rab INT, IN p_Sif_Jazik INT)
BEGIN
  INSERT IGNORE INTO RabJazici (Sifra_Rab, Sif_Jazik) VALUES (p_Sifra_Rab, p_Sif_Jazik);
END$$

CREATE PROCEDURE pl_BrisiJazici (IN p_Sif_Rabot INT)
BEGIN
  DELETE FROM RabJazici WHERE Sifra_Rab = p_Sif_Rabot;
END$$

CREATE PROCEDURE pl_PodigniSJazici (IN p_Sif_Rabot INT)
BEGIN
  SELECT Sif_Jazik FROM RabJazici WHERE Sifra_Rab = p_Sif_Rabot ORDER BY Sif_Jazik;
END$$

-- The employee's photo.
CREATE PROCEDURE pl_ZacuvajRabSliki (IN p_Sifra_Rab INT, IN p_SlikaRab LONGBLOB, IN p_ImeFile VARCHAR(255))
BEGIN
  REPLACE INTO RabSliki (Sifra_Rab, SlikaRab, ImeFile) VALUES (p_Sifra_Rab, p_SlikaRab, p_ImeFile);
END$$

CREATE PROCEDURE pl_BrisiRabSliki (IN p_Sif_Rabot INT)
BEGIN
  DELETE FROM RabSliki WHERE Sifra_Rab = p_Sif_Rabot;
END$$

CREATE PROCEDURE pl_PodigniRabSliki (IN p_Sif_Rabot INT)
BEGIN
  SELECT SlikaRab FROM RabSliki WHERE Sifra_Rab = p_Sif_Rabot AND SlikaRab IS NOT NULL;
END$$

-- Duplicate checks: the code of another employee with the same personal number, name or account
-- (NULL when there is none).
CREATE PROCEDURE pl_ProvRabIstMatBr (IN p_MatBr VARCHAR(13), IN p_Sifra_RabTek INT, OUT p_Sifra_Rab INT)
BEGIN
  SET p_Sifra_Rab = (SELECT MIN(Sifra_Rab) FROM Rabotnik
                     WHERE Mat_Br = TRIM(p_MatBr) AND Sifra_Rab <> IFNULL(p_Sifra_RabTek, 0));
END$$

CREATE PROCEDURE pl_ProvRabIstoImePrez (IN p_ImeRab VARCHAR(60), IN p_Sifra_RabTek INT, OUT p_Sifra_Rab INT)
BEGIN
  SET p_Sifra_Rab = (SELECT MIN(Sifra_Rab) FROM Rabotnik
                     WHERE TRIM(ImeRab) = TRIM(p_ImeRab) AND Sifra_Rab <> IFNULL(p_Sifra_RabTek, 0));
END$$

CREATE PROCEDURE pl_ProvIstRabSmetka (IN p_Rab_Smetka VARCHAR(30), IN p_Sifra_RabTek VARCHAR(10), OUT p_Sifra_Rab INT)
BEGIN
  SET p_Sifra_Rab = (SELECT MIN(Sifra_Rab) FROM Rabotnik
                     WHERE Rab_Smetka = TRIM(p_Rab_Smetka) AND Sifra_Rab <> IFNULL(NULLIF(p_Sifra_RabTek, ''), 0));
END$$

-- Extra annual-leave days for service: one day for every full five years of service, counting the
-- service brought in (Staz_Vk, in months when KonfPL stazvomeseci = 'D', else in years) and the
-- service periods (Staz) up to today.
CREATE PROCEDURE pl_DenoviOdmorOdStaz (IN p_Sif_Rabot INT, OUT p_Denovi INT)
BEGIN
  DECLARE v_Meseci INT;
  SELECT IFNULL(r.Staz_Vk, 0) * IF((SELECT k.stazvomeseci FROM KonfPL k LIMIT 1) = 'D', 1, 12)
       + IFNULL((SELECT SUM(TIMESTAMPDIFF(MONTH, s.DatumOd, IFNULL(s.DatumDo, CURDATE())))
                 FROM Staz s WHERE s.Sifra_Rab = r.Sifra_Rab), 0)
    INTO v_Meseci FROM Rabotnik r WHERE r.Sifra_Rab = p_Sif_Rabot;
  SET p_Denovi = FLOOR(IFNULL(v_Meseci, 0) / 60);
END$$

-- ---------------------------------------------------------------- service periods (BazaStaz)
CREATE PROCEDURE pl_PodigniStaz (IN p_Sifra_Rab INT)
BEGIN
  SELECT Sifra_Rab, DatumOd, DatumDo, IFNULL(Nova, '') AS Nova, IFNULL(Zabeleska, '') AS Zabeleska,
         IFNULL(Staz_DrFirma, '') AS Staz_DrFirma, IFNULL(Pricina_Zamin, '') AS Pricina_zamin
  FROM Staz WHERE Sifra_Rab = p_Sifra_Rab ORDER BY DatumOd;
END$$

CREATE PROCEDURE pl_ZacuvajStaz (IN p_Sifra_Rab INT, IN p_DatumOd DATETIME, IN p_DatumDo DATETIME, IN p_Nova CHAR(1),
  IN p_Zabeleska VARCHAR(255), IN p_Staz_DrFirma CHAR(1), IN p_Pricina_Zamin VARCHAR(100))
BEGIN
  INSERT INTO Staz (Sifra_Rab, DatumOd, DatumDo, Nova, Zabeleska, Staz_DrFirma, Pricina_Zamin)
  VALUES (p_Sifra_Rab, p_DatumOd, p_DatumDo, p_Nova, p_Zabeleska, p_Staz_DrFirma, p_Pricina_Zamin);
END$$

CREATE PROCEDURE pl_BrisiStaz (IN p_Sifra_Rab INT)
BEGIN
  DELETE FROM Staz WHERE Sifra_Rab = p_Sifra_Rab;
END$$

-- ---------------------------------------------------------------- monthly parameters (BazaPodMes, ObrPodMes)
CREATE PROCEDURE pl_PodigniPodMes (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7))
BEGIN
  SELECT Sifra_Firma, GodMes AS GODMES, Sati_Mes, Min_Plata, Min_Plata_PIO, Vred_Bod, Kurs_EUR, Kurs_USD,
         Den_Ishrana, Den_Prevoz, MesProsPlata, Pros_Koef, Pros_Koef2, Proc_PD1, Proc_PD2, Proc_PD3, Proc_PIO,
         Proc_ZDR, Proc_Vrab, Proc_Vodostop, Proc_DopolZdr, Proc_Komora_RM, Proc_Komora_Dr, MaxPlataPrid
  FROM PodMes WHERE Sifra_Firma = p_Sifra_Firma AND GodMes = p_GodMes;
END$$

CREATE PROCEDURE pl_ZacuvajPodMes (IN p_GodMes CHAR(7), IN p_Sati_Mes INT, IN p_Min_Plata DECIMAL(18,2),
  IN p_Min_Plata_PIO DECIMAL(18,2), IN p_Vred_Bod DECIMAL(18,4), IN p_Kurs_EUR DECIMAL(18,4),
  IN p_Kurs_USD DECIMAL(18,4), IN p_Den_Ishrana DECIMAL(18,2), IN p_Den_Prevoz DECIMAL(18,2), IN p_Sifra_Firma INT,
  IN p_MesProsPlata DECIMAL(18,2), IN p_Pros_Koef DECIMAL(9,4), IN p_Pros_Koef2 DECIMAL(9,4),
  IN p_Proc_PD1 DECIMAL(9,4), IN p_Proc_PD2 DECIMAL(9,4), IN p_Proc_PD3 DECIMAL(9,4), IN p_Proc_PIO DECIMAL(9,4),
  IN p_Proc_ZDR DECIMAL(9,4), IN p_Proc_Vrab DECIMAL(9,4), IN p_Proc_Vodostop DECIMAL(9,4),
  IN p_Proc_DopolZdr DECIMAL(9,4), IN p_Proc_Komora_RM DECIMAL(9,4), IN p_Proc_Komora_Dr DECIMAL(9,4),
  IN p_MaxPlataPrid DECIMAL(18,2))
BEGIN
  INSERT INTO PodMes (Sifra_Firma, GodMes) VALUES (p_Sifra_Firma, p_GodMes);
  CALL pl_IzmeniPodMes (p_GodMes, p_Sati_Mes, p_Min_Plata, p_Min_Plata_PIO, p_Vred_Bod, p_Kurs_EUR, p_Kurs_USD,
    p_Den_Ishrana, p_Den_Prevoz, p_Sifra_Firma, p_MesProsPlata, p_Pros_Koef, p_Pros_Koef2, p_Proc_PD1, p_Proc_PD2,
    p_Proc_PD3, p_Proc_PIO, p_Proc_ZDR, p_Proc_Vrab, p_Proc_Vodostop, p_Proc_DopolZdr, p_Proc_Komora_RM,
    p_Proc_Komora_Dr, p_MaxPlataPrid);
END$$

CREATE PROCEDURE pl_IzmeniPodMes (IN p_GodMes CHAR(7), IN p_Sati_Mes INT, IN p_Min_Plata DECIMAL(18,2),
  IN p_Min_Plata_PIO DECIMAL(18,2), IN p_Vred_Bod DECIMAL(18,4), IN p_Kurs_EUR DECIMAL(18,4),
  IN p_Kurs_USD DECIMAL(18,4), IN p_Den_Ishrana DECIMAL(18,2), IN p_Den_Prevoz DECIMAL(18,2), IN p_Sifra_Firma INT,
  IN p_MesProsPlata DECIMAL(18,2), IN p_Pros_Koef DECIMAL(9,4), IN p_Pros_Koef2 DECIMAL(9,4),
  IN p_Proc_PD1 DECIMAL(9,4), IN p_Proc_PD2 DECIMAL(9,4), IN p_Proc_PD3 DECIMAL(9,4), IN p_Proc_PIO DECIMAL(9,4),
  IN p_Proc_ZDR DECIMAL(9,4), IN p_Proc_Vrab DECIMAL(9,4), IN p_Proc_Vodostop DECIMAL(9,4),
  IN p_Proc_DopolZdr DECIMAL(9,4), IN p_Proc_Komora_RM DECIMAL(9,4), IN p_Proc_Komora_Dr DECIMAL(9,4),
  IN p_MaxPlataPrid DECIMAL(18,2))
BEGIN
  UPDATE PodMes SET Sati_Mes = p_Sati_Mes, Min_Plata = p_Min_Plata, Min_Plata_PIO = p_Min_Plata_PIO,
    Vred_Bod = p_Vred_Bod, Kurs_EUR = p_Kurs_EUR, Kurs_USD = p_Kurs_USD, Den_Ishrana = p_Den_Ishrana,
    Den_Prevoz = p_Den_Prevoz, MesProsPlata = p_MesProsPlata, Pros_Koef = p_Pros_Koef, Pros_Koef2 = p_Pros_Koef2,
    Proc_PD1 = p_Proc_PD1, Proc_PD2 = p_Proc_PD2, Proc_PD3 = p_Proc_PD3, Proc_PIO = p_Proc_PIO,
    Proc_ZDR = p_Proc_ZDR, Proc_Vrab = p_Proc_Vrab, Proc_Vodostop = p_Proc_Vodostop,
    Proc_DopolZdr = p_Proc_DopolZdr, Proc_Komora_RM = p_Proc_Komora_RM, Proc_Komora_Dr = p_Proc_Komora_Dr,
    MaxPlataPrid = p_MaxPlataPrid
  WHERE Sifra_Firma = p_Sifra_Firma AND GodMes = p_GodMes;
END$$

-- The month's hours, average wage, minimum PIO base and rates for every company at once. A company
-- without the month gets it with its other values taken from its latest earlier month.
CREATE PROCEDURE pl_ZacuvajPodMesSITE (IN p_GodMes CHAR(7), IN p_Sati_Mes INT, IN p_MesProsPlata DECIMAL(18,2),
  IN p_Min_Plata_PIO DECIMAL(18,2), IN p_Proc_PD1 DECIMAL(9,4), IN p_Proc_PD2 DECIMAL(9,4),
  IN p_Proc_PD3 DECIMAL(9,4), IN p_Proc_PIO DECIMAL(9,4), IN p_Proc_ZDR DECIMAL(9,4), IN p_Proc_Vrab DECIMAL(9,4),
  IN p_Proc_Vodostop DECIMAL(9,4), IN p_Proc_DopolZdr DECIMAL(9,4), IN p_Proc_Komora_RM DECIMAL(9,4))
BEGIN
  INSERT INTO PodMes (Sifra_Firma, GodMes, Min_Plata, Vred_Bod, Kurs_EUR, Kurs_USD, Den_Ishrana, Den_Prevoz,
    Pros_Koef, Pros_Koef2, Proc_Komora_Dr, MaxPlataPrid)
  SELECT f.Sifra_Firma, p_GodMes, m.Min_Plata, m.Vred_Bod, m.Kurs_EUR, m.Kurs_USD, m.Den_Ishrana, m.Den_Prevoz,
         m.Pros_Koef, m.Pros_Koef2, m.Proc_Komora_Dr, m.MaxPlataPrid
  FROM Firmi f
  LEFT JOIN PodMes m ON m.Sifra_Firma = f.Sifra_Firma
    AND m.GodMes = (SELECT MAX(x.GodMes) FROM PodMes x WHERE x.Sifra_Firma = f.Sifra_Firma AND x.GodMes < p_GodMes)
  WHERE NOT EXISTS (SELECT 1 FROM PodMes y WHERE y.Sifra_Firma = f.Sifra_Firma AND y.GodMes = p_GodMes);
  UPDATE PodMes SET Sati_Mes = p_Sati_Mes, MesProsPlata = p_MesProsPlata, Min_Plata_PIO = p_Min_Plata_PIO,
    Proc_PD1 = p_Proc_PD1, Proc_PD2 = p_Proc_PD2, Proc_PD3 = p_Proc_PD3, Proc_PIO = p_Proc_PIO,
    Proc_ZDR = p_Proc_ZDR, Proc_Vrab = p_Proc_Vrab, Proc_Vodostop = p_Proc_Vodostop,
    Proc_DopolZdr = p_Proc_DopolZdr, Proc_Komora_RM = p_Proc_Komora_RM
  WHERE GodMes = p_GodMes;
END$$

-- ---------------------------------------------------------------- monthly earnings (BazaVnZarab)
CREATE PROCEDURE pl_PodigniMesPodRab (IN p_Sifra_Firma INT, IN p_Sif_Rabot INT, IN p_GODMES CHAR(7))
BEGIN
  SELECT Sifra_Firma, Sif_Rabot, GodMes, Celo_Osl, Proc_Osl, Vred_Bod, Proc_Ostv, Br_Boda, Komentar, Korekcija
  FROM MesPodRab WHERE Sifra_Firma = p_Sifra_Firma AND Sif_Rabot = p_Sif_Rabot AND GodMes = p_GODMES;
END$$

-- Also used by the hours imports, which may post an employee's month again: an existing row is
-- overwritten.
CREATE PROCEDURE pl_ZacuvajMesPodRab (IN p_Sifra_Firma INT, IN p_Sif_Rabot INT, IN p_GODMES CHAR(7),
  IN p_Celo_Osl CHAR(1), IN p_Proc_Osl DECIMAL(9,4), IN p_Vred_Bod DECIMAL(18,4), IN p_Proc_Ostv DECIMAL(9,4),
  IN p_Br_Boda DECIMAL(18,4), IN p_Komentar VARCHAR(255), IN p_Korekcija DECIMAL(18,2))
BEGIN
  INSERT INTO MesPodRab (Sifra_Firma, Sif_Rabot, GodMes, Celo_Osl, Proc_Osl, Vred_Bod, Proc_Ostv, Br_Boda,
    Komentar, Korekcija)
  VALUES (p_Sifra_Firma, p_Sif_Rabot, p_GODMES, p_Celo_Osl, p_Proc_Osl, p_Vred_Bod, p_Proc_Ostv, p_Br_Boda,
    p_Komentar, p_Korekcija)
  ON DUPLICATE KEY UPDATE Celo_Osl = VALUES(Celo_Osl), Proc_Osl = VALUES(Proc_Osl), Vred_Bod = VALUES(Vred_Bod),
    Proc_Ostv = VALUES(Proc_Ostv), Br_Boda = VALUES(Br_Boda), Komentar = VALUES(Komentar),
    Korekcija = VALUES(Korekcija);
END$$

CREATE PROCEDURE pl_IzmeniMesPodRab (IN p_Sifra_Firma INT, IN p_Sif_Rabot INT, IN p_GODMES CHAR(7),
  IN p_Celo_Osl CHAR(1), IN p_Proc_Osl DECIMAL(9,4), IN p_Vred_Bod DECIMAL(18,4), IN p_Proc_Ostv DECIMAL(9,4),
  IN p_Br_Boda DECIMAL(18,4), IN p_Komentar VARCHAR(255), IN p_Korekcija DECIMAL(18,2))
BEGIN
  UPDATE MesPodRab SET Celo_Osl = p_Celo_Osl, Proc_Osl = p_Proc_Osl, Vred_Bod = p_Vred_Bod, Proc_Ostv = p_Proc_Ostv,
    Br_Boda = p_Br_Boda, Komentar = p_Komentar, Korekcija = p_Korekcija
  WHERE Sifra_Firma = p_Sifra_Firma AND Sif_Rabot = p_Sif_Rabot AND GodMes = p_GODMES;
END$$

-- Without an employee: the whole company's month (the Excel import).
CREATE PROCEDURE pl_BrisiMesPodRab (IN p_Sifra_Firma INT, IN p_Sif_Rabot INT, IN p_GODMES CHAR(7))
BEGIN
  DELETE FROM MesPodRab WHERE Sifra_Firma = p_Sifra_Firma AND GodMes = p_GODMES
    AND (p_Sif_Rabot IS NULL OR Sif_Rabot = p_Sif_Rabot);
END$$

CREATE PROCEDURE pl_PodigniVnZarab (IN p_Sifra_Firma INT, IN p_Sif_Rabot INT, IN p_GODMES CHAR(7))
BEGIN
  SELECT v.Sif_Progr, p.Ime_Progr, v.Sifra_Prj, j.ImePrj, v.Br_Prijava, v.Sif_Zarab, z.Ime_Zarab, v.Sifra_Oe,
         v.Procent, v.Sati, v.Bodovi, v.Kolicina, v.Iznos, v.Komentar, v.PoleN
  FROM VnZarab v
  JOIN Zarab z ON z.Sif_Zarab = v.Sif_Zarab
  LEFT JOIN Programi p ON p.Sif_Progr = v.Sif_Progr
  LEFT JOIN glsProekti j ON j.Sifra_Prj = v.Sifra_Prj
  WHERE v.Sifra_Firma = p_Sifra_Firma AND v.Sif_Rabot = p_Sif_Rabot AND v.GodMes = p_GODMES
  ORDER BY v.ID;
END$$

-- One earning line. A line without a unit takes the employee's.
CREATE PROCEDURE pl_ZacuvajVnZarab (IN p_Sif_Progr VARCHAR(11), IN p_Sifra_Prj VARCHAR(20), IN p_Br_Prijava SMALLINT,
  IN p_Sif_Zarab INT, IN p_Sifra_Oe VARCHAR(10), IN p_Sati INT, IN p_Iznos DECIMAL(18,2), IN p_Bodovi DECIMAL(18,4),
  IN p_Procent DECIMAL(9,4), IN p_Kolicina DECIMAL(18,4), IN p_Komentar VARCHAR(255), IN p_Polen VARCHAR(20),
  IN p_Sifra_Firma INT, IN p_Sif_Rabot INT, IN p_GODMES CHAR(7))
BEGIN
  INSERT INTO VnZarab (Sifra_Firma, Sif_Rabot, GodMes, Br_Prijava, Sif_Zarab, Sifra_Oe, Sif_Progr, Sifra_Prj, Sati,
    Iznos, Bodovi, Procent, Kolicina, Komentar, PoleN)
  VALUES (p_Sifra_Firma, p_Sif_Rabot, p_GODMES, IFNULL(p_Br_Prijava, 1), p_Sif_Zarab,
    IFNULL(NULLIF(NULLIF(p_Sifra_Oe, ''), '0'), (SELECT r.Sifra_Oe FROM Rabotnik r WHERE r.Sifra_Rab = p_Sif_Rabot)),
    NULLIF(p_Sif_Progr, ''), NULLIF(p_Sifra_Prj, ''), p_Sati, p_Iznos, p_Bodovi, p_Procent, p_Kolicina, p_Komentar,
    p_Polen);
END$$

CREATE PROCEDURE pl_BrisiVnZarab (IN p_Sifra_Firma INT, IN p_Sif_Rabot INT, IN p_GODMES CHAR(7))
BEGIN
  DELETE FROM VnZarab WHERE Sifra_Firma = p_Sifra_Firma AND GodMes = p_GODMES
    AND (p_Sif_Rabot IS NULL OR Sif_Rabot = p_Sif_Rabot);
END$$

-- 'N' when the employee has service periods and none of them reaches into the month.
CREATE PROCEDURE pl_DaliZaminat (IN p_Sif_Rabot INT, IN p_GodMes CHAR(7), OUT p_TukaE CHAR(1))
BEGIN
  SET p_TukaE = IF(RabVoMesec(p_Sif_Rabot, p_GodMes, 'N') = 1, 'D', 'N');
END$$

-- Bulk entries write lines through here: the month's header row of each employee that has none.
CREATE PROCEDURE VnesiMesPodRabSite (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7))
BEGIN
  INSERT IGNORE INTO MesPodRab (Sifra_Firma, Sif_Rabot, GodMes, Br_Boda)
  SELECT DISTINCT v.Sifra_Firma, v.Sif_Rabot, v.GodMes, r.Br_Boda
  FROM VnZarab v JOIN Rabotnik r ON r.Sifra_Rab = v.Sif_Rabot
  WHERE v.Sifra_Firma = p_Sifra_Firma AND v.GodMes = p_GodMes;
END$$

-- One earning for every employee of the company in the unit range who works in the month (with
-- p_VnOdjPrijavaTekMesec = 'N' only those working the whole month). An employee's earlier line of
-- the same earning in the month is replaced. A zero percentage takes the earning's own.
CREATE PROCEDURE pl_VnZarabSiteRab (IN p_Sifra_Firma INT, IN p_Sifra_OeOd INT, IN p_Sifra_OeDo INT,
  IN p_GodMes CHAR(7), IN p_Sif_Zarab INT, IN p_Sati DECIMAL(18,2), IN p_Denari DECIMAL(18,2),
  IN p_bodovi DECIMAL(18,4), IN p_procent DECIMAL(9,4), IN p_VnOdjPrijavaTekMesec CHAR(1))
BEGIN
  DROP TEMPORARY TABLE IF EXISTS tmpRab;
  CREATE TEMPORARY TABLE tmpRab AS
    SELECT r.Sifra_Rab, r.Sifra_Oe, r.Sif_Progr FROM Rabotnik r
    WHERE r.Sifra_Firma = p_Sifra_Firma
      AND (p_Sifra_OeOd IS NULL OR r.Sifra_Oe >= p_Sifra_OeOd) AND (p_Sifra_OeDo IS NULL OR r.Sifra_Oe <= p_Sifra_OeDo)
      AND RabVoMesec(r.Sifra_Rab, p_GodMes, IF(IFNULL(p_VnOdjPrijavaTekMesec, 'N') = 'D', 'N', 'D')) = 1;
  DELETE v FROM VnZarab v JOIN tmpRab t ON t.Sifra_Rab = v.Sif_Rabot
  WHERE v.Sifra_Firma = p_Sifra_Firma AND v.GodMes = p_GodMes AND v.Sif_Zarab = p_Sif_Zarab;
  INSERT INTO VnZarab (Sifra_Firma, Sif_Rabot, GodMes, Br_Prijava, Sif_Zarab, Sifra_Oe, Sif_Progr, Sati, Iznos,
    Bodovi, Procent, Kolicina)
  SELECT p_Sifra_Firma, t.Sifra_Rab, p_GodMes, 1, z.Sif_Zarab, t.Sifra_Oe, t.Sif_Progr, IFNULL(p_Sati, 0),
         IFNULL(p_Denari, 0), IFNULL(p_bodovi, 0), IFNULL(NULLIF(p_procent, 0), z.Procent), 0
  FROM tmpRab t JOIN Zarab z ON z.Sif_Zarab = p_Sif_Zarab;
  CALL VnesiMesPodRabSite (p_Sifra_Firma, p_GodMes);
  DROP TEMPORARY TABLE tmpRab;
END$$

-- Hours and percentage for every employee of the unit range under the employee's own earning
-- (Rabotnik.Sif_Zarab); no hours means the month's hours (PodMes.Sati_Mes).
CREATE PROCEDURE pl_VnZarabSiteRabOdRab (IN p_Sifra_Firma INT, IN p_Sifra_OeOd INT, IN p_Sifra_OeDo INT,
  IN p_GodMes CHAR(7), IN p_Sati DECIMAL(18,2), IN p_procent DECIMAL(9,4))
BEGIN
  DECLARE v_Sati DECIMAL(18,2) DEFAULT IFNULL(NULLIF(p_Sati, 0),
    (SELECT m.Sati_Mes FROM PodMes m WHERE m.Sifra_Firma = p_Sifra_Firma AND m.GodMes = p_GodMes));
  DROP TEMPORARY TABLE IF EXISTS tmpRab;
  CREATE TEMPORARY TABLE tmpRab AS
    SELECT r.Sifra_Rab, r.Sifra_Oe, r.Sif_Progr, r.Sif_Zarab FROM Rabotnik r
    WHERE r.Sifra_Firma = p_Sifra_Firma AND r.Sif_Zarab IS NOT NULL
      AND (p_Sifra_OeOd IS NULL OR r.Sifra_Oe >= p_Sifra_OeOd) AND (p_Sifra_OeDo IS NULL OR r.Sifra_Oe <= p_Sifra_OeDo)
      AND RabVoMesec(r.Sifra_Rab, p_GodMes, 'N') = 1;
  DELETE v FROM VnZarab v JOIN tmpRab t ON t.Sifra_Rab = v.Sif_Rabot AND t.Sif_Zarab = v.Sif_Zarab
  WHERE v.Sifra_Firma = p_Sifra_Firma AND v.GodMes = p_GodMes;
  INSERT INTO VnZarab (Sifra_Firma, Sif_Rabot, GodMes, Br_Prijava, Sif_Zarab, Sifra_Oe, Sif_Progr, Sati, Iznos,
    Bodovi, Procent, Kolicina)
  SELECT p_Sifra_Firma, t.Sifra_Rab, p_GodMes, 1, t.Sif_Zarab, t.Sifra_Oe, t.Sif_Progr, IFNULL(v_Sati, 0), 0, 0,
         IFNULL(NULLIF(p_procent, 0), 100), 0
  FROM tmpRab t;
  CALL VnesiMesPodRabSite (p_Sifra_Firma, p_GodMes);
  DROP TEMPORARY TABLE tmpRab;
END$$

-- A supplement earning (p_Sif_ZarabDopl) for every employee of the unit range whose hours on the
-- earning p_Sif_Zarab in the month exceed p_NadSati: the entered hours, or else the hours above
-- p_NadSati, with the entered amount, points and percentage.
CREATE PROCEDURE pl_VnDopolZarabSiteRab (IN p_Sifra_Firma INT, IN p_Sifra_OeOd INT, IN p_Sifra_OeDo INT,
  IN p_GodMes CHAR(7), IN p_Sif_Zarab INT, IN p_NadSati DECIMAL(18,2), IN p_Sati DECIMAL(18,2),
  IN p_Denari DECIMAL(18,2), IN p_bodovi DECIMAL(18,4), IN p_procent DECIMAL(9,4), IN p_Sif_ZarabDopl INT)
BEGIN
  DROP TEMPORARY TABLE IF EXISTS tmpRab;
  CREATE TEMPORARY TABLE tmpRab AS
    SELECT v.Sif_Rabot, r.Sifra_Oe, r.Sif_Progr, SUM(v.Sati) - IFNULL(p_NadSati, 0) AS Visok
    FROM VnZarab v JOIN Rabotnik r ON r.Sifra_Rab = v.Sif_Rabot
    WHERE v.Sifra_Firma = p_Sifra_Firma AND v.GodMes = p_GodMes AND v.Sif_Zarab = p_Sif_Zarab
      AND (p_Sifra_OeOd IS NULL OR r.Sifra_Oe >= p_Sifra_OeOd) AND (p_Sifra_OeDo IS NULL OR r.Sifra_Oe <= p_Sifra_OeDo)
    GROUP BY v.Sif_Rabot, r.Sifra_Oe, r.Sif_Progr
    HAVING SUM(v.Sati) > IFNULL(p_NadSati, 0);
  DELETE v FROM VnZarab v JOIN tmpRab t ON t.Sif_Rabot = v.Sif_Rabot
  WHERE v.Sifra_Firma = p_Sifra_Firma AND v.GodMes = p_GodMes AND v.Sif_Zarab = p_Sif_ZarabDopl;
  INSERT INTO VnZarab (Sifra_Firma, Sif_Rabot, GodMes, Br_Prijava, Sif_Zarab, Sifra_Oe, Sif_Progr, Sati, Iznos,
    Bodovi, Procent, Kolicina)
  SELECT p_Sifra_Firma, t.Sif_Rabot, p_GodMes, 1, z.Sif_Zarab, t.Sifra_Oe, t.Sif_Progr,
         IFNULL(NULLIF(p_Sati, 0), t.Visok), IFNULL(p_Denari, 0), IFNULL(p_bodovi, 0),
         IFNULL(NULLIF(p_procent, 0), z.Procent), 0
  FROM tmpRab t JOIN Zarab z ON z.Sif_Zarab = p_Sif_ZarabDopl;
  DROP TEMPORARY TABLE tmpRab;
END$$

-- The net payslip of the month's calculation (Pres_mak Sif_Zadr 0): the calculated earning lines
-- (Sto 1), then the deductions and the advances not already among them (Sto 2), each row with the
-- employee's data and the pay's gross (Izn_Bruto) and net (Iznos).
CREATE PROCEDURE pl_IsplatnaSmetkaNeto (IN p_Sifra_Firma INT, IN p_Sif_Rabot INT, IN p_Sifra_Oe INT,
  IN p_GodMes CHAR(7), IN p_Sif_RabotOd INT, IN p_Sif_RabotDo INT)
BEGIN
  SELECT pm.Sifra_Firma, CAST(pm.Sif_Rabot AS CHAR) AS Sif_Rabot, pm.GodMes, l.Sto, l.Sifra, l.Opis, l.Procent,
         l.Sati, l.Bodovi, l.Dopl, l.Denari, r.ImeRab, pm.Dog_brutoplata, pm.Izn_Bruto, pm.Izn_Neto AS Iznos,
         l.Br_Prijava, l.VoMesFondSati, pm.Vred_Bod AS VredBod, DATE_FORMAT(pm.DatumIspl, '%d.%m.%Y') AS DatumIspl,
         pm.Sifra_Oe, o.ImeOrg, pm.Rab_Smetka AS Rab_smetka, b.ImeBanka,
         IFNULL(rm.Ime_RabMesto, r.RabMesto) AS RabMesto, pm.VkStaz, pm.Koef_Sloz
  FROM Pres_mak pm
  JOIN Rabotnik r ON r.Sifra_Rab = pm.Sif_Rabot
  LEFT JOIN OrgEd o ON o.Sifra_Oe = pm.Sifra_Oe
  LEFT JOIN Banki b ON b.Sifra_Ban = pm.Sif_Banka
  LEFT JOIN RabMesta rm ON rm.Sif_RabMesto = pm.Sif_RabMesto
  JOIN (SELECT z.Sifra_Firma, z.GodMes, z.Sif_Rabot, '1' AS Sto, CAST(z.Sif_Zarab AS CHAR) AS Sifra,
               zr.Ime_Zarab AS Opis, CAST(z.Procent AS CHAR) AS Procent, z.Sati, z.Bodovi, z.Dopl,
               z.Iznos AS Denari, CAST(z.Br_Prijava AS CHAR) AS Br_Prijava, zr.Vo_MesFondSati AS VoMesFondSati,
               z.ID AS Red
        FROM PresmZarab z JOIN Zarab zr ON zr.Sif_Zarab = z.Sif_Zarab
        UNION ALL
        SELECT d.Sifra_Firma, d.GodMes, d.Sif_Rabot, '2', CAST(d.Sif_Zadr AS CHAR), zd.Ime_Zadr, NULL, NULL, NULL,
               NULL, d.Iznos, NULL, NULL, d.ID
        FROM PresmZadr d JOIN Zadrski zd ON zd.Sif_Zadr = d.Sif_Zadr
        UNION ALL
        SELECT a.Sifra_Firma, a.GodMes, a.Sif_Rabot, '2', CAST(a.Sif_Zadr AS CHAR), za.Ime_Zadr, NULL, NULL, NULL,
               NULL, a.Za_Isplata, NULL, NULL, 0
        FROM Pres_mak a JOIN Zadrski za ON za.Sif_Zadr = a.Sif_Zadr
        WHERE a.Sif_Zadr <> 0
          AND NOT EXISTS (SELECT 1 FROM PresmZadr e WHERE e.Sifra_Firma = a.Sifra_Firma AND e.GodMes = a.GodMes
                            AND e.Sif_Rabot = a.Sif_Rabot AND e.Sif_Zadr = a.Sif_Zadr)) l
    ON l.Sifra_Firma = pm.Sifra_Firma AND l.GodMes = pm.GodMes AND l.Sif_Rabot = pm.Sif_Rabot
  WHERE pm.Sif_Zadr = 0 AND pm.GodMes = p_GodMes
    AND (p_Sifra_Firma IS NULL OR pm.Sifra_Firma = p_Sifra_Firma)
    AND (p_Sif_Rabot IS NULL OR pm.Sif_Rabot = p_Sif_Rabot)
    AND (p_Sifra_Oe IS NULL OR pm.Sifra_Oe = p_Sifra_Oe)
    AND (p_Sif_RabotOd IS NULL OR pm.Sif_Rabot >= p_Sif_RabotOd)
    AND (p_Sif_RabotDo IS NULL OR pm.Sif_Rabot <= p_Sif_RabotDo)
  ORDER BY pm.Sifra_Firma, pm.Sif_Rabot, l.Sto, l.Red;
END$$

-- ---------------------------------------------------------------- standing deductions (BazaVnZadr, BazaVnZadr3)
CREATE PROCEDURE pl_PodigniVnZadr (IN p_Sifra_Firma INT, IN p_Sif_Rabot INT, IN p_Sif_Zadr INT, IN p_Poc_Mesec CHAR(7))
BEGIN
  SELECT v.Sifra_Firma, v.Sif_Rabot, v.Sif_Zadr, v.Poc_Mesec, v.Sif_Primatel, v.Dogovor_Br, v.Kr_Mesec, v.Vk_Iznos,
         v.Prva_Rata, v.Mes_Rata, z.NacinObr
  FROM VnZadr v JOIN Zadrski z ON z.Sif_Zadr = v.Sif_Zadr
  WHERE v.Sifra_Firma = p_Sifra_Firma AND v.Sif_Rabot = p_Sif_Rabot AND v.Sif_Zadr = p_Sif_Zadr
    AND (p_Poc_Mesec IS NULL OR v.Poc_Mesec = p_Poc_Mesec)
  ORDER BY v.Poc_Mesec DESC;
END$$

-- Without a start month (MaskVnZadr3): the employee's latest deduction of that kind.
CREATE PROCEDURE pl_PodigniVnZadr3 (IN p_Sifra_Firma INT, IN p_Sif_Rabot INT, IN p_Sif_Zadr INT)
BEGIN
  CALL pl_PodigniVnZadr (p_Sifra_Firma, p_Sif_Rabot, p_Sif_Zadr, NULL);
END$$

CREATE PROCEDURE pl_ZacuvajVnZadr (IN p_Sifra_Firma INT, IN p_Sif_Rabot INT, IN p_Sif_Zadr INT, IN p_Poc_Mesec CHAR(7),
  IN p_Sif_Primatel VARCHAR(10), IN p_Dogovor_Br VARCHAR(30), IN p_Vk_Iznos DECIMAL(18,2),
  IN p_Prva_Rata DECIMAL(18,2), IN p_Mes_Rata DECIMAL(18,2), IN p_Kr_Mesec CHAR(7))
BEGIN
  INSERT INTO VnZadr (Sifra_Firma, Sif_Rabot, Sif_Zadr, Poc_Mesec, Sif_Primatel, Dogovor_Br, Kr_Mesec, Vk_Iznos,
    Prva_Rata, Mes_Rata)
  VALUES (p_Sifra_Firma, p_Sif_Rabot, p_Sif_Zadr, p_Poc_Mesec, NULLIF(p_Sif_Primatel, ''), p_Dogovor_Br,
    NULLIF(TRIM(p_Kr_Mesec), ''), p_Vk_Iznos, p_Prva_Rata, p_Mes_Rata);
END$$

CREATE PROCEDURE pl_IzmeniVnZadr (IN p_Sifra_Firma INT, IN p_Sif_Rabot INT, IN p_Sif_Zadr INT, IN p_Poc_Mesec CHAR(7),
  IN p_Sif_Primatel VARCHAR(10), IN p_Dogovor_Br VARCHAR(30), IN p_Vk_Iznos DECIMAL(18,2),
  IN p_Prva_Rata DECIMAL(18,2), IN p_Mes_Rata DECIMAL(18,2), IN p_Kr_Mesec CHAR(7))
BEGIN
  UPDATE VnZadr SET Sif_Primatel = NULLIF(p_Sif_Primatel, ''), Dogovor_Br = p_Dogovor_Br,
    Kr_Mesec = NULLIF(TRIM(p_Kr_Mesec), ''), Vk_Iznos = p_Vk_Iznos, Prva_Rata = p_Prva_Rata, Mes_Rata = p_Mes_Rata
  WHERE Sifra_Firma = p_Sifra_Firma AND Sif_Rabot = p_Sif_Rabot AND Sif_Zadr = p_Sif_Zadr AND Poc_Mesec = p_Poc_Mesec;
END$$

-- MaskVnZadr3 keeps one deduction per kind: the latest one, its start month included.
CREATE PROCEDURE pl_IzmeniVnZadr3 (IN p_Sifra_Firma INT, IN p_Sif_Rabot INT, IN p_Sif_Zadr INT,
  IN p_Sif_Primatel VARCHAR(10), IN p_Dogovor_Br VARCHAR(30), IN p_Vk_Iznos DECIMAL(18,2),
  IN p_Prva_Rata DECIMAL(18,2), IN p_Mes_Rata DECIMAL(18,2), IN p_Poc_Mesec CHAR(7), IN p_Kr_Mesec CHAR(7))
BEGIN
  UPDATE VnZadr SET Poc_Mesec = p_Poc_Mesec, Sif_Primatel = NULLIF(p_Sif_Primatel, ''), Dogovor_Br = p_Dogovor_Br,
    Kr_Mesec = NULLIF(TRIM(p_Kr_Mesec), ''), Vk_Iznos = p_Vk_Iznos, Prva_Rata = p_Prva_Rata, Mes_Rata = p_Mes_Rata
  WHERE Sifra_Firma = p_Sifra_Firma AND Sif_Rabot = p_Sif_Rabot AND Sif_Zadr = p_Sif_Zadr
  ORDER BY Poc_Mesec DESC LIMIT 1;
END$$

CREATE PROCEDURE pl_BrisiVnZadr (IN p_Sif_Rabot INT, IN p_Sifra_Firma INT, IN p_Sif_Zadr INT, IN p_Poc_Mesec CHAR(7))
BEGIN
  DELETE FROM VnZadr WHERE Sifra_Firma = p_Sifra_Firma AND Sif_Rabot = p_Sif_Rabot AND Sif_Zadr = p_Sif_Zadr
    AND (p_Poc_Mesec IS NULL OR Poc_Mesec = p_Poc_Mesec);
END$$

CREATE PROCEDURE pl_BrisiVnZadr3 (IN p_Sif_Rabot INT, IN p_Sifra_Firma INT, IN p_Sif_Zadr INT)
BEGIN
  CALL pl_BrisiVnZadr (p_Sif_Rabot, p_Sifra_Firma, p_Sif_Zadr, NULL);
END$$

-- The employee's other deductions of the same kind still running in the start month (their
-- contract and months), for the "already has such a deduction" warning; NULL when none.
CREATE PROCEDURE pl_ProveriPrethZadrski (IN p_Sifra_Rab INT, IN p_Sif_zadr INT, IN p_Poc_mesec CHAR(7),
  OUT p_Status VARCHAR(100))
BEGIN
  SET p_Status = (SELECT LEFT(GROUP_CONCAT(CONCAT(IFNULL(NULLIF(v.Dogovor_Br, ''), v.Sif_Zadr), ' ',
                     v.Poc_Mesec, '-', IFNULL(v.Kr_Mesec, '')) ORDER BY v.Poc_Mesec SEPARATOR ', '), 100)
                  FROM VnZadr v
                  WHERE v.Sif_Rabot = p_Sifra_Rab AND v.Sif_Zadr = p_Sif_zadr
                    AND v.Poc_Mesec <> IFNULL(p_Poc_mesec, '')
                    AND (v.Kr_Mesec IS NULL OR v.Kr_Mesec >= IFNULL(p_Poc_mesec, '')));
END$$

-- One deduction plan for every working employee of the company; an employee's plan of the same
-- kind and start month is overwritten. With an end month the total is the instalments up to it.
CREATE PROCEDURE pl_VnZadrSiteRab (IN p_Sifra_Firma INT, IN p_Sif_Zadr INT, IN p_Dogovor_Br VARCHAR(30),
  IN p_Sif_Primatel VARCHAR(10), IN p_Mes_Rata DECIMAL(18,2), IN p_Poc_Mesec CHAR(7), IN p_Kr_Mesec CHAR(7))
BEGIN
  DECLARE v_Kr CHAR(7) DEFAULT NULLIF(TRIM(p_Kr_Mesec), '');
  REPLACE INTO VnZadr (Sifra_Firma, Sif_Rabot, Sif_Zadr, Poc_Mesec, Sif_Primatel, Dogovor_Br, Kr_Mesec, Vk_Iznos,
    Prva_Rata, Mes_Rata)
  SELECT p_Sifra_Firma, r.Sifra_Rab, p_Sif_Zadr, p_Poc_Mesec, NULLIF(p_Sif_Primatel, ''), p_Dogovor_Br, v_Kr,
         IF(v_Kr IS NULL, 0, p_Mes_Rata * (PERIOD_DIFF(REPLACE(v_Kr, '/', ''), REPLACE(p_Poc_Mesec, '/', '')) + 1)),
         p_Mes_Rata, p_Mes_Rata
  FROM Rabotnik r
  WHERE r.Sifra_Firma = p_Sifra_Firma AND RabVoMesec(r.Sifra_Rab, p_Poc_Mesec, 'N') = 1;
END$$

-- ---------------------------------------------------------------- advances (BazaAvansi, ObrVnAvansiSiteRab)
-- Bruto_Neto: N when the advance was entered as net (no gross, no percentage), as pl_PresmAvans takes it.
CREATE PROCEDURE pl_PodigniAvansi (IN p_Sifra_Firma INT, IN p_Sif_Rabot INT, IN p_GodMes CHAR(7), IN p_Sif_Zadr INT)
BEGIN
  SELECT Sifra_Firma, Sif_Rabot, GodMes, Sif_Zadr AS sif_Zadr, Iznos, Iznos_Neto, Procent,
         IF(IFNULL(Iznos, 0) = 0 AND IFNULL(Procent, 0) = 0 AND IFNULL(Iznos_Neto, 0) <> 0, 'N', 'B') AS Bruto_Neto
  FROM Avansi WHERE Sifra_Firma = p_Sifra_Firma AND Sif_Rabot = p_Sif_Rabot AND GodMes = p_GodMes
    AND Sif_Zadr = p_Sif_Zadr;
END$$

CREATE PROCEDURE pl_ZacuvajAvansi (IN p_Sifra_Firma INT, IN p_Sif_Rabot INT, IN p_GodMes CHAR(7), IN p_Sif_Zadr INT,
  IN p_Iznos_Bruto DECIMAL(18,2), IN p_Iznos_Neto DECIMAL(18,2), IN p_Procent DECIMAL(9,4))
BEGIN
  INSERT INTO Avansi (Sifra_Firma, Sif_Rabot, GodMes, Sif_Zadr, Iznos, Iznos_Neto, Procent)
  VALUES (p_Sifra_Firma, p_Sif_Rabot, p_GodMes, p_Sif_Zadr, p_Iznos_Bruto, p_Iznos_Neto, p_Procent);
END$$

CREATE PROCEDURE pl_IzmeniAvansi (IN p_Sifra_Firma INT, IN p_Sif_Rabot INT, IN p_GodMes CHAR(7), IN p_Sif_Zadr INT,
  IN p_Iznos_Bruto DECIMAL(18,2), IN p_Iznos_Neto DECIMAL(18,2), IN p_Procent DECIMAL(9,4))
BEGIN
  UPDATE Avansi SET Iznos = p_Iznos_Bruto, Iznos_Neto = p_Iznos_Neto, Procent = p_Procent
  WHERE Sifra_Firma = p_Sifra_Firma AND Sif_Rabot = p_Sif_Rabot AND GodMes = p_GodMes AND Sif_Zadr = p_Sif_Zadr;
END$$

-- The advance and its calculation.
CREATE PROCEDURE pl_BrisiAvansi (IN p_Sif_Rabot INT, IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_Sif_Zadr INT)
BEGIN
  DELETE FROM Pres_mak WHERE Sifra_Firma = p_Sifra_Firma AND Sif_Rabot = p_Sif_Rabot AND GodMes = p_GodMes
    AND Sif_Zadr = p_Sif_Zadr AND p_Sif_Zadr <> 0;
  DELETE FROM Avansi WHERE Sifra_Firma = p_Sifra_Firma AND Sif_Rabot = p_Sif_Rabot AND GodMes = p_GodMes
    AND Sif_Zadr = p_Sif_Zadr;
END$$

-- The same advance (gross, net or a percentage) for every working employee of the company or unit.
CREATE PROCEDURE pl_VnAvansiSiteRab (IN p_Sifra_Firma INT, IN p_Sifra_Oe INT, IN p_GodMes CHAR(7), IN p_Sif_Zadr INT,
  IN p_Iznos DECIMAL(18,2), IN p_Iznos_neto DECIMAL(18,2), IN p_Procent DECIMAL(9,4))
BEGIN
  REPLACE INTO Avansi (Sifra_Firma, Sif_Rabot, GodMes, Sif_Zadr, Iznos, Iznos_Neto, Procent)
  SELECT p_Sifra_Firma, r.Sifra_Rab, p_GodMes, p_Sif_Zadr, p_Iznos, p_Iznos_neto, p_Procent
  FROM Rabotnik r
  WHERE r.Sifra_Firma = p_Sifra_Firma AND (p_Sifra_Oe IS NULL OR r.Sifra_Oe = p_Sifra_Oe)
    AND RabVoMesec(r.Sifra_Rab, p_GodMes, 'N') = 1;
END$$

-- Calculates advances into Pres_mak (Sif_Zadr = the advance's deduction code). The gross is the
-- entered gross, the gross of an entered net, or the percentage of the employee's contract gross
-- (else of the last calculated month's gross). The contributions (PIO, health, employment,
-- additional health) are the month's rates of the gross (PodMes, else KonfPL), the personal tax
-- the PD1 rate of the gross less contributions; from a net the tax is what remains, so the net
-- stays as entered.
CREATE PROCEDURE pl_PresmAvans (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_Sif_Zadr INT, IN p_Sifra_Rab INT)
BEGIN
  DECLARE v_PIO, v_Zdr, v_Vrab, v_DopZ, v_PD DECIMAL(9,4);
  SELECT IF(m.GodMes IS NULL, k.Proc_PIO, m.Proc_PIO), IF(m.GodMes IS NULL, k.Proc_ZDR, m.Proc_ZDR),
         IF(m.GodMes IS NULL, k.Proc_VRAB, m.Proc_Vrab), IF(m.GodMes IS NULL, k.Proc_DopolZdr, m.Proc_DopolZdr),
         IF(m.GodMes IS NULL, k.Proc_PD1, m.Proc_PD1)
    INTO v_PIO, v_Zdr, v_Vrab, v_DopZ, v_PD
    FROM (SELECT 1) x
    LEFT JOIN PodMes m ON m.Sifra_Firma = p_Sifra_Firma AND m.GodMes = p_GodMes
    LEFT JOIN KonfPL k ON 1 = 1 LIMIT 1;
  SET v_PIO = IFNULL(v_PIO, 0), v_Zdr = IFNULL(v_Zdr, 0), v_Vrab = IFNULL(v_Vrab, 0), v_DopZ = IFNULL(v_DopZ, 0),
      v_PD = IFNULL(v_PD, 0);

  DELETE FROM Pres_mak WHERE Sifra_Firma = p_Sifra_Firma AND GodMes = p_GodMes AND Sif_Zadr = p_Sif_Zadr
    AND p_Sif_Zadr <> 0 AND (p_Sifra_Rab IS NULL OR Sif_Rabot = p_Sifra_Rab);
  INSERT INTO Pres_mak (Sifra_Firma, GodMes, Sif_Rabot, Sif_Zadr, Sifra_Oe, Sif_Progr, Sif_RabMesto, Sif_Opst_Rab,
    Sif_Opst_Zivee, Sif_Banka, Rab_Smetka, Br_Boda, Koef_Sloz, Dog_brutoplata, Procent, Izn_Bruto, Osnovica,
    Izn_PIO, Izn_Zdr, Izn_Vrab, Izn_DopolZdr, PD_Osn, Izn_PD, Izn_Neto, Za_Isplata)
  SELECT y.Sifra_Firma, y.GodMes, y.Sifra_Rab, y.Sif_Zadr, y.Sifra_Oe, y.Sif_Progr, y.Sif_RabMesto, y.Sif_Opst_Rab,
         y.Sif_Opst_Zivee, y.Sif_Banka, y.Rab_Smetka, y.Br_Boda, y.Koef_Sloz, y.Dog_brutoplata, y.Procent, y.Bruto,
         y.Bruto, y.PIO, y.Zdr, y.Vrab, y.DopZ, y.Bruto - y.Prid, y.PD, y.Bruto - y.Prid - y.PD,
         y.Bruto - y.Prid - y.PD
  FROM (SELECT x.*, x.PIO + x.Zdr + x.Vrab + x.DopZ AS Prid,
               IF(x.Neto IS NULL, ROUND((x.Bruto - x.PIO - x.Zdr - x.Vrab - x.DopZ) * v_PD / 100),
                  x.Bruto - x.PIO - x.Zdr - x.Vrab - x.DopZ - x.Neto) AS PD
        FROM (SELECT w.*, ROUND(w.Bruto * v_PIO / 100) AS PIO, ROUND(w.Bruto * v_Zdr / 100) AS Zdr,
                     ROUND(w.Bruto * v_Vrab / 100) AS Vrab, ROUND(w.Bruto * v_DopZ / 100) AS DopZ
              FROM (SELECT a.Sifra_Firma, a.GodMes, r.Sifra_Rab, a.Sif_Zadr, r.Sifra_Oe, r.Sif_Progr, r.Sif_RabMesto,
                           r.Sif_Opst_Rab, r.Sif_Opst_Zivee, r.Sif_Banka, r.Rab_Smetka, r.Br_Boda, r.Koef_Sloz,
                           r.Dog_brutoplata, a.Procent,
                           IF(IFNULL(a.Iznos, 0) = 0 AND IFNULL(a.Procent, 0) = 0 AND IFNULL(a.Iznos_Neto, 0) <> 0,
                              a.Iznos_Neto, NULL) AS Neto,
                           CASE WHEN IFNULL(a.Iznos, 0) <> 0 THEN a.Iznos
                                WHEN IFNULL(a.Procent, 0) <> 0 THEN ROUND(a.Procent / 100 * IFNULL(NULLIF(r.Dog_brutoplata, 0),
                                  (SELECT p.Izn_Bruto FROM Pres_mak p WHERE p.Sif_Rabot = r.Sifra_Rab AND p.Sif_Zadr = 0
                                     AND p.Sifra_Firma = a.Sifra_Firma AND p.GodMes <= a.GodMes
                                   ORDER BY p.GodMes DESC LIMIT 1)))
                                ELSE ROUND(IFNULL(a.Iznos_Neto, 0) / ((1 - (v_PIO + v_Zdr + v_Vrab + v_DopZ) / 100)
                                                                        * (1 - v_PD / 100)))
                           END AS Bruto
                    FROM Avansi a JOIN Rabotnik r ON r.Sifra_Rab = a.Sif_Rabot
                    WHERE a.Sifra_Firma = p_Sifra_Firma AND a.GodMes = p_GodMes AND a.Sif_Zadr = p_Sif_Zadr
                      AND (p_Sifra_Rab IS NULL OR a.Sif_Rabot = p_Sifra_Rab)) w) x) y;
END$$

-- The calculated advances (net) of the month as deductions from the pay, to the given payee.
CREATE PROCEDURE pl_VnAvansiPresmZadr (IN p_Sifra_Firma INT, IN p_Sifra_Oe INT, IN p_GodMes CHAR(7), IN p_Sif_Zadr INT,
  IN p_Sif_Primatel VARCHAR(10))
BEGIN
  DELETE FROM PresmZadr WHERE Sifra_Firma = p_Sifra_Firma AND GodMes = p_GodMes AND Sif_Zadr = p_Sif_Zadr
    AND (p_Sifra_Oe IS NULL OR Sifra_Oe = p_Sifra_Oe);
  INSERT INTO PresmZadr (Sifra_Firma, GodMes, Sif_Rabot, Sif_Zadr, Sifra_Oe, Sif_Primatel, Iznos)
  SELECT a.Sifra_Firma, a.GodMes, a.Sif_Rabot, a.Sif_Zadr, r.Sifra_Oe, NULLIF(p_Sif_Primatel, ''), a.Izn_Neto
  FROM Pres_mak a JOIN Rabotnik r ON r.Sifra_Rab = a.Sif_Rabot
  WHERE a.Sifra_Firma = p_Sifra_Firma AND a.GodMes = p_GodMes AND a.Sif_Zadr = p_Sif_Zadr AND p_Sif_Zadr <> 0
    AND (p_Sifra_Oe IS NULL OR r.Sifra_Oe = p_Sifra_Oe);
END$$

-- ---------------------------------------------------------------- other payments (BazaDrIsplati, BazaVnDrIsplatiDat)
CREATE PROCEDURE pl_PodigniDrIsplati (IN p_Sifra_Firma INT, IN p_Sif_Rabot INT, IN p_GodMes CHAR(7), IN p_Sif_Isplata INT)
BEGIN
  SELECT d.Sifra_Firma, d.Sif_Rabot, d.GodMes, d.Sif_Isplata, d.Sifra_Oe, d.Sif_Progr, d.Iznos_Neto, d.Iznos_Bruto,
         d.Dan_Osl AS Dan_OSl, p.Ime_Progr
  FROM DrIsplati d LEFT JOIN Programi p ON p.Sif_Progr = d.Sif_Progr
  WHERE d.Sifra_Firma = p_Sifra_Firma AND d.Sif_Rabot = p_Sif_Rabot AND d.GodMes = p_GodMes
    AND d.Sif_Isplata = p_Sif_Isplata
  ORDER BY d.ID;
END$$

CREATE PROCEDURE pl_ZacuvajDrIsplati (IN p_Sifra_Firma INT, IN p_Sif_Rabot INT, IN p_GodMes CHAR(7),
  IN p_Sif_Isplata INT, IN p_Sifra_Oe VARCHAR(10), IN p_Sif_Progr VARCHAR(11), IN p_Iznos_Bruto DECIMAL(18,2),
  IN p_Iznos_Neto DECIMAL(18,2), IN p_Dan_Osl DECIMAL(18,2))
BEGIN
  INSERT INTO DrIsplati (Sifra_Firma, Sif_Rabot, GodMes, Sif_Isplata, Sifra_Oe, Sif_Progr, Iznos_Bruto, Iznos_Neto,
    Dan_Osl)
  VALUES (p_Sifra_Firma, p_Sif_Rabot, p_GodMes, p_Sif_Isplata, NULLIF(p_Sifra_Oe, ''), NULLIF(p_Sif_Progr, ''),
    p_Iznos_Bruto, p_Iznos_Neto, p_Dan_Osl);
END$$

CREATE PROCEDURE pl_IzmeniDrIsplati (IN p_Sifra_Firma INT, IN p_Sif_Rabot INT, IN p_GodMes CHAR(7),
  IN p_Sif_Isplata INT, IN p_Sifra_Oe VARCHAR(10), IN p_Sif_Progr VARCHAR(11), IN p_Iznos_Bruto DECIMAL(18,2),
  IN p_Iznos_Neto DECIMAL(18,2), IN p_Dan_Osl DECIMAL(18,2))
BEGIN
  UPDATE DrIsplati SET Sifra_Oe = NULLIF(p_Sifra_Oe, ''), Sif_Progr = NULLIF(p_Sif_Progr, ''),
    Iznos_Bruto = p_Iznos_Bruto, Iznos_Neto = p_Iznos_Neto, Dan_Osl = p_Dan_Osl
  WHERE Sifra_Firma = p_Sifra_Firma AND Sif_Rabot = p_Sif_Rabot AND GodMes = p_GodMes AND Sif_Isplata = p_Sif_Isplata;
END$$

CREATE PROCEDURE pl_BrisiDrIsplati (IN p_Sif_Rabot INT, IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_Sif_Isplata INT)
BEGIN
  DELETE FROM DrIsplati WHERE Sifra_Firma = p_Sifra_Firma AND Sif_Rabot = p_Sif_Rabot AND GodMes = p_GodMes
    AND Sif_Isplata = p_Sif_Isplata;
END$$

CREATE PROCEDURE pl_PodigniDrIsplatiDat (IN p_Sifra_Firma INT, IN p_Sif_Rabot INT, IN p_GodMes CHAR(7),
  IN p_Sif_Isplata INT)
BEGIN
  SELECT d.Sifra_Firma, d.Sif_Rabot, d.GodMes, d.Sif_Isplata, d.Sifra_Oe, d.Datum, d.Dan_Osl, d.Iznos_Bruto,
         d.Iznos_Neto, d.Izn_PD, d.Sif_Progr, p.Ime_Progr, d.Sifra_Prj, j.ImePrj, d.Opis, d.PoleN
  FROM DrIsplati d
  LEFT JOIN Programi p ON p.Sif_Progr = d.Sif_Progr
  LEFT JOIN glsProekti j ON j.Sifra_Prj = d.Sifra_Prj
  WHERE d.Sifra_Firma = p_Sifra_Firma AND d.Sif_Rabot = p_Sif_Rabot AND d.GodMes = p_GodMes
    AND d.Sif_Isplata = p_Sif_Isplata
  ORDER BY d.Datum, d.ID;
END$$

CREATE PROCEDURE pl_ZacuvajDrIsplatiDat (IN p_Datum DATETIME, IN p_Sifra_Oe VARCHAR(10), IN p_Sif_Progr VARCHAR(11),
  IN p_Sifra_Prj VARCHAR(20), IN p_Dan_Osl DECIMAL(18,2), IN p_Iznos_Bruto DECIMAL(18,2),
  IN p_Iznos_Neto DECIMAL(18,2), IN p_Izn_Pd DECIMAL(18,2), IN p_Opis VARCHAR(255), IN p_PoleN VARCHAR(20),
  IN p_Sifra_Firma INT, IN p_Sif_Rabot INT, IN p_GodMes CHAR(7), IN p_Sif_Isplata INT)
BEGIN
  INSERT INTO DrIsplati (Sifra_Firma, Sif_Rabot, GodMes, Sif_Isplata, Datum, Sifra_Oe, Sif_Progr, Sifra_Prj, Dan_Osl,
    Iznos_Bruto, Iznos_Neto, Izn_PD, Opis, PoleN)
  VALUES (p_Sifra_Firma, p_Sif_Rabot, p_GodMes, p_Sif_Isplata, p_Datum, NULLIF(p_Sifra_Oe, ''),
    NULLIF(p_Sif_Progr, ''), NULLIF(p_Sifra_Prj, ''), p_Dan_Osl, p_Iznos_Bruto, p_Iznos_Neto, p_Izn_Pd, p_Opis,
    p_PoleN);
END$$

-- One payment for every working employee of the company or unit (only those marked present this
-- month when asked), replacing an employee's payment of that kind on that date. With
-- p_PrevzDogBruto = 'D' the gross is the employee's contract gross; pl_PresmDrIsplati then
-- works out tax and net.
CREATE PROCEDURE pl_VnDrIsplatiSiteRab (IN p_Sifra_Firma INT, IN p_Sifra_Oe INT, IN p_GodMes CHAR(7),
  IN p_Datum DATETIME, IN p_Sif_Isplata INT, IN p_Dan_Osl DECIMAL(18,2), IN p_Iznos_Neto DECIMAL(18,2),
  IN p_Izn_PD DECIMAL(18,2), IN p_Iznos_Bruto DECIMAL(18,2), IN p_PrisutenTekMesec CHAR(1),
  IN p_PrevzDogBruto CHAR(1))
BEGIN
  DROP TEMPORARY TABLE IF EXISTS tmpRab;
  CREATE TEMPORARY TABLE tmpRab AS
    SELECT r.Sifra_Rab, r.Sifra_Oe, r.Sif_Progr, r.Dog_brutoplata FROM Rabotnik r
    WHERE r.Sifra_Firma = p_Sifra_Firma AND (p_Sifra_Oe IS NULL OR r.Sifra_Oe = p_Sifra_Oe)
      AND (IFNULL(p_PrisutenTekMesec, 'N') <> 'D' OR r.Prisuten_TekMesec = 'D')
      AND RabVoMesec(r.Sifra_Rab, p_GodMes, 'N') = 1;
  DELETE d FROM DrIsplati d JOIN tmpRab t ON t.Sifra_Rab = d.Sif_Rabot
  WHERE d.Sifra_Firma = p_Sifra_Firma AND d.GodMes = p_GodMes AND d.Sif_Isplata = p_Sif_Isplata
    AND d.Datum <=> p_Datum;
  INSERT INTO DrIsplati (Sifra_Firma, Sif_Rabot, GodMes, Sif_Isplata, Datum, Sifra_Oe, Sif_Progr, Dan_Osl,
    Iznos_Bruto, Iznos_Neto, Izn_PD)
  SELECT p_Sifra_Firma, t.Sifra_Rab, p_GodMes, p_Sif_Isplata, p_Datum, t.Sifra_Oe, t.Sif_Progr, p_Dan_Osl,
         IF(p_PrevzDogBruto = 'D', t.Dog_brutoplata, p_Iznos_Bruto), IF(p_PrevzDogBruto = 'D', NULL, p_Iznos_Neto),
         IF(p_PrevzDogBruto = 'D', NULL, p_Izn_PD)
  FROM tmpRab t;
  DROP TEMPORARY TABLE tmpRab;
END$$

-- The previous month's other payments of the company or unit again in this month, dated p_Datum,
-- replacing what the same employees already have of those kinds in this month.
CREATE PROCEDURE pl_VnDrIsplatiPrethMes (IN p_Sifra_Firma INT, IN p_Sifra_Oe INT, IN p_GodMes CHAR(7),
  IN p_Datum DATETIME)
BEGIN
  DECLARE v_Preth CHAR(7) DEFAULT DATE_FORMAT(PrvDenMesec(p_GodMes) - INTERVAL 1 MONTH, '%Y/%m');
  DROP TEMPORARY TABLE IF EXISTS tmpDrI;
  CREATE TEMPORARY TABLE tmpDrI AS
    SELECT d.* FROM DrIsplati d JOIN Rabotnik r ON r.Sifra_Rab = d.Sif_Rabot
    WHERE d.Sifra_Firma = p_Sifra_Firma AND d.GodMes = v_Preth AND (p_Sifra_Oe IS NULL OR r.Sifra_Oe = p_Sifra_Oe);
  DELETE d FROM DrIsplati d
  WHERE d.Sifra_Firma = p_Sifra_Firma AND d.GodMes = p_GodMes
    AND EXISTS (SELECT 1 FROM tmpDrI t WHERE t.Sif_Rabot = d.Sif_Rabot AND t.Sif_Isplata = d.Sif_Isplata);
  INSERT INTO DrIsplati (Sifra_Firma, Sif_Rabot, GodMes, Sif_Isplata, Datum, Sifra_Oe, Sif_Progr, Sifra_Prj, Dan_Osl,
    Iznos_Bruto, Odbitoci, Iznos_Neto, Izn_PD, Izn_PIO, Izn_Zdr, Izn_Vrab, Izn_DopolZdr, Opis, PoleN)
  SELECT Sifra_Firma, Sif_Rabot, p_GodMes, Sif_Isplata, IFNULL(p_Datum, Datum), Sifra_Oe, Sif_Progr, Sifra_Prj,
         Dan_Osl, Iznos_Bruto, Odbitoci, Iznos_Neto, Izn_PD, Izn_PIO, Izn_Zdr, Izn_Vrab, Izn_DopolZdr, Opis, PoleN
  FROM tmpDrI ORDER BY ID;
  DROP TEMPORARY TABLE tmpDrI;
END$$

-- Tax and net (or gross) of other payments: the personal tax is the month's PD1 rate (PodMes,
-- else KonfPL) of the gross less the relief (Dan_Osl). A payment entered only as net is grossed
-- up so that the net stays as entered.
CREATE PROCEDURE pl_PresmDrIsplati (IN p_Sifra_Firma INT, IN p_GodMes CHAR(7), IN p_Sif_Isplata INT,
  IN p_Datum DATETIME, IN p_Sifra_Rab INT)
BEGIN
  DECLARE v_PD DECIMAL(9,4);
  SELECT IFNULL(IF(m.GodMes IS NULL, k.Proc_PD1, m.Proc_PD1), 0) INTO v_PD
    FROM (SELECT 1) x
    LEFT JOIN PodMes m ON m.Sifra_Firma = p_Sifra_Firma AND m.GodMes = p_GodMes
    LEFT JOIN KonfPL k ON 1 = 1 LIMIT 1;
  UPDATE DrIsplati SET
    Izn_PD = IF(IFNULL(Iznos_Bruto, 0) = 0, ROUND((IFNULL(Iznos_Neto, 0) - IFNULL(Dan_Osl, 0)) * v_PD / (100 - v_PD)),
                ROUND((Iznos_Bruto - IFNULL(Dan_Osl, 0)) * v_PD / 100)),
    Iznos_Bruto = IF(IFNULL(Iznos_Bruto, 0) = 0, IFNULL(Iznos_Neto, 0) + Izn_PD, Iznos_Bruto),
    Iznos_Neto = Iznos_Bruto - Izn_PD
  WHERE Sifra_Firma = p_Sifra_Firma AND GodMes = p_GodMes AND Sif_Isplata = p_Sif_Isplata
    AND (p_Datum IS NULL OR Datum = p_Datum) AND (p_Sifra_Rab IS NULL OR Sif_Rabot = p_Sifra_Rab);
END$$

-- ---------------------------------------------------------------- one-off deductions (BazaVnDrZadrski)
CREATE PROCEDURE pl_PodigniDrZadrski (IN p_Sifra_Firma INT, IN p_Sif_Rabot INT, IN p_GodMes CHAR(7))
BEGIN
  SELECT d.Sifra_Firma, d.Sif_Rabot, d.GodMes, d.Sifra_Oe, d.Sif_Zadr, z.Ime_Zadr, d.Sif_Primatel,
         k.ImeKup, d.Dogovor, d.Iznos
  FROM DrZadrski d
  JOIN Zadrski z ON z.Sif_Zadr = d.Sif_Zadr
  LEFT JOIN Komint k ON k.Sifra_Kup = d.Sif_Primatel
  WHERE d.Sifra_Firma = p_Sifra_Firma AND d.Sif_Rabot = p_Sif_Rabot AND d.GodMes = p_GodMes
  ORDER BY d.ID;
END$$

CREATE PROCEDURE pl_ZacuvajDrZadrski (IN p_Sif_Zadr INT, IN p_Sifra_Oe VARCHAR(10), IN p_Sif_Primatel VARCHAR(10),
  IN p_Dogovor VARCHAR(30), IN p_Iznos DECIMAL(18,2), IN p_Sifra_Firma INT, IN p_Sif_Rabot INT, IN p_GodMes CHAR(7))
BEGIN
  INSERT INTO DrZadrski (Sifra_Firma, Sif_Rabot, GodMes, Sif_Zadr, Sifra_Oe, Sif_Primatel, Dogovor, Iznos)
  VALUES (p_Sifra_Firma, p_Sif_Rabot, p_GodMes, p_Sif_Zadr, NULLIF(p_Sifra_Oe, ''), NULLIF(p_Sif_Primatel, ''),
    p_Dogovor, p_Iznos);
END$$

CREATE PROCEDURE pl_BrisiDrZadrski (IN p_Sifra_Firma INT, IN p_Sif_Rabot INT, IN p_GodMes CHAR(7))
BEGIN
  DELETE FROM DrZadrski WHERE Sifra_Firma = p_Sifra_Firma AND Sif_Rabot = p_Sif_Rabot AND GodMes = p_GodMes;
END$$

-- ---------------------------------------------------------------- programme split (BazaVnProgr)
CREATE PROCEDURE pl_PodigniProgramiRasp (IN p_Sif_Rabot INT, IN p_Sif_Zarab INT)
BEGIN
  SELECT g.Sif_Rabot, g.Sif_Zarab, g.Sif_Progr, p.Ime_Progr, g.Sifra_Prj, j.ImePrj, g.Procent, g.PoleN
  FROM ProgramiRasp g
  LEFT JOIN Programi p ON p.Sif_Progr = g.Sif_Progr
  LEFT JOIN glsProekti j ON j.Sifra_Prj = g.Sifra_Prj
  WHERE g.Sif_Rabot = p_Sif_Rabot AND g.Sif_Zarab = p_Sif_Zarab
  ORDER BY g.ID;
END$$

CREATE PROCEDURE pl_ZacuvajProgramiRasp (IN p_Sif_Progr VARCHAR(11), IN p_Sifra_Prj VARCHAR(20),
  IN p_Procent DECIMAL(9,4), IN p_PoleN VARCHAR(20), IN p_Sif_Rabot INT, IN p_Sif_Zarab INT)
BEGIN
  INSERT INTO ProgramiRasp (Sif_Rabot, Sif_Zarab, Sif_Progr, Sifra_Prj, Procent, PoleN)
  VALUES (p_Sif_Rabot, p_Sif_Zarab, NULLIF(p_Sif_Progr, ''), NULLIF(p_Sifra_Prj, ''), p_Procent, p_PoleN);
END$$

CREATE PROCEDURE pl_BrisiProgramiRasp (IN p_Sif_Rabot INT, IN p_Sif_Zarab INT)
BEGIN
  DELETE FROM ProgramiRasp WHERE Sif_Rabot = p_Sif_Rabot AND Sif_Zarab = p_Sif_Zarab;
END$$

DELIMITER ;
