-- The system rows of version 1.1.0, in the seed database Server/Database/CLINIC.DB (schema of
-- 002_PelteBex/src/Database/CLINIC.sql): rows 1 and 2 are on every server already, 3 and 4 are new.
INSERT INTO S_CONTROL_HELP (RECORD_IDX, HELP_TEXT) VALUES (1, 'Patient registration');
INSERT INTO S_CONTROL_HELP (RECORD_IDX, HELP_TEXT) VALUES (2, 'Appointments');
INSERT INTO S_CONTROL_HELP (RECORD_IDX, HELP_TEXT) VALUES (3, 'Prescriptions');
INSERT INTO S_CONTROL_HELP (RECORD_IDX, HELP_TEXT) VALUES (4, 'Billing');
COMMIT;
