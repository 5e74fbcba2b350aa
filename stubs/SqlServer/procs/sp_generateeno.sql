-- Gives the registration its 13-digit enrolment number (1 + yy + 10-digit serial) and returns it;
-- "0" when the regno is unknown or already enrolled.
UPDATE enr_registration SET
  eno = '1' || substr(strftime('%Y', 'now'), 3, 2) || printf('%010d', (SELECT COUNT(*) FROM enr_registration WHERE eno IS NOT NULL) + 100),
  eno_date = strftime('%Y-%m-%d %H:%M:%S', 'now', 'localtime'),
  fgs_school = NULLIF(@FGS_School, 'NA')
WHERE regno = @regno AND eno IS NULL;
SELECT CASE WHEN changes() > 0 THEN (SELECT eno FROM enr_registration WHERE regno = @regno) ELSE '0' END AS eno;
