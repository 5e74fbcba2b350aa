-- Test date check: 1 when no open test of @PgmCode at @TestCentre on @TestDate (yyyy-MM-dd), 3 when
-- @class is not admitted to it, 0 when eligible.
SELECT CASE
  WHEN NOT EXISTS (SELECT 1 FROM sr_schedule WHERE ProgramCode = @PgmCode AND TestCentre = @TestCentre AND TestDate = @TestDate
    AND Status = 'Open' AND (AY IS NULL OR AY = @ay)) THEN 1
  WHEN NOT EXISTS (SELECT 1 FROM sr_schedule WHERE ProgramCode = @PgmCode AND TestCentre = @TestCentre AND TestDate = @TestDate
    AND Status = 'Open' AND instr(Classes, ',' || @class || ',') > 0) THEN 3
  ELSE 0 END AS Result;
