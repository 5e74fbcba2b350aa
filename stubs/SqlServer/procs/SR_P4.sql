-- Generate RegID: a registration of @SID for the test of @programcode at @testcentre on @Testdate
-- (yyyy-MM-dd) in @Class, fee from the schedule less a coupon. Column 0 the RegID (with " NA" when
-- this SID already has a registration number for that test) or "Error ...", column 1 the test fee.
INSERT INTO sr_registration (SID, sflag, TestDate, ProgramCode, StudyCentre, TestCentre, Class, RegCentre, Coupon,
  RegNoOrEno, Remarks, TestFee, CollectedDate, CreatedOn)
SELECT @SID, @sflag, @Testdate, @programcode, @studycentre, @testcentre, @Class, @regcentre, @Coupon, @RegNoOrEno, @Remarks,
  MAX(sc.Fee - COALESCE(cp.Discount, 0), 0), COALESCE(@cDate, date('now')), datetime('now')
FROM sr_schedule sc LEFT JOIN sr_coupon cp ON cp.Coupon = @Coupon
WHERE @SID IS NOT NULL AND sc.ProgramCode = @programcode AND sc.TestCentre = @testcentre AND sc.TestDate = @Testdate
  AND sc.Status = 'Open' AND instr(sc.Classes, ',' || @Class || ',') > 0 AND (@Coupon IS NULL OR cp.Coupon IS NOT NULL)
  AND NOT EXISTS (SELECT 1 FROM sr_registration r WHERE r.SID = @SID AND r.ProgramCode = @programcode AND r.TestDate = @Testdate)
LIMIT 1;
SELECT CASE
  WHEN @SID IS NULL THEN 'Error: SID not given'
  WHEN NOT EXISTS (SELECT 1 FROM sr_schedule WHERE ProgramCode = @programcode AND TestCentre = @testcentre AND TestDate = @Testdate AND Status = 'Open')
    THEN 'Error: no open test of programme ' || COALESCE(@programcode, '') || ' at centre ' || COALESCE(@testcentre, '') || ' on ' || COALESCE(@Testdate, '')
  WHEN NOT EXISTS (SELECT 1 FROM sr_schedule WHERE ProgramCode = @programcode AND TestCentre = @testcentre AND TestDate = @Testdate AND instr(Classes, ',' || @Class || ',') > 0)
    THEN 'Error: class ' || COALESCE(@Class, '') || ' is not eligible for this test'
  WHEN @Coupon IS NOT NULL AND NOT EXISTS (SELECT 1 FROM sr_coupon WHERE Coupon = @Coupon) THEN 'Error: invalid coupon ' || @Coupon
  WHEN r.RegNo IS NOT NULL THEN r.RegID || ' NA'
  ELSE CAST(r.RegID AS TEXT) END AS RegID,
  CAST(r.TestFee AS TEXT) AS TestFee
FROM (SELECT 1) LEFT JOIN sr_registration r ON r.SID = @SID AND r.ProgramCode = @programcode AND r.TestDate = @Testdate;
