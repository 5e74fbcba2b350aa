SELECT DISTINCT category FROM enr_lk_account ORDER BY category;
