-- Allots the virtual numbers of @AllotmentNumbers ("9000000001,9000000002") to the centres in code
-- order: @Option "new" replaces the allotment, "Append" adds numbers not yet allotted. A number that
-- is not 10 digits refuses the whole list.
CREATE TEMP TABLE IF NOT EXISTS vn_in (pos INTEGER, num TEXT);
DELETE FROM vn_in;
WITH RECURSIVE s(pos, item, rest) AS (
  SELECT 0, NULL, replace(COALESCE(@AllotmentNumbers, ''), ' ', '') || ','
  UNION ALL SELECT pos + 1, substr(rest, 1, instr(rest, ',') - 1), substr(rest, instr(rest, ',') + 1) FROM s WHERE rest <> '')
INSERT INTO vn_in SELECT pos, item FROM s WHERE item IS NOT NULL AND item <> '';
SELECT CASE
  WHEN NOT EXISTS (SELECT 1 FROM vn_in) THEN 'Error: No numbers given.'
  WHEN EXISTS (SELECT 1 FROM vn_in WHERE length(num) <> 10 OR num GLOB '*[^0-9]*')
    THEN 'Error: Invalid number ' || (SELECT num FROM vn_in WHERE length(num) <> 10 OR num GLOB '*[^0-9]*' ORDER BY pos LIMIT 1)
  WHEN @Option NOT IN ('new', 'Append') THEN 'Error: Unknown option.'
  ELSE 'Updated: ' || (SELECT COUNT(*) FROM vn_in WHERE @Option = 'new' OR num NOT IN (SELECT virtualnumber FROM ems_virtual_numbers)) || ' numbers allotted.' END AS result;
DELETE FROM vn_in WHERE EXISTS (SELECT 1 FROM vn_in WHERE length(num) <> 10 OR num GLOB '*[^0-9]*') OR @Option NOT IN ('new', 'Append');
DELETE FROM ems_virtual_numbers WHERE @Option = 'new' AND EXISTS (SELECT 1 FROM vn_in);
INSERT INTO ems_virtual_numbers (virtualnumber, centre, updatedon)
SELECT n.num, c.code, GETDATE()
FROM (SELECT num, (SELECT COUNT(*) FROM ems_virtual_numbers) + ROW_NUMBER() OVER (ORDER BY pos) - 1 AS k
      FROM (SELECT num, MIN(pos) AS pos FROM vn_in WHERE num NOT IN (SELECT virtualnumber FROM ems_virtual_numbers) GROUP BY num)) n
JOIN (SELECT code, ROW_NUMBER() OVER (ORDER BY code) - 1 AS j FROM fin_centres) c ON c.j = n.k % (SELECT COUNT(*) FROM fin_centres)
ORDER BY n.k;
