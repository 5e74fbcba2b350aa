-- The rooms of the last saved set: column 0 the row id, 1-18 the board's columns (serial, capacity,
-- room, classes 5-13, allotted, left, preference, pattern, OMR from, OMR to: "" for none), then date, centre, set.
SELECT Id, slno, capacity, roomname, class5, class6, class7, class8, class9, class10, class11, class12, class13,
  allocated, remaining, pref, pattern, COALESCE(omr1, '') AS omr1, COALESCE(omr2, '') AS omr2, testdate, testcentre, setno
FROM seat_plan
WHERE testdate = @testdate AND testcentre = @testcentre AND COALESCE(TestName, '') = COALESCE(@TestName, '') AND Mode = @Mode
  AND setno = (SELECT MAX(setno) FROM seat_plan WHERE testdate = @testdate AND testcentre = @testcentre
    AND COALESCE(TestName, '') = COALESCE(@TestName, '') AND Mode = @Mode)
ORDER BY slno;
