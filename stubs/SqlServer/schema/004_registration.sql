-- Part 004 registration jobs: students (SID), registrations (RegID, RegNo), test schedules,
-- schools, caste categories, banks, payments (PayTM, QR, payment links; wallets are 004_enrolment's enr_wallet), the CRM log,
-- on-spot results, the provisional ENo check list, enrolled students (RegNrlT's ENo look-up) and the seating
-- plan. The hall ticket of a registration goes into part 002's ht_registration (SR_P6), so
-- SovHallTicketNew prints it. Test dates are relative to the day the stand-in starts.
CREATE TABLE sr_student (
  SID INTEGER PRIMARY KEY,
  FirstName TEXT, MiddleName TEXT, LastName TEXT,
  CandidateMobileNo1 TEXT, CandidateEmailID1 TEXT,
  FatherFirstName TEXT, FatherMiddleName TEXT, FatherLastName TEXT, FatherMobileNo1 TEXT, FatherEmailID1 TEXT,
  MotherFirstName TEXT, MotherMiddleName TEXT, MotherLastName TEXT, MotherMobileNo1 TEXT, MotherEmailID1 TEXT,
  DateOfBirth TEXT,            -- yyyy-MM-dd
  Sex TEXT,
  CRaddress1 TEXT, CRaddress2 TEXT, CRcity TEXT, CRstate TEXT, CRcountry TEXT, CRpin TEXT,
  SchoolId TEXT, Aadhar TEXT,
  PreferredMobileNo TEXT, PreferredEMailID TEXT, MobileNoPreferedFor TEXT, EMailIDPreferedFor TEXT,
  PreOTP TEXT, AYStartedin TEXT, CasteCategory TEXT,
  UpdatedOn TEXT
);
CREATE TABLE sr_preotp (PreOTP TEXT PRIMARY KEY, PreferredMobileNo TEXT, PreferredEMailID TEXT);
CREATE TABLE sr_school (SchoolId TEXT PRIMARY KEY, SchoolName TEXT, City TEXT, PIN TEXT);
CREATE TABLE sr_castecategory (Category TEXT);
CREATE TABLE sr_bank (BankName TEXT);
-- A test on a date at a centre for a programme: the classes it admits (",8,9,10,"), its fee, open or not.
CREATE TABLE sr_schedule (
  ScheduleId INTEGER PRIMARY KEY, ProgramCode TEXT, TestCentre TEXT, TestDate TEXT,
  Classes TEXT, Fee INT, AY TEXT, Status TEXT
);
CREATE TABLE sr_coupon (Coupon TEXT PRIMARY KEY, Discount INT);
CREATE TABLE sr_registration (
  RegID INTEGER PRIMARY KEY,
  SID INT, sflag TEXT, TestDate TEXT, ProgramCode TEXT, StudyCentre TEXT, TestCentre TEXT, Class TEXT,
  RegCentre TEXT, Coupon TEXT, RegNoOrEno TEXT, Remarks TEXT, TestFee INT, CollectedDate TEXT,
  RegNo TEXT UNIQUE, InvoiceNo TEXT, PaymentMethod TEXT, InsDate TEXT, Bank TEXT, InsNo TEXT, RegBy TEXT,
  CastCategory TEXT, RegDate TEXT, CreatedOn TEXT, HallTicketOn TEXT, CurrentClass TEXT, CYear TEXT
);
-- Wallet payments that arrived from PayTM: matched by mobile and amount, then bound to one RegID.
CREATE TABLE sr_paytm (TxnId TEXT PRIMARY KEY, OrderId TEXT, MobileNo TEXT, TxnAmount TEXT, TxnDate TEXT, UsedByRegID INT);
-- QR-code payments asked for (Check) and their state (Pending until the portal marks them Paid).
CREATE TABLE sr_qrpayment (RegID INT PRIMARY KEY, MobileNo TEXT, TxnAmount TEXT, Status TEXT, RequestedOn TEXT);
-- Payment links sent by SMS; the portal fills OrderID, PaymentDate and the confirmation number when paid.
CREATE TABLE sr_paymentlink (
  RegID INT PRIMARY KEY, MobileNo TEXT, Amount TEXT, SmsText TEXT, RegCentre TEXT, SentOn TEXT,
  OrderID TEXT, PaymentDate TEXT, ConfirmationNo TEXT, PaymentStatus TEXT
);
CREATE TABLE sr_email_log (Id INTEGER PRIMARY KEY, RegNo TEXT, InvoiceNo TEXT, EMail TEXT, SentOn TEXT);
CREATE TABLE SalesForce_API_Response (
  Id INTEGER PRIMARY KEY, API_Name TEXT, API_Response TEXT, RegistrationId TEXT, FirstName TEXT, LastName TEXT,
  Phone TEXT, Email TEXT, TestDate TEXT, Program TEXT, TestMode TEXT, TestCenter TEXT, InsertedVia TEXT,
  Response_Status TEXT, Response_Message TEXT, MsgBody TEXT, ResultUrl TEXT, InsertedOn TEXT
);
CREATE TABLE sr_onspotresult (RegNo TEXT PRIMARY KEY, MathsScore INT, MATScore INT, SavedOn TEXT);
CREATE TABLE sr_editlog (Id INTEGER PRIMARY KEY, RegNo TEXT, Field TEXT, OldValue TEXT, NewValue TEXT, UserId TEXT, EditedOn TEXT);
CREATE TABLE sr_provisional_checklist (
  Id INTEGER PRIMARY KEY, RegNo TEXT, EnrForm TEXT, PassportPhoto TEXT, StampSize TEXT, AccHolder TEXT, Hallticket TEXT,
  Admission TEXT, DD TEXT, LocalCheque TEXT, SchoolID TEXT, Board TEXT, TC TEXT, Bonafide TEXT, Physical TEXT, War TEXT,
  Defence TEXT, Putri TEXT, Teacher TEXT, Category TEXT, Sibling TEXT, InsertedVia TEXT, InsertedOn TEXT
);
CREATE TABLE sr_enrolment (ENo TEXT PRIMARY KEY, RegNo TEXT, SID INT, StudentName TEXT, Class TEXT, EnrDate TEXT, Centre TEXT, Program TEXT);
-- Seating plan: the rooms of each saved set, and the seats given out when a plan is finalised.
CREATE TABLE seat_plan (
  Id INTEGER PRIMARY KEY, slno INT, capacity INT, roomname TEXT,
  class5 INT, class6 INT, class7 INT, class8 INT, class9 INT, class10 INT, class11 INT, class12 INT, class13 INT,
  allocated INT, remaining INT, pref TEXT, pattern TEXT, omr1 TEXT, omr2 TEXT,
  testdate TEXT, testcentre TEXT, setno INT, TestName TEXT, Mode TEXT
);
CREATE TABLE seat_allocation (
  regno TEXT, testdate TEXT, testcentre TEXT, TestName TEXT, roomname TEXT, seatno INT, omr TEXT, omr1 TEXT, class TEXT, setno INT
);

INSERT INTO sr_school VALUES
  ('SCH1001', 'Delhi Public School', 'New Delhi', '110003'),
  ('SCH1002', 'Modern School', 'New Delhi', '110001'),
  ('SCH2001', 'Andheri Vidya Mandir', 'Mumbai', '400058');
INSERT INTO sr_castecategory VALUES ('General'), ('OBC'), ('SC'), ('ST'), ('EWS');
INSERT INTO sr_bank VALUES ('State Bank of India'), ('HDFC Bank'), ('ICICI Bank'), ('Axis Bank');
INSERT INTO sr_preotp VALUES ('482913', '9811122233', 'kavya.rao@mail.example');
INSERT INTO sr_coupon VALUES ('SAVE100', 100);
INSERT INTO sr_schedule (ProgramCode, TestCentre, TestDate, Classes, Fee, AY, Status) VALUES
  ('3001', '123', date('now', '+10 days'), ',8,9,10,', 500, NULL, 'Open'),
  ('3001', '123', date('now'), ',8,9,10,', 500, NULL, 'Open'),
  ('2001', '5001', date('now', '+12 days'), ',9,10,11,12,', 300, NULL, 'Open'),
  ('1109', '947', date('now', '+14 days'), ',11,12,13,', 0, NULL, 'Open'),
  ('3001', '123', date('now', '-20 days'), ',8,9,10,', 500, NULL, 'Closed');
INSERT INTO sr_paytm VALUES ('PTM880011', 'ORD880011', '9876543210', '500.00', date('now'), NULL);

-- One registered student (SID 2100001, RegNo for the RNo/Re-Print/Gender/On-spot jobs), and an
-- enrolled one (ENo 2021DL0100001; 2021010100001, the 13 digits the ENo mode takes).
INSERT INTO sr_student (SID, FirstName, LastName, CandidateMobileNo1, CandidateEmailID1, FatherFirstName, FatherMobileNo1,
  MotherFirstName, MotherMobileNo1, DateOfBirth, Sex, CRaddress1, CRaddress2, CRcity, CRstate, CRcountry, CRpin, SchoolId,
  Aadhar, PreferredMobileNo, PreferredEMailID, MobileNoPreferedFor, EMailIDPreferedFor, CasteCategory) VALUES
  (2100001, 'ARJUN', 'MEHTA', '9876543210', 'arjun.mehta@mail.example', 'SURESH', '9876500001', 'LATA', '9876500002',
   '2010-04-12', 'Male', '14 Ring Road', 'Lajpat Nagar', 'New Delhi', 'Delhi::DL', 'India', '110024', 'SCH1001',
   '234123412346', '9876543210', 'arjun.mehta@mail.example', 'Father', 'Candidate', 'General'),
  (2100002, 'NEHA', 'KAPOOR', '9811100011', NULL, 'VIKRAM', '9811100012', 'SEEMA', NULL,
   '2009-11-02', 'Female', '7 MG Road', 'NA', 'Mumbai', 'Maharashtra::MH', 'India', '400058', 'SCH2001',
   NULL, '9811100011', 'neha.kapoor@mail.example', 'Candidate', 'Candidate', 'OBC');
INSERT INTO sr_registration (RegID, SID, sflag, TestDate, ProgramCode, StudyCentre, TestCentre, Class, RegCentre, TestFee,
  RegNo, InvoiceNo, PaymentMethod, RegBy, CastCategory, RegDate, CreatedOn) VALUES
  (500001, 2100001, 'N', date('now', '+10 days'), '3001', '12', '123', '9', 'DL01', 500,
   '3001011230107250001', 'INVDL01500001', '8', '12001-RAVI', 'General', date('now', '-1 days'), date('now', '-1 days')),
  (500002, 2100002, 'N', date('now', '+10 days'), '3001', '12', '123', '10', 'DL01', 500,
   NULL, NULL, NULL, NULL, NULL, NULL, date('now', '-1 days')),
  (500003, 2100002, 'N', date('now', '+12 days'), '2001', '12', '5001', '10', 'DL01', 300,
   NULL, NULL, NULL, NULL, NULL, NULL, date('now', '-1 days')),
  (500004, 2100001, 'N', date('now'), '3001', '12', '123', '9', 'DL01', 500,
   '3001061230107250001', 'INVDL01500004', '8', '12001-RAVI', 'General', date('now'), date('now'));
INSERT INTO sr_enrolment VALUES ('2021DL0100001', '3001011230107250001', 2100001, 'ARJUN MEHTA', '9', date('now', '-1 days'), 'DL01', '3001'),
  ('2021010100001', '3001061230107250001', 2100001, 'ARJUN MEHTA', '9', date('now', '-1 days'), 'DL01', '3001'),
  ('2021MU0100002', NULL, 2100002, 'NEHA KAPOOR', '10', date('now', '-1 days'), 'MU01', '2001');
-- Two payment links of centre DL01: 500002 paid on the portal, 500003 not paid yet (Resend SMS).
INSERT INTO sr_paymentlink VALUES
  (500002, '9811100011', '500', 'Dear NEHA - ... https://portal.example/QRP.aspx?R=500002. SOLRENOR LTD', 'DL01', date('now', '-1 days'),
   'ORD770001', date('now'), 'PCN770001', 'Paid'),
  (500003, '9811100011', '300', 'Dear NEHA - ... https://portal.example/QRP.aspx?R=500003. SOLRENOR LTD', 'DL01', date('now', '-1 days'),
   NULL, NULL, NULL, 'Pending');
INSERT OR IGNORE INTO ht_registration VALUES ('3001011230107250001', 'ARJUN MEHTA', '3001', '123', date('now', '+10 days') || ' 10:00:00');
