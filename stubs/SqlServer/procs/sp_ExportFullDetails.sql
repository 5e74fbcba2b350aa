-- Export Full Details: every registration from @date1 on with its student's details, only those of
-- the mobile number @MobNo when one is given.
SELECT r.RegNo, r.RegDate, s.FirstName || ' ' || s.LastName AS Name, s.CandidateMobileNo1 AS Mobile, s.CandidateEmailID1 AS Email,
  s.FatherFirstName AS Father, s.FatherMobileNo1 AS FatherMobile, s.MotherFirstName AS Mother, s.DateOfBirth AS DOB, s.Sex,
  TRIM(COALESCE(s.CRaddress1, '') || ' ' || COALESCE(s.CRaddress2, '')) AS Address, s.CRcity AS City, s.CRstate AS State, s.CRpin AS PIN,
  sc.SchoolName AS School, r.ProgramCode AS Program, r.TestCentre, r.TestDate, r.Class, r.RegCentre, r.TestFee
FROM sr_registration r JOIN sr_student s ON s.SID = r.SID LEFT JOIN sr_school sc ON sc.SchoolId = s.SchoolId
WHERE r.RegNo IS NOT NULL AND date(r.RegDate) >= @date1
  AND (COALESCE(@MobNo, '') = '' OR @MobNo IN (s.CandidateMobileNo1, s.FatherMobileNo1, s.MotherMobileNo1, s.PreferredMobileNo))
ORDER BY r.RegDate, r.RegNo;
