-- Banks for RegNrlT's bank list (column 0).
SELECT BankName FROM sr_bank;
