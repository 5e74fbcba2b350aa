-- An enrolment's instruments @insid (ids separated by ","): mode, date, amount, drawn from, number, receipt.
SELECT mode, insdate, CAST(amount AS INTEGER) AS amount, bank, insno, receiptid
FROM enr_payment WHERE eno = @eno AND instr(',' || REPLACE(@insid, ' ', '') || ',', ',' || insid || ',') > 0 ORDER BY id;
