-- Puts one instrument (@insid) on slip @slip deposited on @date, unless it is already on a slip.
SELECT CASE WHEN EXISTS (SELECT 1 FROM fin_instruments WHERE insid = @insid AND slipno IS NULL) THEN 'Saved'
            ELSE 'Error: Instrument ' || @insid || ' is already deposited or not found.' END AS result;
UPDATE fin_instruments SET slipno = @slip, depositdate = @date, bankaccount = @BankAccount
WHERE insid = @insid AND slipno IS NULL;
