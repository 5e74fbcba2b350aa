-- Starts an online enrolment: the registration must exist at that centre and program.
INSERT INTO enr_ol_eno (regno, centre, program, latefee, insertedvia, on_)
SELECT @RegNo, @Studycentre, @ProgCode, @LateFee, @InsertedVia, GETDATE()
WHERE @Option = 'Insert' AND EXISTS (SELECT 1 FROM enr_registration WHERE regno = @RegNo AND centre = @Studycentre AND program = @ProgCode);
SELECT CASE WHEN NOT EXISTS (SELECT 1 FROM enr_registration WHERE regno = @RegNo) THEN 'Error: registration ' || @RegNo || ' not found'
            WHEN NOT EXISTS (SELECT 1 FROM enr_registration WHERE regno = @RegNo AND centre = @Studycentre AND program = @ProgCode) THEN 'Error: registration ' || @RegNo || ' is not for ' || @Studycentre || '/' || @ProgCode
            ELSE '{"regno":"' || @RegNo || '","centre":"' || @Studycentre || '","program":"' || @ProgCode || '","latefee":' || @LateFee || '}' END AS Result;
