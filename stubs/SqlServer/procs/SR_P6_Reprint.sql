-- Re-Print: "1" when registration @RNo has a saved hall ticket (ht_registration), "2" when not.
SELECT CASE WHEN EXISTS (SELECT 1 FROM ht_registration WHERE RegNo = @RNo) THEN '1' ELSE '2' END AS Result;
