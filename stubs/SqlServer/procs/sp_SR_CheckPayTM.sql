-- Binds the PayTM payment @walletTxnId_Or_OrderID of @TestFee from one of @Mob1..@Mob4 to @RegID:
-- "Success", or "Fail" when there is no such unused payment.
UPDATE sr_paytm SET UsedByRegID = @RegID
WHERE (TxnId = @walletTxnId_Or_OrderID OR OrderId = @walletTxnId_Or_OrderID) AND TxnAmount = @TestFee
  AND MobileNo IN (@Mob1, @Mob2, @Mob3, @Mob4) AND (UsedByRegID IS NULL OR UsedByRegID = @RegID);
SELECT CASE WHEN changes() > 0 THEN 'Success' ELSE 'Fail' END AS Result;
