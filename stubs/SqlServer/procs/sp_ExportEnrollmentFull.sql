-- Enrollment Export Full: the enrolments of the user's (@userid: "id-name") centres made between
-- @date1 and @date2, with the student's details and the fee due and paid.
SELECT r.eno AS ENo, r.regno AS RegNo, r.sid AS SID, r.fname || ' ' || r.lname AS Name, r.gender AS Gender, r.dob AS DOB,
  r.mobile AS Mobile, r.email AS Email, r.father AS Father, r.mother AS Mother, r.centre AS Centre, r.program AS Program,
  r.feeplan AS FeePlan, r.batch AS Batch, r.eno_date AS EnrolledOn,
  CAST((SELECT COALESCE(SUM(amount + COALESCE(stax, 0)), 0) FROM enr_due d WHERE d.eno = r.eno AND d.status = 'Active') AS INTEGER) AS Due,
  CAST((SELECT COALESCE(SUM(amount), 0) FROM enr_payment p WHERE p.eno = r.eno AND p.status = 'Active') AS INTEGER) AS Paid
FROM enr_registration r JOIN staff_users u ON u.userid = substr(@userid, 1, instr(@userid || '-', '-') - 1)
WHERE r.eno IS NOT NULL AND date(r.eno_date) BETWEEN @date1 AND @date2
  AND (u.centres = '*' OR instr(',' || u.centres || ',', ',' || r.centre || ',') > 0)
ORDER BY r.eno;
