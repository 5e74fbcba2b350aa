-- The 26 columns the MyPAT registration reads by position (0..25).
SELECT r.eno AS RegNo, r.regno AS EduSearch_RegNo, r.regno AS EduSearch_HTNo, r.title, r.fname, r.mname, r.lname, r.gender,
  'Single' AS maritalstatus, r.email, r.mobile, r.altmobile, r.eno_date, '1' AS attempt_no, r.father AS Emergname,
  r.father AS Emergconname, r.mobile AS Emergconmobno, '' AS passport, 'Indian' AS nationality, r.centre AS ins_source,
  r.father, r.mother, '' AS SGCDetails, '' AS SGC_No, r.program AS course_opted, p.name AS specialisation
FROM enr_registration r LEFT JOIN enr_program p ON p.code = r.program WHERE r.regno = @RegNo AND r.eno IS NOT NULL;
