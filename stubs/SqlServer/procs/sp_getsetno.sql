-- The last set number saved for a test date, centre, test and mode (0 when none).
SELECT COALESCE(MAX(setno), 0) AS "setno:int" FROM seat_plan
WHERE testdate = @testdate AND testcentre = @testcentre AND COALESCE(TestName, '') = COALESCE(@TestName, '') AND Mode = @Mode;
