-- Status of link payments: the payment-link payments asked for registration @regno (feecalc5's PG
-- instalments, sp_Sov_Feecalc5_PG) and where each stands.
SELECT regno AS RegNo, paymenttype AS PaymentType, company AS Company, CAST(amount AS INTEGER) AS Amount, status AS Status
FROM enr_pglink WHERE regno = @regno ORDER BY id;
