-- Schema of the clinic database CLINIC.DB, as far as the server updater reads it: the clinic code
-- (M_COMPANY) that replaces <CLINICCODE> in a patch's SQL, and the system table S_CONTROL_HELP whose
-- new rows an update copies from the seed database. FILE.DB, the file database that an update backs up,
-- is created empty.
CREATE TABLE M_COMPANY (
    CLINIC_CODE VARCHAR(10) NOT NULL
);
CREATE TABLE S_CONTROL_HELP (
    RECORD_IDX INTEGER NOT NULL PRIMARY KEY,
    HELP_TEXT VARCHAR(200)
);
COMMIT;
