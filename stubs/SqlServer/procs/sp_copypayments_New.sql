-- Copies the registration's instruments into the payments of the enrolment and its fee lines into dues.
INSERT INTO enr_payment (eno, regno, insid, receiptid, mode, insno, insdate, bank, favour, amount)
  SELECT @eno, regno, insid, receiptid, mode, insno, insdate, bank, favour, amount FROM enr_instrument WHERE regno = @regno AND eno IS NULL;
UPDATE enr_instrument SET eno = @eno WHERE regno = @regno AND eno IS NULL;
INSERT INTO enr_due (eno, category, favour, duedate, mode, amount, stax)
  SELECT @eno, category, favour, duedate, mode, amount, stax FROM enr_feeline WHERE regno = @regno AND kind = 'fee';
SELECT CASE WHEN EXISTS (SELECT 1 FROM enr_payment WHERE eno = @eno) THEN 'Copied ' || (SELECT COUNT(*) FROM enr_payment WHERE eno = @eno) || ' payment(s) to ' || @eno
            ELSE 'Error: nothing to copy for ' || @regno END AS Result;
