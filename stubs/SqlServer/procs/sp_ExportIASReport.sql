-- IAS Report / Instrument Acknowledgement: the instruments dated between @date1 and @date2 of the
-- enrolments at the centres @centres ("*": all, as the corporate report sends).
SELECT r.centre AS Centre, p.eno AS ENo, r.fname || ' ' || r.lname AS Name, p.insid AS InsId, p.receiptid AS ReceiptId,
  p.mode AS Mode, p.insno AS InsNo, p.insdate AS InsDate, p.bank AS Bank, p.favour AS Favour, CAST(p.amount AS INTEGER) AS Amount, p.status AS Status
FROM enr_payment p JOIN enr_registration r ON r.eno = p.eno
WHERE date(p.insdate) BETWEEN @date1 AND @date2
  AND (@centres = '*' OR instr(',' || @centres || ',', ',' || r.centre || ',') > 0)
ORDER BY r.centre, p.insdate, p.id;
