-- The scholarships picked for a registration (@eno holds its regno), as one line.
SELECT COALESCE(group_concat(schname || ' (' || vals || CASE WHEN perorval = 'Per' THEN '%' ELSE '' END || ')', ', '), '') AS Schol
FROM enr_moreschol WHERE regno = @eno;
