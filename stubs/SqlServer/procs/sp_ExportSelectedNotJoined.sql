-- Selected Not Joined: registrations of the user's (@user: "id-name") centres whose fee sheet was
-- made between @date1 and @date2 and that are not enrolled.
SELECT r.regno AS RegNo, r.fname || ' ' || r.lname AS Name, r.mobile AS Mobile, r.email AS Email, r.centre AS Centre,
  r.program AS Program, r.feeplan AS FeePlan, r.status AS Status, COALESCE(f.created_on, r.feecalc_on) AS SelectedOn
FROM enr_registration r LEFT JOIN enr_feecalc f ON f.regno = r.regno
JOIN staff_users u ON u.userid = substr(@user, 1, instr(@user || '-', '-') - 1)
WHERE r.eno IS NULL AND date(COALESCE(f.created_on, r.feecalc_on)) BETWEEN @date1 AND @date2
  AND (u.centres = '*' OR instr(',' || u.centres || ',', ',' || r.centre || ',') > 0)
ORDER BY r.regno;
