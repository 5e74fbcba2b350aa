-- The balance still to be collected on a registration's fee sheet (@eno holds its regno), a line for
-- each favour with one: 0 no, 1 first due date, 2 favour, 3 mode, 4 amount; the last row's column 2 is
-- the summary line.
WITH b AS (SELECT favour, MIN(duedate) AS duedate, MIN(mode) AS mode, SUM(amount + COALESCE(stax, 0))
    - COALESCE((SELECT SUM(amount) FROM enr_instrument i WHERE i.regno = @eno AND i.favour = l.favour), 0) AS bal
  FROM enr_feeline l WHERE regno = @eno AND kind = 'fee' GROUP BY favour)
SELECT * FROM (SELECT row_number() OVER (ORDER BY duedate, favour) AS SNo, duedate AS InsDate, favour AS Favour, mode AS Mode, CAST(round(bal) AS INTEGER) AS Amount
FROM b WHERE bal > 0
UNION ALL
SELECT NULL, NULL, 'Balance to be collected: ' || CAST(round((SELECT COALESCE(SUM(amount + COALESCE(stax, 0)), 0) FROM enr_feeline WHERE regno = @eno AND kind = 'fee')
  - (SELECT COALESCE(SUM(amount), 0) FROM enr_instrument WHERE regno = @eno)) AS INTEGER), NULL, NULL)
ORDER BY SNo IS NULL, SNo;
