-- Fee due, collected and balance per favour; the last row's column 2 is the summary line.
SELECT favour AS Favour, CAST(SUM(amount + COALESCE(stax, 0)) AS INTEGER) AS Due,
  CAST(COALESCE((SELECT SUM(amount) FROM enr_instrument i WHERE i.regno = @regno AND i.favour = l.favour), 0) AS INTEGER) AS Collected
FROM enr_feeline l WHERE regno = @regno AND kind = 'fee' GROUP BY favour
UNION ALL
SELECT 'Total', NULL, 'Balance to be collected: ' || CAST((SELECT COALESCE(SUM(amount + COALESCE(stax, 0)), 0) FROM enr_feeline WHERE regno = @regno AND kind = 'fee')
  - (SELECT COALESCE(SUM(amount), 0) FROM enr_instrument WHERE regno = @regno) AS INTEGER);
