SELECT favour FROM enr_lk_account WHERE category = @AccCat ORDER BY favour;
