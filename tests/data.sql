-- Bills, tests and patients for the tests (hospital H1, lab L1). Dates are fixed: tests give the date range.
DELETE FROM testresult; DELETE FROM billmast; DELETE FROM PATIENT; DELETE FROM labtests; DELETE FROM labtestgroups;
DELETE FROM doctors; DELETE FROM insurances; DELETE FROM companies; DELETE FROM rights; DELETE FROM users;
DELETE FROM multihospital; DELETE FROM laboutlet; DELETE FROM labsettings; DELETE FROM hospital;
INSERT INTO hospital VALUES ('H1', 'Main Hospital');
INSERT INTO laboutlet VALUES ('L1', 'Main Lab', 'H1'), ('L2', 'Branch Lab', 'H1');
INSERT INTO multihospital VALUES ('H1', 'Main Hospital', 'MAIN', 'L1'), ('H2', 'Branch Clinic', 'BR', 'L2');
INSERT INTO labsettings VALUES ('H1', 7, 'Y');
INSERT INTO users VALUES ('U1', 'Admin'), ('U2', 'Tech Tom');
INSERT INTO rights VALUES ('H1', 'U1', 'LR', 'ALLOW_TO_VIEW_HIDDEN_RESU');
INSERT INTO companies VALUES ('C1', 'ACME CORP'), ('C2', 'GLOBEX'), ('C3', 'ST. MARY''S (NORTH)');
INSERT INTO insurances VALUES ('I1', 'SAFE INSURANCE'), ('I2', 'CARE MUTUAL');
INSERT INTO doctors VALUES ('D1', 'DR JOHN SMITH'), ('D2', 'DR ANNA LEE');
INSERT INTO labtestgroups VALUES ('G1', 'BIOCHEMISTRY'), ('G2', 'HAEMATOLOGY');
INSERT INTO labtests VALUES ('T01', 'GLUCOSE FASTING', 'N', 'G1'), ('T02', 'HAEMOGLOBIN', 'N', 'G2'), ('T03', 'CBC', 'T', 'G2'), ('T09', 'LIPID', 'N', 'G1');
INSERT INTO PATIENT VALUES ('P0001', 'JOHN DOE <JR>', 'M', '1980-06-01', '5550001', 'john@example.com', 'SRV100'),
  ('P0002', 'MARY MAJOR', 'F', '1990-01-01', '5550002', NULL, 'SRV200'),
  ('P0003', 'BAD MAIL', 'M', '1970-01-01', '5550003', 'not-an-email', NULL),
  ('P0004', 'NO TESTS', 'F', '2000-01-01', NULL, 'nt@example.com', NULL);
INSERT INTO billmast VALUES
  (1, 'H1', 'H1', 'B0001', '2026-12-05 10:00:00', 'OP', 'P0001', 'JOHN DOE', 'MAIN STREET 1', 'NORTH CITY', '5550001', 'john@example.com', 'WARD A', '12', 'D1', 'C1', 'I1', 'POL123', 'BASIC CHECK', 500),
  (2, 'H1', 'H1', 'B0002', '2026-12-10 09:30:00', 'OP', 'P0001', 'JOHN DOE', NULL, NULL, '5550001', 'john@example.com', NULL, NULL, 'D2', 'C2', 'I2', 'POL999', NULL, 300),
  (3, 'H1', 'H2', 'B0003', '2026-11-01 08:00:00', 'IP', 'P0002', 'MARY MAJOR', 'HILL ROAD', 'SOUTH TOWN', '7770002', NULL, 'WARD B', '7', 'D1', 'C2', 'I2', 'POL555', NULL, 800),
  (4, 'H1', 'H1', 'B0004', '2026-12-12 11:00:00', 'OP', 'P0003', 'BAD MAIL', 'LAKE VIEW', NULL, '5550003', 'not-an-email', NULL, NULL, 'D2', 'C1', 'I1', 'POL777', NULL, 100),
  (5, 'H1', 'H1', 'B0005', '2026-12-14 11:00:00', 'OP', 'P0004', 'NO TESTS', NULL, NULL, NULL, NULL, NULL, NULL, 'D1', NULL, NULL, NULL, NULL, 50),
  (6, 'H1', 'H1', 'B0006', '2026-12-14 12:00:00', 'OP', 'P0004', 'NO TESTS', NULL, NULL, NULL, NULL, NULL, NULL, 'D1', NULL, NULL, NULL, NULL, 50);
INSERT INTO testresult VALUES
  (1, 1, 'T01', 'T01', 'T01', 'L1', 'L1', 'N', 'Y', 'S0001', '2026-12-05 10:30:00', 'Y', '2026-12-05 11:00:00', 'U2', 'Y', '2026-12-05 12:00:00', 'Y', '2026-12-05 13:00:00', 'N', 'N', NULL, NULL, 0),
  (1, 2, 'T02', 'T02', 'T02', 'L1', 'L1', 'N', 'Y', 'S0002', '2026-12-05 10:30:00', 'Y', '2026-12-05 11:00:00', 'U2', 'Y', '2026-12-05 12:10:00', 'P', '2026-12-05 13:10:00', 'N', 'Y', 'Sent to the reference lab', NULL, 200),
  (1, 3, 'T03', 'T03', 'T03', 'L1', 'L1', 'N', 'N', NULL, NULL, 'N', NULL, NULL, 'N', NULL, 'N', NULL, 'N', 'N', NULL, 'Patient left', 0),
  (2, 1, 'T01', 'T01', 'T01', 'L1', 'L1', 'N', 'Y', 'S0003', '2026-12-10 10:00:00', 'Y', '2026-12-10 10:30:00', 'U2', 'Y', '2026-12-10 11:00:00', 'Y', '2026-12-10 12:00:00', 'Y', 'N', NULL, NULL, 300),
  (2, 2, 'T02', 'T02', 'T02', 'L1', 'L1', 'N', 'Y', 'S0004', '2026-12-10 10:00:00', 'Y', '2026-12-10 10:30:00', 'U2', 'N', NULL, 'N', NULL, 'N', 'N', NULL, NULL, 0),
  (3, 1, 'T03', 'T03', 'T03', 'L2', 'L1', 'Y', 'Y', 'S0005', '2026-11-01 09:00:00', 'Y', '2026-11-01 09:30:00', 'U2', 'Y', '2026-11-01 10:00:00', 'Y', '2026-11-01 11:00:00', 'N', 'N', NULL, NULL, 0),
  (3, 2, 'T02', 'T02', 'T02', 'L1', 'L1', 'N', 'Y', 'S0006', '2026-11-01 09:00:00', 'Y', '2026-11-01 09:30:00', 'U2', 'Y', '2026-11-01 10:00:00', 'N', NULL, 'N', 'N', NULL, NULL, 0),
  (4, 1, 'T01', 'T01', 'T01', 'L1', 'L1', 'N', 'Y', 'S0007', '2026-12-12 11:10:00', 'Y', '2026-12-12 11:20:00', 'U2', 'Y', '2026-12-12 12:00:00', 'Y', '2026-12-12 13:00:00', 'N', 'N', NULL, NULL, 0),
  (6, 1, 'T09', 'T09', 'T09', 'L9', 'L9', 'N', 'Y', 'S0008', '2026-12-14 12:10:00', 'Y', NULL, NULL, 'N', NULL, 'N', NULL, 'N', 'N', NULL, NULL, 0);
