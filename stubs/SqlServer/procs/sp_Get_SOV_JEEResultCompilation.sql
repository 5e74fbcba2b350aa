-- JEE results of the enrolled students of the centres in @CC ("61,62").
SELECT centre AS Centre, eno AS ENo, studentname AS StudentName, rollno AS RollNo, percentile AS Percentile, crlrank AS CRLRank
FROM jee_results WHERE instr(',' || replace(@CC, ' ', '') || ',', ',' || centre || ',') > 0
ORDER BY centre, crlrank;
