-- The seat schedule of a test date and centre for export (the columns of the master schedule
-- sheet), or one "Error ..." row when no seats are allotted.
SELECT ROW_NUMBER() OVER (ORDER BY roomname, seatno) AS Slno, testcentre AS Testcentre, testdate AS Testdate, regno AS Regno,
  roomname AS Roomname, seatno AS Seatno, omr AS Session1OMR, omr1 AS Session2OMR
FROM seat_allocation WHERE testdate = @testdate AND testcentre = @testcentre
UNION ALL
SELECT 'Error: no seats allotted at ' || COALESCE(@testcentre, '') || ' on ' || COALESCE(@testdate, ''), NULL, NULL, NULL, NULL, NULL, NULL, NULL
WHERE NOT EXISTS (SELECT 1 FROM seat_allocation WHERE testdate = @testdate AND testcentre = @testcentre);
