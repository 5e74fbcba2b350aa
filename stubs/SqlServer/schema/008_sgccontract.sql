-- Part 008: registrations with a Success Guarantee Challenge contract (sp_SGCContract, SGC.PrintSGCContract).
CREATE TABLE SGCRegistration (
  RegNo TEXT PRIMARY KEY,
  SName TEXT,                 -- the student
  FatherName TEXT,
  MailingAddress TEXT,
  Cat TEXT,                   -- category; CAT13 adds the footnote under the annexure's grid
  RpiIntOptimum TEXT,         -- Rank Potential Index: integrated school programme, best efforts
  RpiIntWorst TEXT,           -- ... worst case
  RpiNonIntOptimum TEXT,      -- non-integrated classroom programme, best efforts
  RpiNonIntWorst TEXT         -- ... worst case
);
-- One line of the contract's grid: the ranks it guarantees and the refund if they are missed.
CREATE TABLE SGCContractLine (
  RegNo TEXT, Seq INTEGER,
  RankIntOptimum TEXT, RankIntWorst TEXT, RankNonIntOptimum TEXT, RankNonIntWorst TEXT,
  RefundIntOptimum TEXT, RefundIntWorst TEXT, RefundNonIntOptimum TEXT, RefundNonIntWorst TEXT
);
INSERT INTO SGCRegistration VALUES
  ('R1001', 'Aarav Sharma', 'Rakesh Sharma', '14 Park Road, Jaipur 302001', 'CAT07', '1,250', '2,400', '3,100', '5,800'),
  ('R1002', 'Isha Verma', 'Sunil Verma', '7 Lake View, Pune 411001', 'CAT13', '18,000', '24,000', '26,000', '31,980*');
INSERT INTO SGCContractLine VALUES
  ('R1001', 1, '1,500', '3,000', '4,000', '7,000', '100% of Total Fee', '75% of Total Fee', '100% of Total Fee', '75% of Total Fee'),
  ('R1002', 1, '20,000', '28,000', '30,000', '31,980*', '100% of Total Fee', '75% of Total Fee', '100% of Total Fee', '75% of Total Fee');
