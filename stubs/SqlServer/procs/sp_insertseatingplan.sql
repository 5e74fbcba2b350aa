-- One room of a seating plan set; an OMR range not given is stored as "" (no range).
INSERT INTO seat_plan (slno, capacity, roomname, class5, class6, class7, class8, class9, class10, class11, class12, class13,
  allocated, remaining, pref, pattern, omr1, omr2, testdate, testcentre, setno, TestName, Mode)
VALUES (@slno, @capacity, @roomname, @class5, @class6, @class7, @class8, @class9, @class10, @class11, @class12, @class13,
  @allocated, @remaining, @pref, @pattern, COALESCE(@omr1, ''), COALESCE(@omr2, ''), @testdate, @testcentre, @setno, @TestName, @Mode);
