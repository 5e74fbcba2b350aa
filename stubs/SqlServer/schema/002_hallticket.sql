-- Part 002 hall tickets: registrations with their test, the test centres (proctored or not) and the
-- programmes, read by sp_Check_ProctoredTestCentre and sp_Get_HallTicketData. One seed registration
-- on each path: insta (programme 1109 at centre 947), proctored (centre 5001), centre (centre 123).
CREATE TABLE ht_registration (
  RegNo TEXT PRIMARY KEY,
  StudentName TEXT,
  ProgCode TEXT,
  TestCentre TEXT,
  TestDate TEXT
);
CREATE TABLE ht_testcentre (
  TC TEXT PRIMARY KEY,
  CentreName TEXT,
  Address TEXT,
  Proctored INT              -- 1: online proctored test centre
);
CREATE TABLE ht_programme (
  ProgCode TEXT PRIMARY KEY,
  ProgName TEXT
);

INSERT INTO ht_programme VALUES ('1109', 'Insta Aptitude Test'), ('2001', 'Online Scholarship Test'), ('3001', 'Foundation Entrance Test');
INSERT INTO ht_testcentre VALUES
  ('947', 'Insta Test Centre Delhi', '12 Park Street, New Delhi', 0),
  ('5001', 'Online Proctored Centre', 'At home, online (webcam)', 1),
  ('123', 'Mumbai Andheri Centre', '4 Link Road, Andheri West, Mumbai', 0);
INSERT INTO ht_registration VALUES
  ('1109029471107210004', 'ANITA SHARMA', '1109', '947', '2021-07-25 10:00:00'),
  ('20010150010721000001', 'RAHUL VERMA', '2001', '5001', '2021-07-26 11:00:00'),
  ('3001031230721000005', 'PRIYA NAIR', '3001', '123', '2021-07-27 09:30:00');
