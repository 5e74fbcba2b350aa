-- A wallet's details for an enrolment instalment (columns read by position: 0 code, 2 who, 4 mode,
-- 5 ins no, 6 ins date, 7 bank, 8 amount, 9 balance, 11 valid till, 12 can be used, 13 category,
-- 14 centre, 15 ref no, 16 special fee), or "Error: ..." in column 0; records the use asked for.
-- For @trantype "Registration" (RegNrlT) columns 0-3 are the balance, the status, the special fee (0: none) and the mode.
INSERT INTO enr_wallet_txn (wcode, amount, trantype, who, rno, tdate, favour, duedate)
SELECT @wcode, @amt, @trantype, @user, @rno, @tdate, @Infavour, @duedate WHERE EXISTS (SELECT 1 FROM enr_wallet WHERE wcode = @wcode);
SELECT CASE WHEN w.wcode IS NULL THEN 'Error: wallet ' || COALESCE(@wcode, '') || ' not found'
    WHEN @trantype = 'Registration' AND (w.canbeused <> 'Yes' OR w.validtill < @tdate) THEN 'Error: wallet ' || @wcode || ' can not be used'
    WHEN @trantype = 'Registration' THEN CAST(CAST(w.balance AS INTEGER) AS TEXT) ELSE CAST(w.wcode AS TEXT) END AS wcode,
  CASE WHEN @trantype = 'Registration' THEN 'Active' ELSE w.regno END AS regno,
  CASE WHEN @trantype = 'Registration' THEN CAST(CAST(w.splfee AS INTEGER) AS TEXT) ELSE w.who END AS who,
  CASE WHEN @trantype = 'Registration' THEN w.mode ELSE @trantype END AS trantype,
  w.mode, w.insno, w.insdate, w.bank, CAST(w.amount AS INTEGER) AS amount, CAST(w.balance AS INTEGER) AS balance, @amt AS asked,
  w.validtill, w.canbeused, w.category, w.centre, w.refno, w.splfee
FROM (SELECT 1) LEFT JOIN enr_wallet w ON w.wcode = @wcode;
