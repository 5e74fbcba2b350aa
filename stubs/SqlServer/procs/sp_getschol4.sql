-- The fee calculation sheet of a registration; column 10 is its slno.
SELECT f.regno, r.fname || ' ' || r.lname AS Name, r.centre, r.program, f.feeplan, f.status, f.created_by, f.created_on,
       f.reason, f.updated_by, f.slno
FROM enr_feecalc f JOIN enr_registration r ON r.regno = f.regno WHERE f.regno = @regno ORDER BY f.slno DESC;
