-- A gateway order: 0 status (Available / Already Used / Not Available), 1 gateway, 2 amount, 3 date, 4 txn no.
SELECT CASE WHEN o.orderid IS NULL THEN 'Not Available' WHEN o.used = 1 THEN 'Already Used' ELSE 'Available' END AS Status,
  COALESCE(o.gateway, '') AS Gateway, CAST(o.amount AS INTEGER) AS Amount, o.paidon, o.txnno
FROM (SELECT 1) LEFT JOIN enr_pgorder o ON o.orderid = @OrderId_Or_ConfirmationNo;
