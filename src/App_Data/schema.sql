-- The tables that the room booking search reads (IPAdmissionBLL.IPSearchRoomBooking).
-- PT_NO holds a patient number; numbers are zero-padded to PatientBLL.PatientNumberLength digits.
CREATE TABLE IF NOT EXISTS PATIENT (
    PT_NO varchar(20) PRIMARY KEY,
    SAC_ALIAS varchar(10) NOT NULL,  -- salutation: Mr, Mrs, ...
    PTC_PTNAME varchar(100) NOT NULL
);
CREATE TABLE IF NOT EXISTS DOCTOR (
    DOC_CODE varchar(10) PRIMARY KEY,
    DOC_NAME varchar(100) NOT NULL
);
CREATE TABLE IF NOT EXISTS ROOMTYPE (
    RTC_CODE varchar(10) PRIMARY KEY,
    RTC_DESC varchar(100) NOT NULL
);
CREATE TABLE IF NOT EXISTS IPADMISS (
    IP_SLNO serial PRIMARY KEY,
    HO_CODE varchar(10) NOT NULL,  -- the hospital
    PT_NO varchar(20) NOT NULL REFERENCES PATIENT,
    IP_NO varchar(20),              -- the IP number, once admitted
    IPD_BOOKED date NOT NULL,       -- the day the room was booked
    IPD_BOOKEDFOR date NOT NULL,    -- the day it is booked for
    DOC_CODE varchar(10) NOT NULL REFERENCES DOCTOR,
    RTC_CODE varchar(10) NOT NULL REFERENCES ROOMTYPE,
    IPC_STATUS char(1) NOT NULL,    -- B booked, C cancelled
    IPC_OCCUPBY char(1) NOT NULL    -- P patient, B bystander
);
