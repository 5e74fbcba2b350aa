-- L1 approval check: NO when the approver (@user "id-name") made the fee calculation sheet, NO3
-- when nothing has been collected, NO1 profile incomplete, NO2 TAB payment missing, else OK.
SELECT CASE
  WHEN r.feecalc_by = substr(@user, 1, instr(@user || '-', '-') - 1) THEN 'NO'
  WHEN NOT EXISTS (SELECT 1 FROM enr_instrument i WHERE i.regno = r.regno AND i.amount > 0) THEN 'NO3'
  WHEN r.profile_ok = 0 THEN 'NO1'
  WHEN r.tab_paid = 0 THEN 'NO2'
  ELSE 'OK' END AS Status
FROM enr_registration r WHERE r.regno = @regno;
