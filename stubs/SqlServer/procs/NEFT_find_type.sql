-- NEFT payments received for a registration (or account) and favour type.
SELECT id AS slno, CAST(amount AS INTEGER) AS amount, paidon, utr, acno FROM enr_neft
WHERE (regno = @neftdetail OR acno = @neftdetail) AND used = 0 AND (@actype IS NULL OR favour LIKE '%' || @actype || '%' OR @actype = 'fee');
