-- BDAut, the authorisations database: licences (AutLicencias), authorised versions and policy per
-- licence, PC and module (AutAut, key = licence 6 + PC 6 + module 2), the update log written by
-- the program (AutAct) and the published versions (AutVer). Only the columns that MineLio reads,
-- by name or at the position it reads them (GetString(n)). It ships with no rows.
CREATE TABLE AutLicencias (
    AutLicencias_Cve TEXT,
    AutLicencias_Col01 TEXT,
    AutLicencias_Col02 TEXT,
    AutLicencias_Col03 TEXT,
    AutLicencias_Col04 TEXT,
    AutLicencias_Col05 TEXT,
    AutLicencias_Col06 TEXT,
    AutLicencias_Col07 TEXT,
    AutLicencias_Col08 TEXT,
    AutLicencias_Col09 TEXT,
    AutLicencias_Col10 TEXT,
    AutLicencias_Col11 TEXT,
    AutLicencias_Col12 TEXT,
    AutLicencias_Aut TEXT,
    AutLicencias_Col14 TEXT,
    AutLicencias_Col15 TEXT,
    AutLicencias_Col16 TEXT,
    AutLicencias_Col17 TEXT,
    AutLicencias_Col18 TEXT,
    AutLicencias_Col19 TEXT,
    AutLicencias_Col20 TEXT,
    AutLicencias_Col21 TEXT,
    AutLicencias_Col22 TEXT,
    AutLicencias_Col23 TEXT,
    AutLicencias_Col24 TEXT,
    AutLicencias_Col25 TEXT,
    AutLicencias_Col26 TEXT,
    AutLicencias_Col27 TEXT,
    AutLicencias_Col28 TEXT,
    AutLicencias_Col29 TEXT,
    AutLicencias_Col30 TEXT,
    AutLicencias_Col31 TEXT,
    AutLicencias_Col32 TEXT,
    AutLicencias_ActSft TEXT
);
CREATE TABLE AutAut (
    AutAut_Cve TEXT,
    AutAut_VerAut TEXT,
    AutAut_FecAut TEXT,
    AutAut_Col03 TEXT,
    AutAut_Col04 TEXT,
    AutAut_Col05 TEXT,
    AutAut_Col06 TEXT,
    AutAut_Col07 TEXT,
    AutAut_Autsp TEXT
);
CREATE TABLE AutAct (
    AutAct_Fec TEXT, AutAct_CveCli TEXT, AutAct_LicPc TEXT, AutAct_Sft TEXT, AutAct_FecPc TEXT, AutAct_FecSs TEXT,
    AutAct_Dias TEXT, AutAct_Sta TEXT, AutAct_VerPc TEXT, AutAct_VerSs TEXT, AutAct_Cve TEXT
);
CREATE TABLE AutVer (
    AutVer_Sis TEXT, AutVer_Erp TEXT, AutVer_Ver TEXT, AutVer_NomSis TEXT, AutVer_Fec TEXT, AutVer_Des TEXT
);
CREATE VIEW vwAut AS
    SELECT substr(AutAut_Cve, 1, 6) AS aLicSie, substr(AutAut_Cve, 7, 6) AS aLicPc, AutAut_Cve AS aLicCon,
           substr(AutAut_Cve, 13, 2) AS aNumSis, '' AS aNomSis, '' AS aDesSis,
           AutAut_VerAut AS aVerAut, AutAut_FecAut AS aFecAut, AutAut_Autsp AS aAutsp
    FROM AutAut;
CREATE VIEW vwVer AS
    SELECT AutVer_Erp AS aErp, AutVer_Ver AS aVer, AutVer_NomSis AS aNomSis, AutVer_Fec AS aFec,
           AutVer_Des AS aDes, AutVer_Sis AS aSis
    FROM AutVer;
