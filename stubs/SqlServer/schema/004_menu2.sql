-- Part 004 Home menu items: company names and logos (Logo
-- Upload writes them; the fee sheet and the tax revision acknowledgement print the FL logo), an
-- enrolled student of DL01 with a tax revision instrument (Tax Difference Demand / STR Collection,
-- Print Form Ack, the enrolment exports).
CREATE TABLE companies (companycode TEXT PRIMARY KEY, name TEXT, logo BLOB);
-- FL's logo: a blank placeholder image
INSERT INTO companies VALUES ('FL', 'SOLRENOR Education Ltd', X'89504E470D0A1A0A0000000D4948445200000078000000280802000000BA88A972000000744944415468DEEDD04111002110C0B0E3FC7B5E54501E240A3A5D33F371DE7F3BE01546478C8E181D313A6274C4E888D111A32346478C8E181D313A6274C4E888D111A32346478C8E181D313A6274C4E888D111A32346478C8E181D313A6274C4E888D111A32346478C8E181D313A6274C4E8C8069BD5034D1EE2BE120000000049454E44AE426082');
INSERT INTO enr_registration (regno, sid, fname, lname, gender, email, mobile, dob, father, mother, centre, program, feeplan, batch, status, eno, eno_date)
  VALUES ('25091', 'S8091', 'Rohan', 'Verma', 'M', 'rohan.verma@example.com', '9876500091', '2009-08-21', 'Sanjay Verma', 'Nisha Verma',
          'DL01', 'JEE2Y', 'LumpSum', 'B1', 'Enrolled', '1250000000091', '2025-06-02 10:30:00');
INSERT INTO enr_payment (eno, regno, insid, receiptid, mode, insno, insdate, bank, favour, amount) VALUES
  ('1250000000091', '25091', 'I0011', 'RC0011', 'PDC', '710011', '2025-06-02', 'Axis Bank', 'SOLRENOR Education Ltd', 118000),
  ('1250000000091', '25091', 'I0012', 'RC0012', 'DD', '710012', '2025-07-01', 'HDFC Bank', 'SOLRENOR Education Ltd', 3000);
