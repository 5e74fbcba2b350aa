-- Denies a fee calculation sheet: records the reason and the user; "Updated", or "Error".
UPDATE enr_feecalc SET status = 'Denied', reason = @reason, updated_by = @User WHERE slno = @slno;
UPDATE enr_registration SET status = 'Denied' WHERE regno = (SELECT regno FROM enr_feecalc WHERE slno = @slno);
SELECT CASE WHEN changes() > 0 THEN 'Updated' ELSE 'Error' END AS Result;
