-- Seat status of a test date and centre, four rows by class 5 to 13 and a total: the registered
-- candidates, the seats already allotted, this plan (0 until the board is filled), what is left.
WITH reg AS (SELECT CAST(Class AS INT) AS c FROM sr_registration WHERE TestDate = @testdate AND TestCentre = @testcentre AND RegNo IS NOT NULL),
al AS (SELECT CAST(class AS INT) AS c FROM seat_allocation WHERE testdate = @testdate AND testcentre = @testcentre),
n AS (
  SELECT 0 AS k, 'Registered' AS Status, c FROM reg
  UNION ALL SELECT 1, 'Allotted', c FROM al
  UNION ALL SELECT 3, 'Left', c FROM reg
  UNION ALL SELECT 3, 'Left', -c FROM al),
s AS (SELECT 0 AS k, 'Registered' AS Status UNION ALL SELECT 1, 'Allotted' UNION ALL SELECT 2, 'This plan' UNION ALL SELECT 3, 'Left')
SELECT s.Status,
  COALESCE(SUM(CASE abs(n.c) WHEN 5 THEN sign(n.c) END), 0) AS "Class5:int", COALESCE(SUM(CASE abs(n.c) WHEN 6 THEN sign(n.c) END), 0) AS "Class6:int",
  COALESCE(SUM(CASE abs(n.c) WHEN 7 THEN sign(n.c) END), 0) AS "Class7:int", COALESCE(SUM(CASE abs(n.c) WHEN 8 THEN sign(n.c) END), 0) AS "Class8:int",
  COALESCE(SUM(CASE abs(n.c) WHEN 9 THEN sign(n.c) END), 0) AS "Class9:int", COALESCE(SUM(CASE abs(n.c) WHEN 10 THEN sign(n.c) END), 0) AS "Class10:int",
  COALESCE(SUM(CASE abs(n.c) WHEN 11 THEN sign(n.c) END), 0) AS "Class11:int", COALESCE(SUM(CASE abs(n.c) WHEN 12 THEN sign(n.c) END), 0) AS "Class12:int",
  COALESCE(SUM(CASE abs(n.c) WHEN 13 THEN sign(n.c) END), 0) AS "Class13:int", COALESCE(SUM(sign(n.c)), 0) AS "Total:int"
FROM s LEFT JOIN n ON n.k = s.k GROUP BY s.k, s.Status ORDER BY s.k;
