-- The dues of enrolment @eno yet to be collected: its active dues, by due date, beyond what its active
-- payments cover, in the fee line grid's shape (sp_OL_get_FeeLines) that Lockdown_ExcessFeedues adds
-- to: 0 sno, 1 category, 2 favour, 3 due date, 4 fee head, 5 amount (without tax), 6 tax rate, 7 mode,
-- 8 club id, 9 scholarship, 10 its value, 11 refundable.
SELECT id AS Sno, category AS Category, favour AS Favour, duedate AS DueDate, category AS FeeHead, CAST(amount AS INTEGER) AS Amount,
  CASE WHEN amount <> 0 THEN round(COALESCE(stax, 0) * 100.0 / amount, 2) ELSE 0 END AS Tax, mode AS Mode, id AS ClubId,
  '' AS Schol, '' AS SchVal, 'No' AS Refundable
FROM (SELECT d.*, SUM(amount + COALESCE(stax, 0)) OVER (ORDER BY duedate, id) AS upto FROM enr_due d WHERE eno = @eno AND status = 'Active')
WHERE upto > (SELECT COALESCE(SUM(amount), 0) FROM enr_payment WHERE eno = @eno AND status = 'Active')
ORDER BY duedate, Sno;
