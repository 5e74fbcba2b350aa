-- A study centre's name by its code (@sc).
SELECT name FROM enr_centre WHERE code = @sc;
