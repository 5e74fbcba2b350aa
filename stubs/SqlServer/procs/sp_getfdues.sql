-- Instruments not yet deposited at the centres of @centres ("05,61,") dated @date1..@date2. Column 0 is
-- the instrument id, 3 its number, 9 the account (Accountname) the grid filters and checks on.
SELECT insid AS InsId, centre AS Centre, eno AS ENo, insno AS InsNo, strftime('%d-%m-%Y', insdate) AS InsDate,
       bank AS Bank, amount AS Amount, studentname AS StudentName, feehead AS FeeHead, accountname AS Accountname
FROM fin_instruments
WHERE slipno IS NULL AND instr(',' || @centres, ',' || centre || ',') > 0 AND date(insdate) BETWEEN @date1 AND @date2
ORDER BY centre, insdate, insid;
