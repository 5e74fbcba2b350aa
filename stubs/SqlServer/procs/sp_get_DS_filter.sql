-- The account names of the instruments sp_getfdues lists for the same centres and dates.
SELECT DISTINCT accountname AS Accountname FROM fin_instruments
WHERE slipno IS NULL AND instr(',' || @centres, ',' || centre || ',') > 0 AND date(insdate) BETWEEN @date1 AND @date2
ORDER BY accountname;
