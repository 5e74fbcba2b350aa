-- Generate RegNo: pays RegID @Regid by @paymentmethod (8 cash, 9 PayTM, 7 NEFT, 10 wallet @InsNo,
-- 11 DD, 12 card, 13 QR) and gives it its registration number: programme, "06" for a test today
-- (on spot) else "01", test centre, test date ddMMyy, running number. Columns: 0 "Success" or
-- "Error ...", 1 RegNo, 2 InvoiceNo.
UPDATE enr_wallet SET balance = balance - CAST(@TestFee AS INT)
WHERE @paymentmethod = '10' AND wcode = @InsNo AND EXISTS (SELECT 1 FROM sr_registration WHERE RegID = @Regid AND RegNo IS NULL);
UPDATE sr_student SET CasteCategory = COALESCE(@CastCategory, CasteCategory)
WHERE SID = (SELECT SID FROM sr_registration WHERE RegID = @Regid AND RegNo IS NULL);
UPDATE sr_registration SET
  RegNo = ProgramCode || CASE WHEN TestDate = date('now') THEN '06' ELSE '01' END || TestCentre || strftime('%d%m', TestDate) || substr(strftime('%Y', TestDate), 3, 2)
    || printf('%04d', 1 + (SELECT COUNT(*) FROM sr_registration x WHERE x.ProgramCode = sr_registration.ProgramCode
       AND x.TestCentre = sr_registration.TestCentre AND x.TestDate = sr_registration.TestDate AND x.RegNo IS NOT NULL)),
  InvoiceNo = 'INV' || COALESCE(@regcentre, '') || RegID, PaymentMethod = @paymentmethod, TestFee = CAST(@TestFee AS INT),
  InsDate = @Insdated, Bank = @Bank, InsNo = @InsNo, RegBy = @Regby, CastCategory = @CastCategory, RegDate = datetime('now')
WHERE RegID = @Regid AND RegNo IS NULL;
SELECT CASE WHEN r.RegID IS NULL THEN 'Error: RegID ' || COALESCE(@Regid, '') || ' not found'
  WHEN changes() = 0 THEN 'Error: registration number ' || r.RegNo || ' was already generated for RegID ' || @Regid
  ELSE 'Success' END AS Result, r.RegNo, r.InvoiceNo
FROM (SELECT 1) LEFT JOIN sr_registration r ON r.RegID = @Regid;
