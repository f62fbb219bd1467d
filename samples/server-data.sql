-- The data of the sample server's CLINIC.DB (schema of 002_PelteBex/src/Database/CLINIC.sql).
INSERT INTO M_COMPANY (CLINIC_CODE) VALUES ('KA1');
INSERT INTO S_CONTROL_HELP (RECORD_IDX, HELP_TEXT) VALUES (1, 'Patient registration');
INSERT INTO S_CONTROL_HELP (RECORD_IDX, HELP_TEXT) VALUES (2, 'Appointments');
COMMIT;
