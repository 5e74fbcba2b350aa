-- What the hall-ticket stand-in (stubs/hallticketWithSignDLL) prints for @RegNo: candidate,
-- programme, centre name and address, test date.
SELECT r.StudentName, p.ProgName, c.CentreName, c.Address, r.TestDate
FROM ht_registration r
LEFT JOIN ht_programme p ON p.ProgCode = r.ProgCode
LEFT JOIN ht_testcentre c ON c.TC = r.TestCentre
WHERE r.RegNo = @RegNo;
