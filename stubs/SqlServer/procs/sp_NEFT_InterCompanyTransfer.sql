-- The NEFT credit of @SourceUTR: name, registration number, company, amount, credited on, account;
-- an ERROR row when the UTR is unknown.
SELECT studentname AS StudentName, regno AS AppNumber, company AS CurrentCompany, amount AS Amount,
       creditedon AS CreditedOn, acno AS CurrentCompanyAc
FROM neft_credits WHERE utr = @SourceUTR
UNION ALL
SELECT 'ERROR: UTR not found', NULL, NULL, NULL, NULL, NULL
WHERE NOT EXISTS (SELECT 1 FROM neft_credits WHERE utr = @SourceUTR);
