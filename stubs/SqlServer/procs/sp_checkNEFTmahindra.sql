-- The NEFT account (application id) and who it belongs to.
SELECT acno, regno, COALESCE(eno, '') AS eno, CAST(amount AS INTEGER) AS amount, utr FROM enr_neft WHERE acno = @applid;
