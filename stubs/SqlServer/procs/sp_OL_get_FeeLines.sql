-- The fee lines of a registration in the grid shape fcalc1LinkPay, feecalc2A and
-- Lockdown_ExcessFeedues use: 0 sno, 1 category, 2 favour, 3 due date, 4 fee head, 5 amount (without
-- tax), 6 tax, 7 mode, 8 club id, 9 scholarship, 10 its value, 11 refundable.
SELECT id AS Sno, category AS Category, favour AS Favour, duedate AS DueDate, feehead AS FeeHead,
  CAST(amount AS INTEGER) AS Amount, CAST(stax AS INTEGER) AS Tax, mode AS Mode, clubid AS ClubId,
  COALESCE(schol, '') AS Schol, COALESCE(schval, '') AS SchVal, refundable AS Refundable
FROM enr_feeline WHERE regno = @regno AND kind = 'fee' ORDER BY id;
