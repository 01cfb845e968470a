-- Peysanj database (SQLite; the build turns it into peysanj4.mdb). Column order: ID, ProjectID, then the rest.
-- SlopeNs: stability number Ns = gamma*H/c at failure for a slope of height H and angle beta (column b90 .. b15),
-- soil friction angle fi, backslope angle alpha. Method: Culmann's planar wedge through the toe, Ns = minimum over
-- failure-plane angles = 4 sin(beta) cos(fi) / (1 - cos(beta - fi)). The wedge's weight and plane length both grow
-- with the backslope in the same ratio, so for alpha <= fi the planar wedge gives the same Ns for every alpha.
-- -1 marks beta <= fi (no value).
CREATE TABLE PLTproj (ID INTEGER PRIMARY KEY, ProjectID INTEGER, Title TEXT, Client TEXT, Location TEXT, Code TEXT,
  Remarks TEXT, Units INTEGER, chkBy TEXT, calcBy TEXT, Depth REAL, Diameter REAL, Cond INTEGER, GaugeFactor REAL,
  PartsString TEXT, Ks REAL DEFAULT 0, KsModified REAL DEFAULT 0);
CREATE TABLE PLTdetail (ID INTEGER PRIMARY KEY, ProjectID INTEGER, P REAL, S1 REAL, S2 REAL, S3 REAL);
CREATE TABLE PMTproj (ID INTEGER PRIMARY KEY, ProjectID INTEGER, Title TEXT, Client TEXT, Location TEXT, Code TEXT,
  Remarks TEXT, Units INTEGER, chkBy TEXT, calcBy TEXT, ProbeType INTEGER, ProbeV0 REAL, Depth REAL, SoilMu REAL,
  Points INTEGER, GWL REAL);
CREATE TABLE PMTdetail (ID INTEGER PRIMARY KEY, ProjectID INTEGER, P REAL, V REAL);
CREATE TABLE PMTcalibr (ID INTEGER PRIMARY KEY, ProjectID INTEGER, P REAL, V REAL);
-- Probe volume V0 = pi D^2 L / 4 with a 210 mm measuring cell (cm3), D in mm.
CREATE TABLE PMTprobes (ID INTEGER PRIMARY KEY, Name TEXT, V0 REAL, D REAL);
INSERT INTO PMTprobes (Name, V0, D) VALUES ('AX 44 mm', 319.3, 44), ('BX 58 mm', 554.8, 58), ('NX 74 mm', 903.2, 74);
CREATE TABLE Liquefaction (ID INTEGER PRIMARY KEY, ProjectID INTEGER, ProjectTitle TEXT, Client TEXT, Address TEXT,
  JobCode TEXT, CheckedBy TEXT, CalculatedBy TEXT, Remarks TEXT, GWL REAL, PGA REAL, MinSF REAL, Method INTEGER,
  M REAL, MSF_cor INTEGER, inpType INTEGER, FreeFaceStat INTEGER, DispParam REAL);
CREATE TABLE LiquefactionDetails (ID INTEGER PRIMARY KEY, ProjectID INTEGER, ID1 REAL, ID2 REAL, detailCode REAL,
  Z REAL, N_60 REAL);
CREATE TABLE LiquefactionCorr (ID INTEGER PRIMARY KEY, ProjectID INTEGER, Z_N1_N2 REAL, Z_corr_factor REAL);
CREATE TABLE LEQUIproj (ID INTEGER PRIMARY KEY, ProjectID INTEGER, Title TEXT, Client TEXT, Location TEXT, Code TEXT,
  Remarks TEXT, Units INTEGER);
CREATE TABLE SlopeNs (ID INTEGER PRIMARY KEY, fi INTEGER, alpha INTEGER, b90 REAL, b85 REAL, b80 REAL, b75 REAL,
  b70 REAL, b65 REAL, b60 REAL, b55 REAL, b50 REAL, b45 REAL, b40 REAL, b35 REAL, b30 REAL, b25 REAL, b20 REAL, b15 REAL);
INSERT INTO SlopeNs VALUES(NULL,0,0,4,4.37,4.77,5.21,5.71,6.28,6.93,7.68,8.58,9.66,10.99,12.69,14.93,18.04,22.69,30.38);
INSERT INTO SlopeNs VALUES(NULL,5,0,4.37,4.8,5.29,5.85,6.49,7.22,8.09,9.14,10.42,12.04,14.16,17.06,21.27,27.92,40,67.89);
INSERT INTO SlopeNs VALUES(NULL,10,0,4.77,5.29,5.9,6.59,7.4,8.37,9.55,11.02,12.9,15.4,18.9,24.12,32.66,48.86,88.68,267.93);
INSERT INTO SlopeNs VALUES(NULL,15,0,5.21,5.85,6.59,7.46,8.51,9.8,11.42,13.53,16.37,20.39,26.51,36.75,56.7,107.48,347.27,-1);
INSERT INTO SlopeNs VALUES(NULL,20,0,5.71,6.49,7.4,8.51,9.89,11.63,13.91,17.03,21.49,28.37,40.06,63.27,123.71,417.45,-1,-1);
INSERT INTO SlopeNs VALUES(NULL,25,0,6.28,7.22,8.37,9.8,11.63,14.04,17.36,22.17,29.64,42.51,68.39,136.87,476.34,-1,-1,-1);
INSERT INTO SlopeNs VALUES(NULL,30,0,6.93,8.09,9.55,11.42,13.91,17.36,22.39,30.29,44,71.89,146.57,522.15,-1,-1,-1,-1);
INSERT INTO SlopeNs VALUES(NULL,35,0,7.68,9.14,11.02,13.53,17.03,22.17,30.29,44.51,73.66,152.51,553.48,-1,-1,-1,-1,-1);
INSERT INTO SlopeNs VALUES(NULL,40,0,8.58,10.42,12.9,16.37,21.49,29.64,44,73.66,154.51,569.39,-1,-1,-1,-1,-1,-1);
INSERT INTO SlopeNs VALUES(NULL,45,0,9.66,12.04,15.4,20.39,28.37,42.51,71.89,152.51,569.39,-1,-1,-1,-1,-1,-1,-1);
-- Rows for backslope alpha = 5 .. fi (step 5) repeat the alpha = 0 row of their fi.
WITH RECURSIVE a(alpha) AS (SELECT 5 UNION ALL SELECT alpha + 5 FROM a WHERE alpha < 45)
INSERT INTO SlopeNs (fi, alpha, b90, b85, b80, b75, b70, b65, b60, b55, b50, b45, b40, b35, b30, b25, b20, b15)
  SELECT s.fi, a.alpha, b90, b85, b80, b75, b70, b65, b60, b55, b50, b45, b40, b35, b30, b25, b20, b15
  FROM SlopeNs s JOIN a ON a.alpha <= s.fi ORDER BY s.fi, a.alpha;

-- Allowable and Soil (frmAllowable); inputs are kept in the display units of the project's Units
CREATE TABLE Allowable (
  ID INTEGER PRIMARY KEY,
  ProjectID INTEGER,
  Title TEXT,
  Client TEXT,
  Location TEXT,
  Code TEXT,
  Remarks TEXT,
  Units INTEGER,
  calcBy TEXT, chkBy TEXT, Df REAL, GWL REAL, SF REAL, AllowSettl REAL, V REAL, MB REAL, ML REAL, HB REAL,
  Eta REAL, Beta REAL, ErEs REAL, Rigidity REAL, GammaAbove REAL, ABcons REAL, IsCircle INTEGER
);
CREATE TABLE Soil (
  ID INTEGER PRIMARY KEY,
  ProjectID INTEGER,
  Description TEXT, Z1 REAL, Z2 REAL, Density REAL, C REAL, Fi REAL, Su REAL, Es REAL, Mu REAL, Cc REAL, Cs REAL,
  Pc REAL, e REAL, PreConsolidated INTEGER
);
