-- Save the hall ticket of registration @rno (RegID @RegID, invoice @invoiceno) so that part 002
-- (SovHallTicketNew, ht_registration) prints it. Column 0: "Success" or "Error ...".
INSERT OR IGNORE INTO ht_registration (RegNo, StudentName, ProgCode, TestCentre, TestDate)
SELECT r.RegNo, trim(trim(s.FirstName) || ' ' || COALESCE(trim(s.MiddleName) || ' ', '') || COALESCE(trim(s.LastName), '')),
  r.ProgramCode, r.TestCentre, r.TestDate || ' 10:00:00'
FROM sr_registration r JOIN sr_student s ON s.SID = r.SID
WHERE r.RegNo = @rno AND r.RegID = @RegID AND r.InvoiceNo = @invoiceno;
UPDATE sr_registration SET HallTicketOn = datetime('now'), CurrentClass = @CurrentClass, CYear = @CYear
WHERE RegNo = @rno AND RegID = @RegID AND InvoiceNo = @invoiceno;
SELECT CASE WHEN changes() = 0 THEN 'Error: registration ' || COALESCE(@rno, '') || ' with invoice ' || COALESCE(@invoiceno, '') || ' not found'
  ELSE 'Success' END AS Result;
