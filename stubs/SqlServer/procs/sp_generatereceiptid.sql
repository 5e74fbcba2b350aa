-- Gives each instrument of the registration a receipt id; a row only on error.
UPDATE enr_instrument SET receiptid = 'RC' || printf('%06d', id) WHERE regno = @regno AND receiptid IS NULL;
SELECT 'Error: instrument ids missing for ' || @regno AS Result WHERE EXISTS (SELECT 1 FROM enr_instrument WHERE regno = @regno AND insid IS NULL);
