-- The online payments of a registration that no instrument uses yet: 0 serial, 1 amount, 2 date paid,
-- 3 transaction no.
SELECT id AS slno, CAST(amount AS INTEGER) AS amount, paidon, txnno FROM enr_online o
WHERE regno = @regno AND NOT EXISTS (SELECT 1 FROM enr_instrument i WHERE i.mode = 'Online' AND i.insno = CAST(o.id AS TEXT));
