-- Clears the eschedule rows of a registration whose checker rejected them and puts it back to
-- "Fee calculation pending". Nothing is returned on success; an unknown regno gives an error row.
DELETE FROM enr_feeline WHERE regno = @regno AND kind = 'eschedule';
UPDATE enr_registration SET status = 'Fee calculation pending' WHERE regno = @regno;
SELECT 'Error: unknown registration ' || @regno AS Result WHERE NOT EXISTS (SELECT 1 FROM enr_registration WHERE regno = @regno);
