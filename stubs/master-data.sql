-- Stand-in: master rows that the hospital system's other modules keep (hospitals, outlets,
-- OP counters, patient types, bleeding types and the settings row). Only `site.sh start` loads it.
INSERT INTO hospital VALUES ('H001', 'Jalvoria Central Hospital'), ('H002', 'Riverside Clinic'), ('H003', 'Hillview Hospital')
    ON CONFLICT DO NOTHING;
INSERT INTO outlet VALUES ('OU01', 'Blood Bank Counter', 'H001'), ('OU02', 'Main Billing Counter', 'H001'), ('OU03', 'Emergency Counter', 'H001')
    ON CONFLICT DO NOTHING;
INSERT INTO op_counter VALUES ('CN01', 'OP Counter 1', 'H001'), ('CN02', 'OP Counter 2', 'H001')
    ON CONFLICT DO NOTHING;
INSERT INTO patient_type VALUES ('PT01', 'General'), ('PT02', 'Insurance')
    ON CONFLICT DO NOTHING;
INSERT INTO bleeding_type VALUES ('BT01', 'Whole Blood'), ('BT02', 'Apheresis')
    ON CONFLICT DO NOTHING;
INSERT INTO hospital_settings VALUES (1, TRUE)
    ON CONFLICT DO NOTHING;
