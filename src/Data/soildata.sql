-- Factor tables that ClassCalc.vb queries. The build turns this file into Data/soildata.db3
-- (sqlite3 Data/soildata.db3 < soildata.sql).
-- C factors: USDA Agriculture Handbook 537 (Wischmeier & Smith, 1978).

-- R for Alberta by legal description. Sample rows only, not measured values.
CREATE TABLE RValuesAB (TWP INTEGER, RGE INTEGER, Meridian TEXT, RValue REAL, RSValue REAL);
INSERT INTO RValuesAB VALUES
  (1, 1, 'W4', 520.3, 87.6),
  (1, 2, 'W4', 512.8, 85.1),
  (45, 20, 'W4', 390.4, 141.2),
  (50, 5, 'W5', 445.0, 118.9),
  (80, 10, 'W6', 301.7, 160.3);

-- Mulch on construction slopes: rate in US tons/acre, length limit in feet and meters.
CREATE TABLE CValuesMulch (MulchType TEXT, MulchRate REAL, LandSlope TEXT, CValue REAL,
  LengthLimitFt, LengthLimitM);
INSERT INTO CValuesMulch VALUES ('none', 0, 'all', 1.0, '-', '-');
CREATE TEMP TABLE MulchFt (MulchType TEXT, MulchRate REAL, LandSlope TEXT, CValue REAL, Ft INTEGER);
INSERT INTO MulchFt VALUES
  ('straw', 1, '1-5', 0.20, 200), ('straw', 1, '6-10', 0.20, 100),
  ('straw', 1.5, '1-5', 0.12, 300), ('straw', 1.5, '6-10', 0.12, 150),
  ('straw', 2, '1-5', 0.06, 400), ('straw', 2, '6-10', 0.06, 200),
  ('straw', 2, '11-15', 0.07, 150), ('straw', 2, '16-20', 0.11, 100),
  ('straw', 2, '21-25', 0.14, 75), ('straw', 2, '26-33', 0.17, 50),
  ('straw', 2, '34-50', 0.20, 35),
  ('stone', 135, '<16', 0.05, 200), ('stone', 135, '16-20', 0.05, 150),
  ('stone', 135, '21-33', 0.05, 100), ('stone', 135, '34-50', 0.05, 75),
  ('stone', 240, '<21', 0.02, 300), ('stone', 240, '21-33', 0.02, 200),
  ('stone', 240, '34-50', 0.02, 150),
  ('chips', 7, '<16', 0.08, 75), ('chips', 7, '16-20', 0.08, 50),
  ('chips', 12, '<16', 0.05, 150), ('chips', 12, '16-20', 0.05, 100),
  ('chips', 12, '21-33', 0.05, 75),
  ('chips', 25, '<16', 0.02, 200), ('chips', 25, '16-20', 0.02, 150),
  ('chips', 25, '21-33', 0.02, 100), ('chips', 25, '34-50', 0.02, 75);
INSERT INTO CValuesMulch
  SELECT MulchType, MulchRate, LandSlope, CValue, Ft, CAST(round(Ft * 0.3048) AS INTEGER) FROM MulchFt;

-- Permanent pasture, range and idle land. Columns P0 .. P95 are the percent of the soil surface
-- covered (SoilSurfacePercent).
CREATE TABLE CValuesPermPasture (CanopyType TEXT, PercentCover INTEGER, GrassType TEXT,
  SoilSurfacePercent INTEGER, CValue REAL);
CREATE TEMP TABLE PastureGrid (CanopyType TEXT, PercentCover INTEGER, GrassType TEXT,
  P0 REAL, P20 REAL, P40 REAL, P60 REAL, P80 REAL, P95 REAL);
INSERT INTO PastureGrid VALUES
  ('NC', 0, 'G', 0.45, 0.20, 0.10, 0.042, 0.013, 0.003),
  ('NC', 0, 'W', 0.45, 0.24, 0.15, 0.090, 0.043, 0.011),
  ('20inch', 25, 'G', 0.36, 0.17, 0.09, 0.038, 0.012, 0.003),
  ('20inch', 25, 'W', 0.36, 0.20, 0.13, 0.082, 0.041, 0.011),
  ('20inch', 50, 'G', 0.26, 0.13, 0.07, 0.035, 0.012, 0.003),
  ('20inch', 50, 'W', 0.26, 0.16, 0.11, 0.075, 0.039, 0.011),
  ('20inch', 75, 'G', 0.17, 0.10, 0.06, 0.031, 0.011, 0.003),
  ('20inch', 75, 'W', 0.17, 0.12, 0.09, 0.067, 0.038, 0.011),
  ('6ft', 25, 'G', 0.40, 0.18, 0.09, 0.040, 0.013, 0.003),
  ('6ft', 25, 'W', 0.40, 0.22, 0.14, 0.085, 0.042, 0.011),
  ('6ft', 50, 'G', 0.34, 0.16, 0.085, 0.038, 0.012, 0.003),
  ('6ft', 50, 'W', 0.34, 0.19, 0.13, 0.081, 0.041, 0.011),
  ('6ft', 75, 'G', 0.28, 0.14, 0.08, 0.036, 0.012, 0.003),
  ('6ft', 75, 'W', 0.28, 0.17, 0.12, 0.077, 0.040, 0.011),
  ('13ft', 25, 'G', 0.42, 0.19, 0.10, 0.041, 0.013, 0.003),
  ('13ft', 25, 'W', 0.42, 0.23, 0.14, 0.087, 0.042, 0.011),
  ('13ft', 50, 'G', 0.39, 0.18, 0.09, 0.040, 0.013, 0.003),
  ('13ft', 50, 'W', 0.39, 0.21, 0.14, 0.085, 0.042, 0.011),
  ('13ft', 75, 'G', 0.36, 0.17, 0.09, 0.039, 0.012, 0.003),
  ('13ft', 75, 'W', 0.36, 0.20, 0.13, 0.083, 0.041, 0.011);
INSERT INTO CValuesPermPasture
            SELECT CanopyType, PercentCover, GrassType, 0, P0 FROM PastureGrid
  UNION ALL SELECT CanopyType, PercentCover, GrassType, 20, P20 FROM PastureGrid
  UNION ALL SELECT CanopyType, PercentCover, GrassType, 40, P40 FROM PastureGrid
  UNION ALL SELECT CanopyType, PercentCover, GrassType, 60, P60 FROM PastureGrid
  UNION ALL SELECT CanopyType, PercentCover, GrassType, 80, P80 FROM PastureGrid
  UNION ALL SELECT CanopyType, PercentCover, GrassType, 95, P95 FROM PastureGrid;

-- Mechanically prepared woodland sites. Each soil condition has a value for weed cover NC, then WC.
CREATE TABLE CValuesMechPrep (SitePrep TEXT, MulchCover INTEGER, SoilCondition TEXT,
  WeedCover TEXT, CValue REAL);
CREATE TEMP TABLE MechPrepGrid (SitePrep TEXT, MulchCover INTEGER, ExcellentNC REAL, ExcellentWC REAL,
  GoodNC REAL, GoodWC REAL, FairNC REAL, FairWC REAL, PoorNC REAL, PoorWC REAL);
INSERT INTO MechPrepGrid VALUES
  ('DRB', 0, 0.52, 0.20, 0.72, 0.27, 0.85, 0.32, 0.94, 0.36),
  ('DRB', 10, 0.33, 0.15, 0.46, 0.20, 0.54, 0.24, 0.60, 0.26),
  ('DRB', 20, 0.24, 0.12, 0.34, 0.17, 0.40, 0.20, 0.44, 0.22),
  ('DRB', 40, 0.17, 0.11, 0.23, 0.14, 0.27, 0.17, 0.30, 0.19),
  ('DRB', 60, 0.11, 0.08, 0.15, 0.11, 0.18, 0.14, 0.20, 0.15),
  ('DRB', 80, 0.05, 0.04, 0.07, 0.06, 0.09, 0.08, 0.10, 0.09),
  ('Burned', 0, 0.25, 0.10, 0.26, 0.10, 0.31, 0.12, 0.45, 0.17),
  ('Burned', 10, 0.23, 0.10, 0.24, 0.10, 0.26, 0.11, 0.36, 0.16),
  ('Burned', 20, 0.19, 0.10, 0.19, 0.10, 0.21, 0.11, 0.27, 0.14),
  ('Burned', 40, 0.14, 0.09, 0.14, 0.09, 0.15, 0.09, 0.17, 0.11),
  ('Burned', 60, 0.08, 0.06, 0.09, 0.07, 0.10, 0.08, 0.11, 0.08),
  ('Burned', 80, 0.04, 0.04, 0.05, 0.04, 0.05, 0.04, 0.06, 0.05),
  ('DRMCH', 0, 0.16, 0.07, 0.17, 0.07, 0.20, 0.08, 0.29, 0.11),
  ('DRMCH', 10, 0.15, 0.07, 0.16, 0.07, 0.17, 0.08, 0.23, 0.10),
  ('DRMCH', 20, 0.12, 0.06, 0.12, 0.06, 0.14, 0.07, 0.18, 0.09),
  ('DRMCH', 40, 0.09, 0.06, 0.09, 0.06, 0.10, 0.06, 0.11, 0.07),
  ('DRMCH', 60, 0.06, 0.05, 0.06, 0.05, 0.07, 0.05, 0.07, 0.05),
  ('DRMCH', 80, 0.03, 0.03, 0.03, 0.03, 0.03, 0.03, 0.04, 0.04);
INSERT INTO CValuesMechPrep
            SELECT SitePrep, MulchCover, 'Excellent', 'NC', ExcellentNC FROM MechPrepGrid
  UNION ALL SELECT SitePrep, MulchCover, 'Excellent', 'WC', ExcellentWC FROM MechPrepGrid
  UNION ALL SELECT SitePrep, MulchCover, 'Good', 'NC', GoodNC FROM MechPrepGrid
  UNION ALL SELECT SitePrep, MulchCover, 'Good', 'WC', GoodWC FROM MechPrepGrid
  UNION ALL SELECT SitePrep, MulchCover, 'Fair', 'NC', FairNC FROM MechPrepGrid
  UNION ALL SELECT SitePrep, MulchCover, 'Fair', 'WC', FairWC FROM MechPrepGrid
  UNION ALL SELECT SitePrep, MulchCover, 'Poor', 'NC', PoorNC FROM MechPrepGrid
  UNION ALL SELECT SitePrep, MulchCover, 'Poor', 'WC', PoorWC FROM MechPrepGrid;

-- Undisturbed forest land: C1 at the maximum canopy and duff, C2 at the minimum.
CREATE TABLE CValuesUndForestLand (RangeId INTEGER, CanopyMax INTEGER, CanopyMin INTEGER,
  DuffMax INTEGER, DuffMin INTEGER, C1 REAL, C2 REAL, NDigits INTEGER);
INSERT INTO CValuesUndForestLand VALUES
  (1, 100, 75, 100, 90, 0.0001, 0.001, 4),
  (2, 70, 45, 85, 75, 0.002, 0.004, 3),
  (3, 40, 20, 70, 40, 0.003, 0.009, 3);

-- RUSLE slope length exponent m for each tabled steepness (%) and rill/interrill ratio
-- 0 (low), 1 (moderate), 2 (high): m = b / (1 + b), b = beta / 2, beta, 2 * beta.
CREATE TABLE LSdataMValues (SlopeSteepness REAL, RillInterrillRatio INTEGER, MValue REAL);
WITH Steep(s) AS (VALUES (0.2), (0.5), (1), (2), (3), (4), (5), (6), (8), (10), (12), (14), (16),
                         (20), (25), (30), (40), (50), (60)),
     Beta(s, beta) AS (SELECT s, (sin(atan(s / 100.0)) / 0.0896)
                                 / (3 * pow(sin(atan(s / 100.0)), 0.8) + 0.56) FROM Steep),
     Ratio(r, f) AS (VALUES (0, 0.5), (1, 1.0), (2, 2.0))
INSERT INTO LSdataMValues
  SELECT s, r, round(f * beta / (1 + f * beta), 2) FROM Beta, Ratio ORDER BY s, r;

-- Segment factors of an irregular slope cut into N segments of equal length, segment j counted
-- from the top: SLF = (j^(m+1) - (j-1)^(m+1)) / N^m.
CREATE TABLE LSValuesIrregSlopes (NumOfSegments INTEGER, SegmentSeq INTEGER, MValue REAL, SLFValue REAL);
WITH Seg(n) AS (VALUES (2), (3), (4), (5)),
     Pos(j) AS (VALUES (1), (2), (3), (4), (5)),
     M(m) AS (VALUES (0.02), (0.06), (0.1), (0.15), (0.2), (0.25), (0.3), (0.35), (0.4), (0.45),
                     (0.5), (0.55), (0.6), (0.64), (0.7), (0.75), (0.8), (0.85), (0.9))
INSERT INTO LSValuesIrregSlopes
  SELECT n, j, m, round((pow(j, m + 1) - pow(j - 1, m + 1)) / pow(n, m), 3)
  FROM Seg, Pos, M WHERE j <= n ORDER BY n, j, m;
