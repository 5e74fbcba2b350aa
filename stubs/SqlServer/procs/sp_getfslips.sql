-- Deposit slips of a centre's instruments deposited between @date1 and @date2 (yyyy-MM-dd).
SELECT DISTINCT slipno AS slipno FROM fin_instruments
WHERE centre = @centre AND slipno IS NOT NULL AND date(depositdate) BETWEEN @date1 AND @date2
ORDER BY slipno;
