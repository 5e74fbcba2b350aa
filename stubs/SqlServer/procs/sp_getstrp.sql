-- The instruments @insid (ids separated by ","): 0 their total amount, 1 the present tax rate.
SELECT CAST(COALESCE(SUM(amount), 0) AS INTEGER) AS Amount, (SELECT MAX(CAST(rate AS REAL)) FROM enr_lk_stax) AS TaxRate
FROM enr_payment WHERE instr(',' || REPLACE(@insid, ' ', '') || ',', ',' || insid || ',') > 0;
