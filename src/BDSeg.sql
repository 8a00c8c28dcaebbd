-- BDSeg, the security database: the companies (licences) of this installation and their
-- parameters. Only the columns that MineLio reads, in the order it reads them.
CREATE TABLE SegLicencias (
    SegLicencias_ClaveLicencia TEXT,
    SegLicencias_NombreFiscal TEXT,
    SegLicencias_NomCom TEXT,
    SegLicencias_Codigo TEXT
);
CREATE TABLE SegPrm (
    SegPrm_Cve TEXT,
    SegPrm_ActSft TEXT
);
