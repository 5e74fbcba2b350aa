-- Part 004 sign-in and Home rights: staff users (nav_login, nav_login2, sp_Egetspls, sp_Sov_Check_L3)
-- and their finance access (sp_checkfin).
CREATE TABLE staff_users (
  userid TEXT PRIMARY KEY,   -- the id typed at sign-in; the program's user is userid-name
  name TEXT,
  password TEXT,
  rccode TEXT,               -- the user's own centre
  centres TEXT,              -- centres the user may work on, "*" for all
  rights TEXT,               -- rights codes matched by Home_Load (UPI, ADDR, REF, ENM, SMSD, ENRS, OSTR, FPVC, QRMR …)
  spls TEXT,                 -- what sp_Egetspls gives: a manager's list, empty for others
  l3 TEXT                    -- sp_Sov_Check_L3's answer: OK, OKK or NULL
);
CREATE TABLE staff_finaccess (
  userid TEXT,
  access TEXT,               -- Yes or YesOnlyFew
  item TEXT                  -- a Home menu item re-enabled for YesOnlyFew
);

INSERT INTO staff_users VALUES
  ('14044', 'ADMIN', 'admin123', 'DL01', '*', '', '13983', 'OK'),
  ('12001', 'RAVI', 'ravi123', 'DL01', 'DL01,DL02', 'UPI,ADDR,REF,ENM,SMSD,ENRS,OSTR,FPVC,QRMR', '12002,12003', 'OK'),
  ('12002', 'MEERA', 'meera123', 'MU01', 'MU01', '', '', 'OKK');
INSERT INTO staff_finaccess VALUES
  ('14044', 'Yes', NULL),
  ('12001', 'Yes', NULL),
  ('12002', 'YesOnlyFew', 'AdmissionsToolStripMenuItem'),
  ('12002', 'YesOnlyFew', 'ExportPaymentsDataToolStripMenuItem');
