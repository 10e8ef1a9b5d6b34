-- The insurance module's tables for the procedure request screen. Days are stored as text
-- 'yyyy-MM-dd' (a time may follow).
CREATE TABLE Patient (
    PT_NO        TEXT PRIMARY KEY,      -- as PatientNumberConvert writes it, e.g. 0000001234
    PTC_PTNAME   TEXT NOT NULL,
    GENDER       TEXT NOT NULL,         -- M or F
    PTN_YEARAGE  INTEGER,
    PTN_MONTHAGE INTEGER,
    PTN_DAYAGE   INTEGER,
    PTC_MOBILE   TEXT
);

CREATE TABLE Doctor (
    DO_CODE  TEXT PRIMARY KEY,
    DOC_NAME TEXT NOT NULL
);

-- An insurance that covers visits: its company, third-party administrator and policy.
CREATE TABLE Insurance (
    INC_SLNO INTEGER PRIMARY KEY,
    INC_DESC TEXT NOT NULL,
    TPA_NAME TEXT,
    POC_NAME TEXT
);

-- An OP visit, or an IP admission (VSC_SLNO is then the IP number).
CREATE TABLE Visit (
    VSC_SLNO   TEXT PRIMARY KEY,
    PT_NO      TEXT NOT NULL REFERENCES Patient (PT_NO),
    VISIT_TYPE TEXT NOT NULL CHECK (VISIT_TYPE IN ('OP', 'IP')),
    VSD_DATE   TEXT NOT NULL,
    DO_CODE    TEXT NOT NULL REFERENCES Doctor (DO_CODE),
    STATUS     TEXT NOT NULL,           -- 'Visited' once the patient has been seen
    INC_SLNO   INTEGER REFERENCES Insurance (INC_SLNO)
);

CREATE TABLE ProcedureRequest (
    PRQ_SLNO INTEGER PRIMARY KEY,
    VSC_SLNO TEXT NOT NULL REFERENCES Visit (VSC_SLNO),
    PRQ_DATE TEXT NOT NULL,
    STATUS   TEXT NOT NULL
);
