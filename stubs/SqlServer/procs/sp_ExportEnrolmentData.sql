-- Export Enrolment Data: enrolments made between @date1 and @date2 at the centres @centres ("*": all).
SELECT r.eno AS ENo, r.regno AS RegNo, r.fname || ' ' || r.lname AS Name, r.centre AS Centre, r.program AS Program,
  r.feeplan AS FeePlan, r.batch AS Batch, r.eno_date AS EnrolledOn
FROM enr_registration r
WHERE r.eno IS NOT NULL AND date(r.eno_date) BETWEEN @date1 AND @date2
  AND (@centres = '*' OR instr(',' || @centres || ',', ',' || r.centre || ',') > 0)
ORDER BY r.eno;
