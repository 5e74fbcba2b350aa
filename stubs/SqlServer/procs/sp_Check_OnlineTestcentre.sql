-- The test mode of test centre @TCC: Online for a proctored centre, else Offline (column 0).
SELECT CASE Proctored WHEN 1 THEN 'Online' ELSE 'Offline' END AS TestMode FROM ht_testcentre WHERE TC = @TCC;
