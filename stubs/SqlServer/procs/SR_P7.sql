-- E-mail the registration @rno to the student's preferred address (logged in sr_email_log).
-- Column 0: "Mail sent to ...", "Error: ..." when there is no address, "NA" for an unknown registration.
INSERT INTO sr_email_log (RegNo, InvoiceNo, EMail, SentOn)
SELECT r.RegNo, r.InvoiceNo, s.PreferredEMailID, datetime('now')
FROM sr_registration r JOIN sr_student s ON s.SID = r.SID
WHERE r.RegNo = @rno AND r.RegID = @RegID AND r.InvoiceNo = @invoiceno AND COALESCE(s.PreferredEMailID, '') <> '';
SELECT CASE WHEN changes() = 1 THEN 'Mail sent to ' || (SELECT EMail FROM sr_email_log ORDER BY Id DESC LIMIT 1)
  WHEN EXISTS (SELECT 1 FROM sr_registration WHERE RegNo = @rno) THEN 'Error: no e-mail address for ' || @rno
  ELSE 'NA' END AS Result;
