-- Axis bank collections whose chosen date (@DateType: CR Date, First ProcessedOn Date or Last
-- ProcessedOn Date) falls between @date1 and @date2; an Error row when no date type is given.
SELECT txnid AS TxnId, eno AS ENo, studentname AS StudentName, centre AS Centre, amount AS Amount,
       crdate AS CRDate, firstprocessedon AS FirstProcessedOn, lastprocessedon AS LastProcessedOn
FROM axis_txns
WHERE date(CASE @DateType WHEN 'CR Date' THEN crdate WHEN 'First ProcessedOn Date' THEN firstprocessedon
                          WHEN 'Last ProcessedOn Date' THEN lastprocessedon END) BETWEEN @date1 AND @date2
UNION ALL
SELECT 'Error: no date type', NULL, NULL, NULL, NULL, NULL, NULL, NULL
WHERE COALESCE(@DateType, '') NOT IN ('CR Date', 'First ProcessedOn Date', 'Last ProcessedOn Date');
