-- Part 004, enrolment and fees (enrapp/enrapp1, LinkPay, feecalc2A, feecalc5, Eform2, MapFgsENo,
-- escreen1A2, Lockdown_ExcessFeedues): tables and a small seed.
CREATE TABLE enr_registration (
  regno TEXT PRIMARY KEY, sid TEXT, title TEXT, fname TEXT, mname TEXT, lname TEXT, gender TEXT,
  email TEXT, mobile TEXT, altmobile TEXT, dob TEXT, father TEXT, mother TEXT,
  centre TEXT, program TEXT, feeplan TEXT, batch TEXT,
  status TEXT,              -- the approval status enrapp shows
  feecalc_by TEXT, feecalc_on TEXT, profile_ok INT DEFAULT 1, tab_paid INT DEFAULT 1, link_paid INT DEFAULT 0,
  eno TEXT, eno_date TEXT, fgs_school TEXT, fgs_eno TEXT,
  mailing_state TEXT, addl1 TEXT, addl2 TEXT, city TEXT, pin TEXT);
-- fee calculation sheets (sp_getschol4's slno) and their lines
CREATE TABLE enr_feecalc (slno INTEGER PRIMARY KEY AUTOINCREMENT, regno TEXT, feeplan TEXT, status TEXT, reason TEXT,
  updated_by TEXT, created_by TEXT, created_on TEXT);
CREATE TABLE enr_feeline (id INTEGER PRIMARY KEY AUTOINCREMENT, regno TEXT, kind TEXT, category TEXT, favour TEXT,
  duedate TEXT, mode TEXT, feehead TEXT, amount MONEY, stax MONEY, refundable TEXT, clubid INT, splitid INT, schol TEXT, schval TEXT);
-- instruments collected against a registration, copied to payments at finalisation
CREATE TABLE enr_instrument (id INTEGER PRIMARY KEY AUTOINCREMENT, regno TEXT, insid TEXT, receiptid TEXT, mode TEXT,
  insno TEXT, insdate TEXT, bank TEXT, favour TEXT, amount MONEY, eno TEXT);
CREATE TABLE enr_payment (id INTEGER PRIMARY KEY AUTOINCREMENT, eno TEXT, regno TEXT, insid TEXT, receiptid TEXT,
  mode TEXT, insno TEXT, insdate TEXT, bank TEXT, favour TEXT, amount MONEY, status TEXT DEFAULT 'Active');
CREATE TABLE enr_due (id INTEGER PRIMARY KEY AUTOINCREMENT, eno TEXT, category TEXT, favour TEXT, duedate TEXT, mode TEXT,
  amount MONEY, stax MONEY, status TEXT DEFAULT 'Active', eby TEXT, eon TEXT);
CREATE TABLE enr_transfer (id INTEGER PRIMARY KEY AUTOINCREMENT, eno TEXT, fromcentre TEXT, tocentre TEXT, fromprog TEXT, toprog TEXT, transdate TEXT);
CREATE TABLE enr_neft (id INTEGER PRIMARY KEY AUTOINCREMENT, regno TEXT, eno TEXT, acno TEXT, favour TEXT, amount MONEY,
  insid TEXT, utr TEXT, paidon TEXT, used INT DEFAULT 0);
CREATE TABLE enr_batch (eno TEXT, batch TEXT, startdate TEXT, timing TEXT);
CREATE TABLE enr_bank (bank TEXT);
CREATE TABLE enr_unrestricted (regno TEXT, insno INT);
CREATE TABLE enr_pgorder (orderid TEXT PRIMARY KEY, gateway TEXT, amount MONEY, paidon TEXT, txnno TEXT, regno TEXT, used INT DEFAULT 0);
CREATE TABLE enr_pglink (id INTEGER PRIMARY KEY AUTOINCREMENT, regno TEXT, paymenttype TEXT, company TEXT, amount MONEY, status TEXT);
-- online payments received for a registration (feecalc5's Online mode, feecalcOnline)
CREATE TABLE enr_online (id INTEGER PRIMARY KEY, regno TEXT, amount MONEY, paidon TEXT, txnno TEXT);
CREATE TABLE enr_wallet (wcode INTEGER PRIMARY KEY, regno TEXT, who TEXT, mode TEXT, insno TEXT, insdate TEXT, bank TEXT,
  amount MONEY, balance MONEY, validtill TEXT, canbeused TEXT, category TEXT, centre TEXT, refno TEXT, splfee TEXT);
CREATE TABLE enr_wallet_txn (id INTEGER PRIMARY KEY AUTOINCREMENT, wcode INT, amount MONEY, trantype TEXT, who TEXT, rno TEXT, tdate TEXT, favour TEXT, duedate TEXT);
CREATE TABLE enr_schol (schtype TEXT, schgroup TEXT, feehead TEXT, unit TEXT, value TEXT, programs TEXT, centres TEXT);
CREATE TABLE enr_moreschol (id INTEGER PRIMARY KEY AUTOINCREMENT, regno TEXT, schtype TEXT, schname TEXT, other TEXT,
  vals TEXT, heads TEXT, perorval TEXT, loginuser TEXT, insertedvia TEXT);
CREATE TABLE enr_ol_eno (id INTEGER PRIMARY KEY AUTOINCREMENT, regno TEXT, centre TEXT, program TEXT, latefee TEXT, insertedvia TEXT, on_ TEXT);
CREATE TABLE enr_feeplan (plan TEXT, company TEXT, seq INT, feehead TEXT, category TEXT, favour TEXT, mode TEXT, dueoffset INT, amount MONEY, stax MONEY);
CREATE TABLE enr_mypat_log (id INTEGER PRIMARY KEY AUTOINCREMENT, jobid TEXT, enrollmentno TEXT, firstname TEXT, lastname TEXT,
  registrationdate TEXT, mobile TEXT, email TEXT, status TEXT, insertedvia TEXT, json TEXT, on_ TEXT);
CREATE TABLE enr_crm_log (id INTEGER PRIMARY KEY AUTOINCREMENT, registrationid TEXT, enrollmentno TEXT, feeplancode TEXT,
  response_status TEXT, response_message TEXT, bodymsg TEXT, insertedvia TEXT, on_ TEXT);
CREATE TABLE enr_lk_account (category TEXT, favour TEXT);
CREATE TABLE enr_lk_stax (rate TEXT);
CREATE TABLE enr_centre (code TEXT, name TEXT, company TEXT);
CREATE TABLE enr_program (code TEXT, name TEXT);
CREATE TABLE enr_company (ccode TEXT, address TEXT);

INSERT INTO enr_centre VALUES ('BLR01', 'Bangalore Main', 'FL'), ('HYD02', 'Hyderabad North', 'FL'), ('DL01', 'Delhi Central', 'FL'), ('DL02', 'Delhi South', 'FL');
INSERT INTO enr_program VALUES ('JEE2Y', 'JEE Two Year Classroom'), ('NEET1Y', 'NEET One Year Classroom');
INSERT INTO enr_company VALUES ('FL', 'Registered office: 1 Example Road, Bangalore 560001');
INSERT INTO enr_bank VALUES ('Axis Bank'), ('HDFC Bank'), ('State Bank of India');
INSERT INTO enr_lk_account VALUES ('Tuition Fee', 'SOLRENOR Education Ltd'), ('Tuition Fee', 'SOLRENOR Learning Pvt Ltd'), ('Books', 'Megacosm Books');
INSERT INTO enr_lk_stax VALUES ('18'), ('0');
INSERT INTO enr_schol VALUES
 ('Scholarship', 'Merit 10', 'Tuition Fee', 'Per', '10', '*', '*'),
 ('Scholarship', 'BETI Girl Child', 'Tuition Fee', 'Per', '5', '*', '*'),
 ('Concessions', 'SIBLNG Sibling', 'Tuition Fee', 'Val', '5000', '*', '*'),
 ('Waiver', 'Hyderabad Waiver', 'Tuition Fee', 'Val', '2000', 'JEE2Y', 'HYD02');
INSERT INTO enr_feeplan VALUES
 ('LumpSum', 'SOLRENOR', 1, 'Tuition Fee', 'Tuition', 'SOLRENOR Education Ltd', 'PDC', 0, 100000, 18000),
 ('Quarterly EMI', 'SOLRENOR', 1, 'Tuition Fee', 'Tuition', 'SOLRENOR Education Ltd', 'PDC', 0, 30000, 5400),
 ('Quarterly EMI', 'SOLRENOR', 2, 'Tuition Fee', 'Tuition', 'SOLRENOR Education Ltd', 'PDC', 90, 35000, 6300),
 ('Quarterly EMI', 'SOLRENOR', 3, 'Tuition Fee', 'Tuition', 'SOLRENOR Education Ltd', 'PDC', 180, 35000, 6300),
 ('LumpSum', 'Megacosm', 1, 'Books Megacosm', 'Books', 'Megacosm Books', 'DD/NEFT', 0, 12000, 0),
 ('Base Plan Payout', 'Megacosm', 1, 'Books Megacosm', 'Books', 'Megacosm Books', 'PDC', 30, 12000, 0),
 ('LumpSum', 'Edfora', 1, 'Edfora Online', 'Digital', 'Edfora Pvt Ltd', 'PDC', 0, 6000, 1080),
 ('Base Plan Payout', 'Edfora', 1, 'Edfora Online', 'Digital', 'Edfora Pvt Ltd', 'PDC', 60, 6000, 1080);
-- registrations: R26001 (girl, Bangalore) and R26002 (boy, Hyderabad, link payment received, so that
-- once saved it goes through Approval) for LinkPay and the fee forms;
-- 26010..26016 (centres DL01/DL02 of the seeded approver 12001) wait in the approval list with each
-- status enrapp acts on.
INSERT INTO enr_registration (regno, sid, title, fname, mname, lname, gender, email, mobile, altmobile, dob, father, mother,
  centre, program, feeplan, batch, status, feecalc_by, feecalc_on, profile_ok, tab_paid, link_paid, mailing_state) VALUES
 ('26001', 'S9001', 'Ms', 'Asha', '', 'Rao', 'F', 'asha.rao@example.com', '9876500001', '9876500011', '2009-05-14', 'Ravi Rao', 'Uma Rao', 'BLR01', 'JEE2Y', 'LumpSum', 'B1', 'Fee calculation pending', NULL, NULL, 1, 1, 0, NULL),
 ('26002', 'S9002', 'Mr', 'Kiran', '', 'Das', 'M', 'kiran.das@example.com', '9876500002', '', '2009-11-02', 'Mohan Das', 'Lata Das', 'HYD02', 'JEE2Y', 'Quarterly EMI', 'B2', 'Fee calculation pending', NULL, NULL, 1, 1, 1, NULL),
 ('26010', 'S9010', 'Ms', 'Neha', '', 'Iyer', 'F', 'neha.iyer@example.com', '9876500010', '', '2008-01-20', 'Suresh Iyer', 'Meena Iyer', 'DL01', 'NEET1Y', 'LumpSum', 'B1', 'Waiting for L1 Approval', '20001', '2026-12-01 10:00:00', 1, 1, 1, 'Karnataka::KA'),
 ('26011', 'S9011', 'Mr', 'Arjun', '', 'Nair', 'M', 'arjun.nair@example.com', '9876500011', '', '2008-03-03', 'Vijay Nair', 'Sita Nair', 'DL01', 'JEE2Y', 'LumpSum', 'B1', 'Waiting for L1 Finalise', '20001', '2026-12-01 10:00:00', 1, 1, 1, 'Karnataka::KA'),
 ('26012', 'S9012', 'Mr', 'Rahul', '', 'Sen', 'M', 'rahul.sen@example.com', '9876500012', '', '2008-07-07', 'Amit Sen', 'Rita Sen', 'DL02', 'JEE2Y', 'LumpSum', 'B2', 'Waiting for L1 Approval', '20001', '2026-12-01 10:00:00', 1, 1, 1, NULL),
 ('26013', 'S9013', 'Ms', 'Divya', '', 'Menon', 'F', 'divya.menon@example.com', '9876500013', '', '2008-09-09', 'Raj Menon', 'Anu Menon', 'DL01', 'NEET1Y', 'LumpSum', 'B1', 'Eschedule Error', '20001', '2026-12-01 10:00:00', 1, 1, 1, NULL),
 ('26014', 'S9014', 'Mr', 'Farhan', '', 'Ali', 'M', 'farhan.ali@example.com', '9876500014', '', '2008-02-11', 'Imran Ali', 'Sana Ali', 'DL01', 'JEE2Y', 'LumpSum', 'B1', 'Waiting for L1 Approval', '20001', '2026-12-01 10:00:00', 1, 1, 0, NULL),
 ('26015', 'S9015', 'Ms', 'Pooja', '', 'Shah', 'F', 'pooja.shah@example.com', '9876500015', '', '2008-04-04', 'Nitin Shah', 'Kavita Shah', 'DL02', 'NEET1Y', 'LumpSum', 'B2', 'Waiting for L1 Finalise', '20001', '2026-12-01 10:00:00', 0, 1, 1, NULL),
 ('26016', 'S9016', 'Mr', 'Vikram', '', 'Joshi', 'M', 'vikram.joshi@example.com', '9876500016', '', '2008-06-16', 'Anil Joshi', 'Rekha Joshi', 'DL02', 'JEE2Y', 'LumpSum', 'B2', 'Waiting for L1 Approval', '20001', '2026-12-01 10:00:00', 1, 1, 1, NULL);
INSERT INTO enr_feecalc (regno, feeplan, status, created_by, created_on)
  SELECT regno, feeplan, status, feecalc_by, feecalc_on FROM enr_registration WHERE feecalc_by IS NOT NULL;
INSERT INTO enr_feeline (regno, kind, category, favour, duedate, mode, feehead, amount, stax, refundable, clubid, splitid)
  SELECT r.regno, 'fee', p.category, p.favour, '2026-12-10', p.mode, p.feehead, p.amount, p.stax, 'No', p.seq, p.seq
  FROM enr_registration r JOIN enr_feeplan p ON p.plan = 'LumpSum' AND p.company = 'SOLRENOR' WHERE r.feecalc_by IS NOT NULL;
INSERT INTO enr_feeline (regno, kind, category, favour, duedate, mode, feehead, amount, stax) VALUES
  ('26013', 'eschedule', 'Tuition', 'SOLRENOR Education Ltd', '2026-12-10', 'PDC', 'Tuition Fee', 1, 0);
INSERT INTO enr_instrument (regno, mode, insno, insdate, bank, favour, amount)
  SELECT regno, 'PDC', '1000' || substr(regno, 4), '2026-12-10', 'Axis Bank', 'SOLRENOR Education Ltd', 118000
  FROM enr_registration WHERE feecalc_by IS NOT NULL;
INSERT INTO enr_pgorder (orderid, gateway, amount, paidon, txnno, regno, used) VALUES
  ('ORD5001', 'Razorpay', 118000, '2026-12-05', 'TXN5001', '26001', 0),
  ('ORD5002', 'PayU', 41300, '2026-12-05', 'TXN5002', '26002', 1);
INSERT INTO enr_wallet VALUES (7001, '26001', 'Ravi Rao', 'DD', '445566', '2026-11-30', 'HDFC Bank', 50000, 50000, '2027-03-31', 'Yes', 'Tuition', 'BLR01', 'WREF7001', 'No');
INSERT INTO enr_unrestricted VALUES ('26002', 7);
INSERT INTO enr_neft (regno, acno, favour, amount, utr, paidon) VALUES ('26002', 'SOLR26002', 'SOLRENOR Education Ltd', 35300, 'UTR88001', '2026-12-04'),
  ('26002', 'SOLR26002', 'SOLRENOR Education Ltd', 41300, 'UTR88002', '2026-12-08');
INSERT INTO enr_online VALUES (5101, '26002', 7080, '2026-12-06', 'ICW551001'), (5102, '26001', 12000, '2026-12-06', 'ICW551002'),
  (5103, '26002', 12000, '2026-12-09', 'ICW551003');
-- an enrolled student for Eform2 / Lockdown_ExcessFeedues / MapFgsENo
INSERT INTO enr_registration (regno, sid, fname, lname, gender, centre, program, feeplan, status, eno, eno_date)
  VALUES ('25090', 'S8090', 'Meera', 'Kulkarni', 'F', 'BLR01', 'JEE2Y', 'Quarterly EMI', 'Enrolled', '1250000000090', '2025-06-01 11:00:00');
INSERT INTO enr_due (eno, category, favour, duedate, mode, amount, stax) VALUES
  ('1250000000090', 'Tuition', 'SOLRENOR Education Ltd', '2025-06-01', 'PDC', 30000, 5400),
  ('1250000000090', 'Tuition', 'SOLRENOR Education Ltd', '2025-09-01', 'PDC', 35000, 6300);
INSERT INTO enr_due (eno, category, favour, duedate, mode, amount, stax, status) VALUES
  ('1250000000090', 'Books', 'Megacosm Books', '2025-06-01', 'DD', 12000, 0, 'Cancelled');
INSERT INTO enr_payment (eno, regno, insid, receiptid, mode, insno, insdate, bank, favour, amount) VALUES
  ('1250000000090', '25090', 'I0001', 'RC0001', 'PDC', '700001', '2025-06-01', 'Axis Bank', 'SOLRENOR Education Ltd', 35400);
INSERT INTO enr_payment (eno, regno, insid, receiptid, mode, insno, insdate, bank, favour, amount, status) VALUES
  ('1250000000090', '25090', 'I0002', 'RC0002', 'DD', '700002', '2025-06-01', 'HDFC Bank', 'Megacosm Books', 12000, 'Cancelled');
INSERT INTO enr_transfer (eno, fromcentre, tocentre, fromprog, toprog, transdate) VALUES ('1250000000090', 'HYD02', 'BLR01', 'JEE2Y', 'JEE2Y', '2025-07-15');
INSERT INTO enr_neft (regno, eno, acno, favour, amount, insid, utr, paidon, used) VALUES ('25090', '1250000000090', 'SOLR25090', 'SOLRENOR Education Ltd', 41300, 'I0003', 'UTR77001', '2025-09-01', 1);
INSERT INTO enr_batch VALUES ('1250000000090', 'JEE-B1-Morning', '2025-06-10', '08:00-12:00');
-- the student-photo store that the enrolment report and the fee sheet read, with the placeholder
-- row 'dummy' (a blank image) that they fall back to when a student has no photo (photos: 004_enrolment2.sql)
CREATE TABLE userpersonaldetails (username TEXT, photo BLOB);
INSERT INTO userpersonaldetails VALUES ('dummy', X'FFD8FFE000104A46494600010100000100010000FFDB004300100B0C0E0C0A100E0D0E1211101318281A181616183123251D283A333D3C3933383740485C4E404457453738506D51575F626768673E4D71797064785C656763FFC0000B080032002801011100FFC4001500010100000000000000000000000000000007FFC40014100100000000000000000000000000000000FFDA0008010100003F00A0000000000000000003FFD9');
