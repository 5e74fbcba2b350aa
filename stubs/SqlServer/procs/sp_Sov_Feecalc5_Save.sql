-- feecalc5's Save (Proceed when collecting dues). @Option "Instrument": one instalment row as an
-- instrument of @eno, a registration (its regno) or, when collecting dues, an enrolment, whose
-- instrument is then also a payment; row 1 (@RowNo) of a registration's save replaces what an earlier
-- save recorded and frees the NEFT payments it used. Answers "OK" and the instrument id, or "Error: ...".
-- "Submit": the registration waits for L1 approval, its fee calculation made by @User ("id-name").
UPDATE enr_neft SET used = 0, insid = NULL WHERE @Option = 'Instrument' AND @RowNo = 1
  AND insid IN (SELECT insid FROM enr_instrument WHERE regno = @eno AND eno IS NULL);
DELETE FROM enr_instrument WHERE @Option = 'Instrument' AND @RowNo = 1 AND regno = @eno AND eno IS NULL;
INSERT INTO enr_instrument (regno, mode, insno, insdate, bank, favour, amount, eno)
SELECT regno, @Mode, @InsNo, @InsDate, @DrawnFrom, @Favour, @Amount, eno FROM enr_registration
WHERE @Option = 'Instrument' AND ((regno = @eno AND eno IS NULL) OR eno = @eno);
UPDATE enr_instrument SET insid = 'I' || printf('%06d', id), receiptid = CASE WHEN eno IS NOT NULL THEN 'RC' || printf('%06d', id) END
WHERE @Option = 'Instrument' AND insid IS NULL AND id = (SELECT MAX(id) FROM enr_instrument) AND (regno = @eno OR eno = @eno);
INSERT INTO enr_payment (eno, regno, insid, receiptid, mode, insno, insdate, bank, favour, amount)
SELECT eno, regno, insid, receiptid, mode, insno, insdate, bank, favour, amount FROM enr_instrument
WHERE @Option = 'Instrument' AND id = (SELECT MAX(id) FROM enr_instrument) AND eno = @eno;
UPDATE enr_pgorder SET used = 1 WHERE @Option = 'Instrument' AND @Mode = 'PaymentGateway' AND orderid = @OrderID;
UPDATE enr_registration SET status = 'Waiting for L1 Approval', feecalc_by = substr(@User, 1, instr(@User || '-', '-') - 1), feecalc_on = GETDATE()
WHERE @Option = 'Submit' AND regno = @eno AND eno IS NULL;
UPDATE enr_feecalc SET status = 'Waiting for L1 Approval', created_by = substr(@User, 1, instr(@User || '-', '-') - 1), created_on = GETDATE()
WHERE @Option = 'Submit' AND regno = @eno AND EXISTS (SELECT 1 FROM enr_registration WHERE regno = @eno AND eno IS NULL);
SELECT CASE WHEN NOT EXISTS (SELECT 1 FROM enr_registration WHERE (regno = @eno AND eno IS NULL) OR eno = @eno)
    THEN 'Error: no registration or enrolment ' || COALESCE(@eno, '') || ' to collect for'
  WHEN @Option = 'Instrument' THEN 'OK'
  WHEN EXISTS (SELECT 1 FROM enr_registration WHERE regno = @eno AND eno IS NULL)
    THEN 'Saved ' || (SELECT COUNT(*) FROM enr_instrument WHERE regno = @eno AND eno IS NULL) || ' instrument(s) of ' || @eno || ', now Waiting for L1 Approval'
  ELSE 'Dues collected for ' || @eno END AS Result,
  CASE WHEN @Option = 'Instrument' THEN (SELECT insid FROM enr_instrument WHERE id = (SELECT MAX(id) FROM enr_instrument)) END AS InsId;
