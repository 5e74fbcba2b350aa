-- Batches and seats per centre.
SELECT Centre, COUNT(*) AS Batches, SUM(Seats) AS Seats, MIN(StartsOn) AS "FirstStart:datetime"
FROM CourseBatch
GROUP BY Centre
ORDER BY Centre;
