-- Gives each collected instrument of the registration an instrument id; a row only on error.
UPDATE enr_instrument SET insid = 'I' || printf('%06d', id) WHERE regno = @regno AND insid IS NULL;
SELECT 'Error: no instruments for ' || @regno AS Result WHERE NOT EXISTS (SELECT 1 FROM enr_instrument WHERE regno = @regno);
