-- Generate RegNo For PaymentLink. @Option "Select": the payment links of centre @RegCentre whose
-- registration has no number yet (RegId, OrderID, Amount, Payment Date, PrefMobileNo, confirmation
-- number, status). @Option "ResendSMS": for RegID @RId, "RegNo" and the number when registered,
-- "Already" when paid, else "sendsms", the mobile, the link text and the SMS template id.
SELECT CAST(l.RegID AS TEXT) AS RegId, COALESCE(l.OrderID, '') AS OrderID, l.Amount, COALESCE(l.PaymentDate, '') AS PaymentDate,
  l.MobileNo AS PrefMobileNo, COALESCE(l.ConfirmationNo, '') AS PaymentConfirmationNo, l.PaymentStatus
FROM sr_paymentlink l
WHERE @Option = 'Select' AND l.RegCentre = @RegCentre
  AND NOT EXISTS (SELECT 1 FROM sr_registration r WHERE r.RegID = l.RegID AND r.RegNo IS NOT NULL)
UNION ALL
SELECT CASE WHEN l.RegID IS NULL THEN 'Error: no payment link for RegID ' || COALESCE(@RId, '')
    WHEN r.RegNo IS NOT NULL THEN 'RegNo' WHEN l.PaymentStatus = 'Paid' THEN 'Already' ELSE 'sendsms' END,
  CASE WHEN r.RegNo IS NOT NULL THEN r.RegNo ELSE l.MobileNo END, l.SmsText, 'YOUR_DLT_TEMPLATE_ID', NULL, NULL, NULL
FROM (SELECT 1) LEFT JOIN sr_paymentlink l ON l.RegID = @RId LEFT JOIN sr_registration r ON r.RegID = l.RegID
WHERE @Option = 'ResendSMS';
