-- Payment link for RegID @RegID (@Option "PaymentLink"): records the link SMS @smsmsg to @MobileNo for
-- @TxnAmount; "Success", or "Error ..." when the RegID is unknown, registered, paid or the fee differs.
INSERT OR REPLACE INTO sr_paymentlink (RegID, MobileNo, Amount, SmsText, RegCentre, SentOn, PaymentStatus)
SELECT r.RegID, @MobileNo, @TxnAmount, @smsmsg, r.RegCentre, datetime('now'), 'Pending' FROM sr_registration r
WHERE @Option = 'PaymentLink' AND r.RegID = @RegID AND r.RegNo IS NULL AND r.TestFee = @TxnAmount
  AND NOT EXISTS (SELECT 1 FROM sr_paymentlink WHERE RegID = @RegID AND PaymentStatus = 'Paid');
SELECT CASE WHEN changes() > 0 THEN 'Success'
  ELSE 'Error: RegID ' || COALESCE(@RegID, '') || ' is unknown, already registered or paid, or its fee is not ' || COALESCE(@TxnAmount, '') END AS Result;
