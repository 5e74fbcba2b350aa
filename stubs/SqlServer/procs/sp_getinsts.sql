-- The instalments of a registration's fee sheet as the sheet prints them: 0 no, 1 amount with tax,
-- 2 due date, 3 favour, 4 instrument no (none yet), 5 mode, 6 drawn from ("/"-wrapped; the fee head here).
SELECT id AS SNo, CAST(amount + COALESCE(stax, 0) AS INTEGER) AS Amount, duedate AS InsDate, favour AS Favour, '' AS InsNo,
  mode AS Mode, '/' || feehead || '/' AS DrawnFrom
FROM enr_feeline WHERE regno = @regno AND kind = 'fee' ORDER BY duedate, id;
