-- An enrolled student's data by @Option (Feedue, payments, transfers, feeduecancel, paymentcancel,
-- neftpayment, AxisBtxn, BatchInfo), in one shape: the screen hides column 0 (payments: column 1).
SELECT id AS Id, eno AS ENo, category AS Item, favour AS Detail, duedate AS Date, mode AS Mode, CAST(amount AS INTEGER) AS Amount, CAST(stax AS INTEGER) AS Extra
  FROM enr_due WHERE @Option = 'Feedue' AND eno = @eno AND status = 'Active'
UNION ALL SELECT insid, eno, receiptid, bank || ' ' || insno, insdate, mode, CAST(amount AS INTEGER), favour
  FROM enr_payment WHERE @Option = 'payments' AND eno = @eno AND status = 'Active'
UNION ALL SELECT id, eno, fromcentre || ' -> ' || tocentre, fromprog || ' -> ' || toprog, transdate, '', NULL, ''
  FROM enr_transfer WHERE @Option = 'transfers' AND eno = @eno
UNION ALL SELECT id, eno, category, favour, duedate, mode, CAST(amount AS INTEGER), CAST(stax AS INTEGER)
  FROM enr_due WHERE @Option = 'feeduecancel' AND eno = @eno AND status = 'Cancelled'
UNION ALL SELECT id, eno, insid, bank || ' ' || insno, insdate, mode, CAST(amount AS INTEGER), favour
  FROM enr_payment WHERE @Option = 'paymentcancel' AND eno = @eno AND status = 'Cancelled'
UNION ALL SELECT id, eno, acno, utr, paidon, 'NEFT', CAST(amount AS INTEGER), insid
  FROM enr_neft WHERE @Option = 'neftpayment' AND eno = @eno
UNION ALL SELECT id, eno, insid, insno, insdate, mode, CAST(amount AS INTEGER), ''
  FROM enr_payment WHERE @Option = 'AxisBtxn' AND eno = @eno AND bank = 'Axis Bank'
UNION ALL SELECT rowid, eno, batch, timing, startdate, '', NULL, ''
  FROM enr_batch WHERE @Option = 'BatchInfo' AND eno = @eno;
