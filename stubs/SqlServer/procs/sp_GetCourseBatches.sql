-- params: @Centre, @MinSeats
-- The active batches of a centre with at least @MinSeats seats, and the fee with 18% GST.
SELECT BatchId, CourseCode, Centre, Fee, Seats, StartsOn, Active,
       ROUND(Fee * 1.18, 2) AS "FeeWithGST:decimal"
FROM CourseBatch
WHERE Centre = @Centre AND Seats >= @MinSeats AND Active = 1
ORDER BY StartsOn;
