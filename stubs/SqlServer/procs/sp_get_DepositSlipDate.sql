-- The deposit date (ddMMyyyy) of slip @slipno at centre @Centre.
SELECT strftime('%d%m%Y', depositdate) AS depositdate FROM fin_instruments
WHERE slipno = @slipno AND centre = @Centre LIMIT 1;
