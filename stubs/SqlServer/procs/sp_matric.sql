-- MATRIC: the registered candidates of a test date and centre by class ("05" to "13") and count.
SELECT printf('%02d', CAST(Class AS INT)) AS Class, COUNT(*) AS "Cnt:int" FROM sr_registration
WHERE TestDate = @testdate AND TestCentre = @testcentre AND RegNo IS NOT NULL GROUP BY 1 ORDER BY 1;
