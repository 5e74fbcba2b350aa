-- Saves a deposit slip's header. @IsAddNew "Old": a new slip (its number must be unused); "New":
-- instruments added to an existing slip (its number must exist).
SELECT CASE
  WHEN @IsAddNew = 'Old' AND (EXISTS (SELECT 1 FROM fin_depositslips WHERE slipno = @slipno) OR EXISTS (SELECT 1 FROM fin_instruments WHERE slipno = @slipno))
    THEN 'Error: Slip number ' || @slipno || ' already exists.'
  WHEN @IsAddNew = 'New' AND NOT EXISTS (SELECT 1 FROM fin_depositslips WHERE slipno = @slipno) AND NOT EXISTS (SELECT 1 FROM fin_instruments WHERE slipno = @slipno)
    THEN 'Error: Slip number ' || @slipno || ' not found.'
  ELSE 'Saved' END AS result;
INSERT INTO fin_depositslips
SELECT @slipno, @centre, @date, @BankAccount, GETDATE()
WHERE @IsAddNew = 'Old' AND NOT EXISTS (SELECT 1 FROM fin_depositslips WHERE slipno = @slipno)
  AND NOT EXISTS (SELECT 1 FROM fin_instruments WHERE slipno = @slipno);
