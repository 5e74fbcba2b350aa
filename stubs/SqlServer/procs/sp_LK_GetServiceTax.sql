SELECT rate FROM enr_lk_stax;
