-- An unused PayTM payment of @TxnAmount ("500.00") from one of the mobiles in @MobileNo (comma
-- list): its transaction id, or "NA".
SELECT COALESCE((SELECT TxnId FROM sr_paytm WHERE UsedByRegID IS NULL AND TxnAmount = @TxnAmount
  AND instr(',' || @MobileNo || ',', ',' || MobileNo || ',') > 0 ORDER BY TxnDate DESC LIMIT 1), 'NA') AS TxnId;
