-- Logs an instrument chosen for a deposit slip.
INSERT INTO fin_depositslip_entries VALUES (@DepositSlipNo, @InsNo, @Insid, @InsertedVia, @BankAccount, GETDATE());
SELECT 'Inserted' AS result;
