-- A company's name by its code (@code).
SELECT name FROM companies WHERE companycode = @code;
