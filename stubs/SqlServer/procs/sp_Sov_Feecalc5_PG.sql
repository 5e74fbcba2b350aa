-- Payment link / gateway checks of a registration (one column). CheckPaymentStatus: "Paid" when the
-- link payment came in, else "Notpaid". CheckPaymentStatusPG: records the gateway request for the
-- instalment and answers "OK: ...", or "Error: ..." when the amount is not positive.
INSERT INTO enr_pglink (regno, paymenttype, company, amount, status)
 SELECT @RegNo, @PaymentType, @Company, @Amount, 'Requested' WHERE @Option = 'CheckPaymentStatusPG' AND CAST(@Amount AS REAL) > 0;
SELECT CASE WHEN link_paid = 1 THEN 'Paid' ELSE 'Notpaid' END AS Status FROM enr_registration
 WHERE @Option = 'CheckPaymentStatus' AND regno = @regno
UNION ALL
SELECT CASE WHEN CAST(@Amount AS REAL) > 0 THEN 'OK: ' || @PaymentType || ' link for ' || @Company || ' ' || @Amount
            ELSE 'Error: amount must be positive' END WHERE @Option = 'CheckPaymentStatusPG';
