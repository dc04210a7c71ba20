-- Tables read by PAssessmentBLL.GetFinalAssessmentOfInPatients.
CREATE TABLE IF NOT EXISTS PATIENT (
    PT_NO        varchar(20) PRIMARY KEY,
    PTC_PTNAME   varchar(100)
);

CREATE TABLE IF NOT EXISTS ROOMCATEGORY (
    RC_NO        varchar(20) PRIMARY KEY,
    RCC_DESC     varchar(100)
);

-- One row per admission; IPD_DISCHDATE stays empty while the patient is in.
CREATE TABLE IF NOT EXISTS INPATIENT (
    IP_NO         varchar(20) PRIMARY KEY,
    PT_NO         varchar(20) REFERENCES PATIENT,
    IPC_HOCODE    varchar(20),
    IPD_ADMDATE   date,
    IPD_DISCHDATE date
);

-- An admission may have several assessments; the latest is the final one.
CREATE TABLE IF NOT EXISTS PASSESSMENT (
    PAN_CODE              integer PRIMARY KEY,
    IP_NO                 varchar(20) REFERENCES INPATIENT,
    PAD_ASMTDATE          date,
    PAC_ASSESSMENTPENDING char(1),
    PAN_PNROOMDAYS        integer,
    PAC_PAYCASH           char(1),
    PAN_APPROVALDAY       integer,
    RC_NO                 varchar(20) REFERENCES ROOMCATEGORY
);
