-- The instalments of a registration's fee sheet: 0 no, 1 fee head, 2 favour, 3 due date, 4 mode, 5 amount with tax, 6 category.
SELECT id AS No, feehead AS FeeHead, favour AS Favour, duedate AS DueDate, mode AS Mode, CAST(amount + COALESCE(stax, 0) AS INTEGER) AS Amount,
  '/' || category || '/' AS Category
FROM enr_feeline WHERE regno = @regno AND kind = 'fee' ORDER BY duedate, id;
