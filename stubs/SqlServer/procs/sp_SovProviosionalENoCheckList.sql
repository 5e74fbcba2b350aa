-- Provisional ENo check list (@option "Insert"): the documents received for registration @RegNo
-- (each its caption or "NA"); @RegNo is a test registration or an enrolment's (Enrollment > New sends the latter).
INSERT INTO sr_provisional_checklist (RegNo, EnrForm, PassportPhoto, StampSize, AccHolder, Hallticket, Admission, DD,
  LocalCheque, SchoolID, Board, TC, Bonafide, Physical, War, Defence, Putri, Teacher, Category, Sibling, InsertedVia, InsertedOn)
SELECT @RegNo, @EnrForm, @PassportPhoto, @StampSize, @AccHolder, @Hallticket, @Admission, @DD, @LocalCheque, @SchoolID, @Board,
  @TC, @Bonafide, @Physical, @War, @Defence, @Putri, @Teacher, @Category, @Sibling, @InsertedVia, datetime('now')
WHERE @option = 'Insert' AND EXISTS (SELECT 1 FROM sr_registration WHERE RegNo = @RegNo UNION ALL SELECT 1 FROM enr_registration WHERE regno = @RegNo);
SELECT CASE WHEN changes() > 0 THEN 'Provisional ENo check list saved for ' || @RegNo
  ELSE 'Error: registration number ' || COALESCE(@RegNo, '') || ' not found' END AS Result;
