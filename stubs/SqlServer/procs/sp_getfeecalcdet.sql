-- The fee calculation sheet's header: 0 name, 1 regno, 2 centre, 3 program, 4 fee plan, 5 prepared by,
-- 6 prepared on, 7 sid, 8 status, 9 the flag the sheet reads: 3 while part of the fee with tax is still to
-- be collected (its balance section), else 0; "Error: ..." when there is no sheet.
SELECT COALESCE(r.fname || ' ' || r.lname, 'Error: no fee calculation sheet for ' || COALESCE(@regno, '')) AS Name, r.regno, r.centre, r.program,
  COALESCE(f.feeplan, r.feeplan) AS FeePlan, COALESCE(f.created_by, '') AS PreparedBy, COALESCE(f.created_on, r.feecalc_on) AS PreparedOn,
  r.sid, r.status, CASE WHEN (SELECT SUM(amount + COALESCE(stax, 0)) FROM enr_feeline l WHERE l.regno = r.regno AND l.kind = 'fee')
  > (SELECT COALESCE(SUM(amount), 0) FROM enr_instrument i WHERE i.regno = r.regno) THEN 3 ELSE 0 END AS Flag
FROM (SELECT 1) LEFT JOIN enr_registration r ON r.regno = @regno AND EXISTS (SELECT 1 FROM enr_feeline l WHERE l.regno = r.regno AND l.kind = 'fee')
LEFT JOIN enr_feecalc f ON f.regno = r.regno;
