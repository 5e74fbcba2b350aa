-- The fee lines of a registration in the grid shape fcalc1LinkPay, feecalc2A and
-- Lockdown_ExcessFeedues use: 0 sno, 1 category, 2 favour, 3 due date, 4 fee head, 5 amount (without
-- tax), 6 tax rate (percent: feecalc2A's rows copy it), 7 mode, 8 club id, 9 scholarship, 10 its value, 11 refundable.
SELECT id AS Sno, category AS Category, favour AS Favour, duedate AS DueDate, feehead AS FeeHead,
  CAST(amount AS INTEGER) AS Amount, CASE WHEN amount <> 0 THEN round(stax * 100.0 / amount, 2) ELSE 0 END AS Tax, mode AS Mode, clubid AS ClubId,
  COALESCE(schol, '') AS Schol, COALESCE(schval, '') AS SchVal, refundable AS Refundable
FROM enr_feeline WHERE regno = @regno AND kind = 'fee' ORDER BY id;
