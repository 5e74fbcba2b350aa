-- Finalise the last saved set: the registered candidates of the date and centre (all, fresh or
-- enrolled by @Mode) get seats room by room, each room taking as many of each class as its row says.
DELETE FROM seat_allocation WHERE testdate = @testdate AND testcentre = @testcentre AND COALESCE(TestName, '') = COALESCE(@TestName, '');
WITH rooms AS (SELECT * FROM seat_plan WHERE testdate = @testdate AND testcentre = @testcentre
    AND COALESCE(TestName, '') = COALESCE(@TestName, '') AND Mode = @Mode
    AND setno = (SELECT MAX(setno) FROM seat_plan WHERE testdate = @testdate AND testcentre = @testcentre
      AND COALESCE(TestName, '') = COALESCE(@TestName, '') AND Mode = @Mode)),
rc AS (
  SELECT slno, roomname, omr1, omr2, setno, 5 AS c, COALESCE(class5, 0) AS n FROM rooms
  UNION ALL SELECT slno, roomname, omr1, omr2, setno, 6, COALESCE(class6, 0) FROM rooms
  UNION ALL SELECT slno, roomname, omr1, omr2, setno, 7, COALESCE(class7, 0) FROM rooms
  UNION ALL SELECT slno, roomname, omr1, omr2, setno, 8, COALESCE(class8, 0) FROM rooms
  UNION ALL SELECT slno, roomname, omr1, omr2, setno, 9, COALESCE(class9, 0) FROM rooms
  UNION ALL SELECT slno, roomname, omr1, omr2, setno, 10, COALESCE(class10, 0) FROM rooms
  UNION ALL SELECT slno, roomname, omr1, omr2, setno, 11, COALESCE(class11, 0) FROM rooms
  UNION ALL SELECT slno, roomname, omr1, omr2, setno, 12, COALESCE(class12, 0) FROM rooms
  UNION ALL SELECT slno, roomname, omr1, omr2, setno, 13, COALESCE(class13, 0) FROM rooms),
cum AS (SELECT *, SUM(n) OVER (PARTITION BY c ORDER BY slno) - n AS before FROM rc),
regs AS (SELECT r.RegNo, CAST(r.Class AS INT) AS c, ROW_NUMBER() OVER (PARTITION BY CAST(r.Class AS INT) ORDER BY r.RegNo) AS rn
  FROM sr_registration r WHERE r.TestDate = @testdate AND r.TestCentre = @testcentre AND r.RegNo IS NOT NULL
    AND (@Mode = 'All' OR (@Mode = 'Enrolled') = EXISTS (SELECT 1 FROM sr_enrolment e WHERE e.SID = r.SID))),
seat AS (SELECT g.RegNo, g.c, x.slno, x.roomname, x.omr1, x.omr2, x.setno FROM regs g JOIN cum x ON x.c = g.c AND g.rn > x.before AND g.rn <= x.before + x.n)
INSERT INTO seat_allocation (regno, testdate, testcentre, TestName, roomname, seatno, omr, omr1, class, setno)
SELECT RegNo, @testdate, @testcentre, @TestName, roomname, ROW_NUMBER() OVER (PARTITION BY slno ORDER BY c, RegNo), omr1, omr2, printf('%02d', c), setno FROM seat;
SELECT 'Finalised: ' || COUNT(*) || ' seats allotted' AS Result FROM seat_allocation
WHERE testdate = @testdate AND testcentre = @testcentre AND COALESCE(TestName, '') = COALESCE(@TestName, '');
