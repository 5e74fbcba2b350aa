-- Part 004 finance, export and general jobs: deposit slips, fee refund plans, NEFT inter-company
-- transfers, the Axis bank, enrolment-status and JEE-result exports, machine activation, virtual
-- numbers, and the WhatsApp / e-mail campaign queue.

-- Deposit slip: centres a user may deposit for (code is two characters), instruments collected.
CREATE TABLE fin_centres (code TEXT PRIMARY KEY, name TEXT);
CREATE TABLE fin_centre_users (userid TEXT, code TEXT);
CREATE TABLE fin_instruments (
  insid TEXT PRIMARY KEY, centre TEXT, eno TEXT, insno TEXT, insdate DATETIME, bank TEXT,
  amount MONEY, studentname TEXT, feehead TEXT, accountname TEXT,
  slipno TEXT, depositdate DATETIME, bankaccount TEXT
);
CREATE TABLE fin_depositslips (slipno TEXT, centre TEXT, depositdate DATETIME, bankaccount TEXT, createdon DATETIME);
CREATE TABLE fin_depositslip_entries (slipno TEXT, insno TEXT, insid TEXT, insertedvia TEXT, bankaccount TEXT, insertedon DATETIME);

INSERT INTO fin_centres VALUES ('61', 'Hyderabad Ameerpet'), ('62', 'Hyderabad Dilsukhnagar'), ('05', 'Delhi Kalu Sarai');
INSERT INTO fin_centre_users VALUES ('14044', '61'), ('14044', '62'), ('14044', '05'), ('12001', '05'), ('12292', '61');
INSERT INTO fin_instruments (insid, centre, eno, insno, insdate, bank, amount, studentname, feehead, accountname) VALUES
  ('I1001', '61', 'E61001', '100231', '2025-03-03 00:00:00', 'HDFC', 25000, 'ASHA RAO', 'Course', 'Course'),
  ('I1002', '61', 'E61002', '100232', '2025-03-04 00:00:00', 'SBI', 18000, 'VIKRAM S', 'Course', 'Course'),
  ('I1003', '61', 'E61003', '552001', '2025-03-05 00:00:00', 'ICICI', 3500, 'NEHA P', 'Books', 'Books'),
  ('I1004', '62', 'E62001', '771120', '2025-03-04 00:00:00', 'AXIS', 12000, 'RAHUL K', 'Course', 'Course'),
  ('I1005', '05', 'E05001', '900001', '2025-03-06 00:00:00', 'PNB', 9000, 'SIMRAN J', 'Tab', 'Tab');

-- Fee refund / adjustment: the fee plan of an enrolment (NULL: not known).
CREATE TABLE fin_enrolment_feeplans (eno TEXT PRIMARY KEY, studentname TEXT, feeplan TEXT);
INSERT INTO fin_enrolment_feeplans VALUES ('61001', 'ASHA RAO', '2'), ('61002', 'VIKRAM S', '1'), ('61003', 'NEHA P', NULL), ('61004', 'RAHUL K', '5');

-- NEFT credits received (by UTR) and the inter-company accounts they may be split to.
CREATE TABLE neft_credits (utr TEXT PRIMARY KEY, studentname TEXT, regno TEXT, company TEXT, amount INT, creditedon DATETIME, acno TEXT);
CREATE TABLE neft_company_accounts (company TEXT, acno TEXT);
CREATE TABLE neft_intercompany_transfers (
  transferid TEXT, sourceutr TEXT, regno TEXT, sourcecompany TEXT, sourceamt BIGINT, destinationcompany TEXT,
  destinationacno TEXT, amount BIGINT, remarks TEXT, balsourceamt BIGINT, raisedby TEXT, insertedvia TEXT, insertedon DATETIME
);
INSERT INTO neft_credits VALUES
  ('UTR2025030001', 'ASHA RAO', '250100231', 'SOLRENOR Ltd.', 10000, '2025-03-03 11:20:00', '50200011112222'),
  ('UTR2025030002', 'RAHUL K', '250100232', 'Tablet', 6000, '2025-03-04 15:05:00', '50200033334444');
INSERT INTO neft_company_accounts VALUES
  ('SOLRENOR Ltd.', '50200011112222'), ('PelvaVex', '60100055556666'), ('Elnotor', '70300077778888'), ('Tablet', '50200033334444');

-- Axis bank collections (exportaxisb).
CREATE TABLE axis_txns (txnid TEXT, eno TEXT, studentname TEXT, centre TEXT, amount MONEY, crdate DATETIME, firstprocessedon DATETIME, lastprocessedon DATETIME);
INSERT INTO axis_txns VALUES
  ('AX9001', 'E61001', 'ASHA RAO', '61', 25000, '2025-03-02 00:00:00', '2025-03-03 10:00:00', '2025-03-05 10:00:00'),
  ('AX9002', 'E62001', 'RAHUL K', '62', 12000, '2025-03-04 00:00:00', '2025-03-04 12:30:00', '2025-03-04 12:30:00'),
  ('AX9003', 'E05001', 'SIMRAN J', '05', 9000, '2025-03-10 00:00:00', '2025-03-11 09:15:00', '2025-03-12 09:15:00');

-- Enrolment status of registered students (ExportEnrStatus): NEFT paid, form entered, enrolled.
CREATE TABLE enr_pending_status (centre TEXT, regno TEXT, studentname TEXT, neftutr TEXT, formentry INT, eno TEXT);
INSERT INTO enr_pending_status VALUES
  ('61', '250100231', 'ASHA RAO', 'UTR2025030001', 1, 'E61001'),
  ('61', '250100240', 'KIRAN M', 'UTR2025030007', 1, NULL),
  ('62', '250100241', 'DIVYA T', 'UTR2025030008', 0, NULL),
  ('05', '250100242', 'ARJUN V', NULL, 1, NULL);

-- JEE results of enrolled students (ExportJEEResultCompilation).
CREATE TABLE jee_results (centre TEXT, eno TEXT, studentname TEXT, rollno TEXT, percentile REAL, crlrank INT);
INSERT INTO jee_results VALUES
  ('61', 'E61001', 'ASHA RAO', 'JEE25-11001', 98.75, 14210),
  ('61', 'E61002', 'VIKRAM S', 'JEE25-11002', 91.2, 80315),
  ('62', 'E62001', 'RAHUL K', 'JEE25-12001', 99.1, 9870),
  ('05', 'E05001', 'SIMRAN J', 'JEE25-05001', 87.0, 120400);

-- Machines allowed to run the program (MachineActivation).
CREATE TABLE machine_activations (machineid TEXT PRIMARY KEY, centre TEXT, assignedto TEXT, requestedby TEXT, revoked TEXT, activatedby TEXT, updatedon DATETIME);

-- Virtual numbers allotted to centres (VirtualNumberCentreCodeMap), in allotment order.
CREATE TABLE ems_virtual_numbers (slno INTEGER PRIMARY KEY, virtualnumber TEXT, centre TEXT, updatedon DATETIME);

-- WhatsApp / e-mail campaigns: daily limit, users' rights and credit, templates, the staging tables
-- an Excel import fills (SovUserid / the six appended columns last), and the outbox the Send step reads.
CREATE TABLE wa_settings (dailylimit INT);
CREATE TABLE wa_rights (userid TEXT, centres TEXT, credit INT);
CREATE TABLE wa_templates (templatename TEXT, message TEXT);
CREATE TABLE SendWhatsApp_Sov_Tmp (TemplateName TEXT, Mobile TEXT, Language TEXT, P1 TEXT, P2 TEXT, P3 TEXT, SovUserid TEXT);
CREATE TABLE EMail_Service_Tmp (EMailID TEXT, Name TEXT, Mobile TEXT, ApprovedBy TEXT, ApprovedOn DATETIME, UserID TEXT, MailSubject TEXT, MailBodyMsg TEXT, CampaignName TEXT);
CREATE TABLE msg_outbox (
  AutoID INTEGER PRIMARY KEY, template_name TEXT, channel TEXT, mobile TEXT, language TEXT, P1 TEXT, P2 TEXT, P3 TEXT,
  msg TEXT, userid TEXT, insertedvia TEXT, queuedon DATETIME, sentremarks TEXT, sentcentre TEXT, senton DATETIME
);
INSERT INTO wa_settings VALUES (500);
INSERT INTO wa_rights VALUES ('14044', '61,62,05', 1000), ('12001', '05', 0);
INSERT INTO wa_templates VALUES
  ('Fee_Due_12', 'Dear {1}, your fee instalment of Rs {2} is due on {3}. Please pay at the centre.'),
  ('Test_Reminder_7', 'Dear {1}, your admission test is on {2} at {3}. Carry your hall ticket.');
