-- RegNrlT's look-up (GO): @Option 2 RegNo, 3 ENo, 4 SID, 5 RegID, and for the search forms
-- RegNrlT_Mobile and RegNrlT_EMail 0 mobile, 1 e-mail (one row a student); @Input the value. Columns by
-- position: 0 name (or "INVALID ..."), 1-8 contacts, 9 DOB ddMMyyyy, 10 gender, 11-16 address,
-- 17 school id, 18 SID, 19 Aadhaar, 20 preferred e-mail, 21 preferred mobile; options 2-4: 22 ENo or
-- RegNo, 23 category; option 5: 22 RegID, 23 test date ddMMyyyy, 24 test centre, 25 programme,
-- 26 study centre, 27 test fee, 28 class.
WITH m AS (
  SELECT r.SID, NULL AS RegID, r.RegNo AS EnrOrReg FROM sr_registration r WHERE @Option = 2 AND r.RegNo = @Input
  UNION ALL SELECT e.SID, NULL, e.ENo FROM sr_enrolment e WHERE @Option = 3 AND e.ENo = @Input
  UNION ALL SELECT s.SID, NULL, COALESCE((SELECT ENo FROM sr_enrolment WHERE SID = s.SID),
      (SELECT RegNo FROM sr_registration WHERE SID = s.SID AND RegNo IS NOT NULL ORDER BY RegID DESC LIMIT 1))
    FROM sr_student s WHERE @Option = 4 AND s.SID = @Input
  UNION ALL SELECT r.SID, r.RegID, NULL FROM sr_registration r WHERE @Option = 5 AND r.RegID = @Input
  UNION ALL SELECT s.SID, NULL, NULL FROM sr_student s
    WHERE @Option = 0 AND @Input IN (s.PreferredMobileNo, s.CandidateMobileNo1, s.FatherMobileNo1, s.MotherMobileNo1)
  UNION ALL SELECT s.SID, NULL, NULL FROM sr_student s
    WHERE @Option = 1 AND lower(@Input) IN (lower(s.PreferredEMailID), lower(s.CandidateEmailID1), lower(s.FatherEmailID1), lower(s.MotherEmailID1)))
SELECT trim(s.FirstName || ' ' || COALESCE(s.MiddleName || ' ', '') || COALESCE(s.LastName, '')) AS Name,
  s.CandidateMobileNo1, s.CandidateEmailID1,
  trim(COALESCE(s.FatherFirstName, 'Father') || ' ' || COALESCE(s.FatherLastName, '')), s.FatherMobileNo1, s.FatherEmailID1,
  trim(COALESCE(s.MotherFirstName, 'Mother') || ' ' || COALESCE(s.MotherLastName, '')), s.MotherMobileNo1, s.MotherEmailID1,
  strftime('%d%m%Y', s.DateOfBirth) AS DOB, s.Sex, s.CRaddress1, s.CRaddress2, s.CRcity, s.CRstate, s.CRcountry, s.CRpin,
  s.SchoolId, CAST(s.SID AS TEXT) AS SID, s.Aadhar, s.PreferredEMailID, s.PreferredMobileNo,
  CASE WHEN @Option = 5 THEN CAST(r.RegID AS TEXT) ELSE m.EnrOrReg END AS C22,
  CASE WHEN @Option = 5 THEN strftime('%d%m%Y', r.TestDate) ELSE s.CasteCategory END AS C23,
  r.TestCentre, r.ProgramCode, r.StudyCentre, CAST(r.TestFee AS TEXT) AS TestFee, r.Class
FROM m JOIN sr_student s ON s.SID = m.SID LEFT JOIN sr_registration r ON r.RegID = m.RegID
UNION ALL
SELECT 'INVALID ' || CASE @Option WHEN 0 THEN 'Mobile number' WHEN 1 THEN 'EMail ID' WHEN 2 THEN 'Registration number' WHEN 3 THEN 'Enrollment number' WHEN 4 THEN 'SID' ELSE 'RegID' END
  || ' ' || COALESCE(@Input, ''), NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL,
  NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL
WHERE NOT EXISTS (SELECT 1 FROM m);
