-- "OK" when @AcNo is an account of company @Companyname (other than the source company), else "NA".
SELECT CASE WHEN EXISTS (SELECT 1 FROM neft_company_accounts WHERE company = @Companyname AND acno = @AcNo)
             AND @Companyname <> COALESCE(@SourceCompany, '') THEN 'OK' ELSE 'NA' END AS result;
