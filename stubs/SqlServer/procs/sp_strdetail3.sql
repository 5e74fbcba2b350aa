-- An enrolled student for the tax revision acknowledgement: 0 eno, 1 name, 2 father, 3 centre, 4 program, 5 batch.
SELECT eno, fname || ' ' || lname AS name, father, centre, program, COALESCE(batch, '') AS batch
FROM enr_registration WHERE eno = @eno;
