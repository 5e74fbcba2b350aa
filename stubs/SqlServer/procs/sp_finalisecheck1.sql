-- Finalise check: NO1 profile incomplete, NO2 TAB payment missing, else OK (no row: unknown regno).
SELECT CASE WHEN profile_ok = 0 THEN 'NO1' WHEN tab_paid = 0 THEN 'NO2' ELSE 'OK' END AS Status
FROM enr_registration WHERE regno = @regno;
