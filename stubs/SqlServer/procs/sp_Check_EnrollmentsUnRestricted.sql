-- "OK", the deferred instalment number and its start when the registration may defer payment.
SELECT 'OK' AS Status, printf('%06d', insno) AS DeferedInsNo, insno AS DefInsNo FROM enr_unrestricted WHERE regno = @Regno;
