-- A study centre (@sc): 0 its code, 1 its company's code, 2 its name.
SELECT code, company, name FROM enr_centre WHERE code = @sc;
