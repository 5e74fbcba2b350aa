-- QR-code payment of RegID @RegID. @Option "Check": asks for a payment of @TxnAmount (the test fee)
-- and answers "Success" (the portal then shows the QR code); "VerifyPayment": "Success" once the
-- portal has marked it paid, else its state ("Pending"), or "Error ..." when none was asked for.
INSERT OR IGNORE INTO sr_qrpayment (RegID, MobileNo, TxnAmount, Status, RequestedOn)
SELECT r.RegID, @MobileNo, @TxnAmount, 'Pending', datetime('now') FROM sr_registration r
WHERE @Option = 'Check' AND r.RegID = @RegID AND r.RegNo IS NULL AND r.TestFee = @TxnAmount;
SELECT CASE @Option
  WHEN 'Check' THEN CASE WHEN EXISTS (SELECT 1 FROM sr_qrpayment WHERE RegID = @RegID AND TxnAmount = @TxnAmount) THEN 'Success'
    ELSE 'Error: RegID ' || COALESCE(@RegID, '') || ' with fee ' || COALESCE(@TxnAmount, '') || ' not found' END
  ELSE COALESCE((SELECT CASE Status WHEN 'Paid' THEN 'Success' ELSE Status END FROM sr_qrpayment WHERE RegID = @RegID),
    'Error: no QR payment asked for RegID ' || COALESCE(@RegID, '')) END AS Result;
