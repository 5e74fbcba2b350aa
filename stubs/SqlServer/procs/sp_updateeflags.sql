-- Marks the registration enrolled.
UPDATE enr_registration SET status = 'Enrolled' WHERE regno = @regno;
UPDATE enr_feecalc SET status = 'Enrolled' WHERE regno = @regno;
