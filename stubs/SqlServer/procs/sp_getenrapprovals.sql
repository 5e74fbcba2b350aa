-- Enrollment > Approval's list for the user's centres (@centres, "*" = all): registrations waiting for
-- approval or finalisation, or with a checker's error. Column 1 regno, column 9 status.
SELECT f.slno AS SlNo, r.regno AS RegNo, r.fname || ' ' || r.lname AS Name, r.centre AS Centre, r.program AS Program,
  r.feeplan AS FeePlan, f.created_by AS CreatedBy, f.created_on AS CreatedOn,
  (SELECT CAST(SUM(amount) AS INTEGER) FROM enr_instrument i WHERE i.regno = r.regno) AS Collected, r.status AS Status
FROM enr_registration r JOIN enr_feecalc f ON f.regno = r.regno
WHERE (r.status LIKE 'Waiting for%' OR r.status LIKE '%Error')
  AND (@centres = '*' OR instr(COALESCE(@centres, ''), r.centre) > 0)
ORDER BY f.slno;
