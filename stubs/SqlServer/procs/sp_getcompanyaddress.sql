-- A company's address line by its code (@ccode).
SELECT address FROM enr_company WHERE ccode = @ccode;
