-- The tables that the print page reads: patients, their admissions and the admission notes.
CREATE TABLE IF NOT EXISTS Patients (
    Pt_No       varchar(20) PRIMARY KEY,
    PatientName varchar(100) NOT NULL,
    Sex         char(1) NOT NULL,
    YearAge     integer,
    MonthAge    integer,
    DayAge      integer
);

CREATE TABLE IF NOT EXISTS Admissions (
    IP_NO      varchar(20) PRIMARY KEY,
    Pt_No      varchar(20) NOT NULL REFERENCES Patients,
    AdmitDate  timestamp NOT NULL,
    BedNo      varchar(20),
    DoctorName varchar(100)
);

CREATE TABLE IF NOT EXISTS AdmissionNotes (
    Pt_No           varchar(20) NOT NULL REFERENCES Patients,
    NoteDate        timestamp NOT NULL,
    Complaints      text,
    Followup        text,
    History         text,
    OPN_RESPIRATION varchar(20),
    OPN_PULSE       varchar(20),
    OPN_SBP         varchar(20),
    OPN_DBP         varchar(20),
    OPN_TEMPRATURE  varchar(20),
    OPN_WEIGHT      varchar(20),
    GeneralExam     text,
    LocalExam       text,
    Diagnosis       text,
    ADM_ISOLATION   text,
    ADM_VITALSIGN   text,
    ADM_DIET        text,
    ADM_ACTIVITY    text,
    PLAN_TREATMENT  text,
    ADM_COST        numeric(12, 2),
    PRIMARY KEY (Pt_No, NoteDate)
);
