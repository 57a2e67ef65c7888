-- The portal database (SQLite); start.sh creates App_Data/Portal.db from this file when there is none.
CREATE TABLE Hospital (HospitalCode TEXT NOT NULL, CentralHospital INT NOT NULL DEFAULT 0);
CREATE TABLE MultiHospital (MH_Code TEXT PRIMARY KEY, MultiHospitalName TEXT NOT NULL, Active TEXT NOT NULL DEFAULT 'Y');
CREATE TABLE Doctor (DoCode TEXT PRIMARY KEY, DocName TEXT NOT NULL, Active TEXT NOT NULL DEFAULT 'Y');
CREATE TABLE DoctorHospital (DoCode TEXT NOT NULL, MH_Code TEXT NOT NULL);
CREATE TABLE Patient (PT_NO TEXT PRIMARY KEY, PatientName TEXT NOT NULL);
CREATE TABLE PortalPatient (PortalUserCode INTEGER NOT NULL, PT_NO TEXT NOT NULL, PPN_ACTIVE INT NOT NULL DEFAULT 1);
CREATE TABLE Consultation (VISITSLNO INTEGER PRIMARY KEY, OPN_KEY TEXT, PATIENTNO TEXT NOT NULL, DOCODE TEXT NOT NULL,
    VISITDATE DATETIME NOT NULL, OPC_MHCODE TEXT NOT NULL);

-- The installation's settings: its hospital, which is also in the group's list.
INSERT INTO Hospital VALUES ('H1', 0);
INSERT INTO MultiHospital VALUES ('H1', 'Main Hospital', 'Y');
