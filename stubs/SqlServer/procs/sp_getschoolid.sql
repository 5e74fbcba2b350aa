-- Fetch School: schools matching the city, PIN and name given (an empty one matches all).
-- Column 1 is the school id.
SELECT SchoolName, SchoolId, City, PIN FROM sr_school
WHERE (COALESCE(@scity, '') = '' OR City LIKE '%' || @scity || '%') AND (COALESCE(@spin, '') = '' OR PIN = @spin)
  AND (COALESCE(@school, '') = '' OR SchoolName LIKE '%' || @school || '%')
ORDER BY SchoolName;
