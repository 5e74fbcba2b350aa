-- Generate_RegNo for a paid payment link: RegID @RID paid @TransAmount with order @OrderID from
-- @PrefMobileNo gets its registration number (as SR_P5 makes it, paid by QR, 13). Column 0: the outcome.
UPDATE sr_registration SET
  RegNo = ProgramCode || CASE WHEN TestDate = date('now') THEN '06' ELSE '01' END || TestCentre || strftime('%d%m', TestDate) || substr(strftime('%Y', TestDate), 3, 2)
    || printf('%04d', 1 + (SELECT COUNT(*) FROM sr_registration x WHERE x.ProgramCode = sr_registration.ProgramCode
       AND x.TestCentre = sr_registration.TestCentre AND x.TestDate = sr_registration.TestDate AND x.RegNo IS NOT NULL)),
  InvoiceNo = 'INV' || RegCentre || RegID, PaymentMethod = '13', InsNo = @OrderID, RegBy = @RegBy, RegDate = datetime('now')
WHERE @Option = 'Generate_RegNo' AND RegID = @RID AND RegNo IS NULL
  AND EXISTS (SELECT 1 FROM sr_paymentlink l WHERE l.RegID = @RID AND l.PaymentStatus = 'Paid' AND l.OrderID = @OrderID
    AND l.MobileNo = @PrefMobileNo AND l.Amount = @TransAmount);
SELECT CASE WHEN changes() > 0 THEN 'Registration number ' || r.RegNo || ' has been generated for the RegID ' || @RID
  WHEN r.RegNo IS NOT NULL THEN 'Registration number ' || r.RegNo || ' was already generated for the RegID ' || @RID
  ELSE 'Error: no paid payment link of RegID ' || COALESCE(@RID, '') || ' with order ' || COALESCE(@OrderID, '') || ', mobile '
    || COALESCE(@PrefMobileNo, '') || ' and amount ' || COALESCE(@TransAmount, '') END AS Result
FROM (SELECT 1) LEFT JOIN sr_registration r ON r.RegID = @RID;
