-- On-spot test result: the Maths and MAT scores of registration @RegNo (saved again on a repeat).
INSERT OR REPLACE INTO sr_onspotresult (RegNo, MathsScore, MATScore, SavedOn)
SELECT @RegNo, @MathsScore, @MATScore, datetime('now') WHERE EXISTS (SELECT 1 FROM sr_registration WHERE RegNo = @RegNo);
SELECT CASE WHEN changes() > 0 THEN 'On spot test result saved for ' || @RegNo || ': Mathematics ' || @MathsScore || ', MAT ' || @MATScore
  ELSE 'Registration number ' || COALESCE(@RegNo, '') || ' not found' END AS Result;
