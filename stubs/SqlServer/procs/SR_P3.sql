-- Generate SID / Update Profile: @Mode 0 makes a new student, 1-5 update the student @SID. Column 0
-- is the SID, or a message with "Aadhar" when the Aadhaar number belongs to another student or
-- differs from the one stored.
UPDATE sr_student SET PreferredMobileNo = @PreferredMobileNo, PreferredEMailID = @PreferredEMailID,
  DateOfBirth = COALESCE(@DateOfBirth, DateOfBirth), Sex = COALESCE(@Sex, Sex),
  FirstName = COALESCE(trim(@FirstName), FirstName), MiddleName = trim(@MiddleName), LastName = COALESCE(trim(@LastName), LastName),
  FatherFirstName = @FatherFirstName, FatherMiddleName = @FatherMiddleName, FatherLastName = @FatherLastName,
  MotherFirstName = @MotherFirstName, MotherMiddleName = @MotherMiddleName, MotherLastName = @MotherLastName,
  CandidateMobileNo1 = @CandidateMobileNo1, CandidateEmailID1 = @CandidateEmailID1, FatherMobileNo1 = @FatherMobileNo1,
  FatherEmailID1 = @FatherEmailID1, MotherMobileNo1 = @MotherMobileNo1, MotherEmailID1 = @MotherEmailID1,
  CRaddress1 = @CRaddress1, CRaddress2 = @CRaddress2, CRcity = @CRcity, CRcountry = @CRcountry, CRstate = @CRstate, CRpin = @CRpin,
  Aadhar = COALESCE(@Aadhar, Aadhar), SchoolId = COALESCE(@SchoolId, SchoolId), PreOTP = @PreOTP,
  MobileNoPreferedFor = @MobileNoPreferedFor, EMailIDPreferedFor = @EMailIDPreferedFor, UpdatedOn = datetime('now')
WHERE @Mode <> '0' AND SID = @SID AND (@Aadhar IS NULL OR Aadhar IS NULL OR Aadhar = @Aadhar);
INSERT INTO sr_student (SID, FirstName, MiddleName, LastName, CandidateMobileNo1, CandidateEmailID1, FatherFirstName,
  FatherMiddleName, FatherLastName, FatherMobileNo1, FatherEmailID1, MotherFirstName, MotherMiddleName, MotherLastName,
  MotherMobileNo1, MotherEmailID1, DateOfBirth, Sex, CRaddress1, CRaddress2, CRcity, CRstate, CRcountry, CRpin, SchoolId,
  Aadhar, PreferredMobileNo, PreferredEMailID, MobileNoPreferedFor, EMailIDPreferedFor, PreOTP, AYStartedin, UpdatedOn)
SELECT (SELECT MAX(SID) + 1 FROM sr_student), trim(@FirstName), trim(@MiddleName), trim(@LastName), @CandidateMobileNo1,
  @CandidateEmailID1, @FatherFirstName, @FatherMiddleName, @FatherLastName, @FatherMobileNo1, @FatherEmailID1,
  @MotherFirstName, @MotherMiddleName, @MotherLastName, @MotherMobileNo1, @MotherEmailID1, @DateOfBirth, @Sex,
  @CRaddress1, @CRaddress2, @CRcity, @CRstate, @CRcountry, @CRpin, @SchoolId, @Aadhar, @PreferredMobileNo,
  @PreferredEMailID, @MobileNoPreferedFor, @EMailIDPreferedFor, @PreOTP, @AYStartedin, datetime('now')
WHERE @Mode = '0' AND NOT EXISTS (SELECT 1 FROM sr_student WHERE @Aadhar IS NOT NULL AND Aadhar = @Aadhar);
SELECT CASE
  WHEN @Mode = '0' AND changes() = 1 THEN CAST(last_insert_rowid() AS TEXT)
  WHEN @Mode = '0' THEN 'Aadhar number ' || @Aadhar || ' is already registered with SID ' || (SELECT SID FROM sr_student WHERE Aadhar = @Aadhar)
  WHEN NOT EXISTS (SELECT 1 FROM sr_student WHERE SID = @SID) THEN 'Error: SID ' || COALESCE(@SID, '') || ' not found'
  WHEN EXISTS (SELECT 1 FROM sr_student WHERE SID = @SID AND @Aadhar IS NOT NULL AND Aadhar <> @Aadhar) THEN 'Aadhar number differs from the one stored for SID ' || @SID
  ELSE @SID END AS SID;
