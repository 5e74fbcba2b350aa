-- With @RegNo: the registration's test centre. With @TC alone: 'Proctored' when that centre is an
-- online proctored one, else 'Centre'. One column, one row (none for an unknown number or centre).
SELECT TestCentre FROM ht_registration WHERE RegNo = @RegNo
UNION ALL
SELECT CASE WHEN Proctored = 1 THEN 'Proctored' ELSE 'Centre' END FROM ht_testcentre WHERE @RegNo IS NULL AND TC = @TC;
