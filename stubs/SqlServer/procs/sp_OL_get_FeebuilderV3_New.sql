-- Builds the registration's fee lines from the three chosen plans (SOLRENOR, Megacosm, Edfora) and
-- opens its fee calculation sheet; one column: a summary, or "Error: ...".
DELETE FROM enr_feeline WHERE regno = @regno AND kind = 'fee'
  AND EXISTS (SELECT 1 FROM enr_feeplan WHERE company = 'SOLRENOR' AND plan = @FeePlanSOLRENOR)
  AND EXISTS (SELECT 1 FROM enr_feeplan WHERE company = 'Megacosm' AND plan = @FeePlanMega)
  AND EXISTS (SELECT 1 FROM enr_feeplan WHERE company = 'Edfora' AND plan = @FeePlanEdfora);
INSERT INTO enr_feeline (regno, kind, category, favour, duedate, mode, feehead, amount, stax, refundable, clubid, splitid)
SELECT @regno, 'fee', p.category, p.favour, date('now', '+' || p.dueoffset || ' days'), p.mode, p.feehead, p.amount, p.stax, 'No', p.seq, p.seq
FROM enr_feeplan p
WHERE ((p.company = 'SOLRENOR' AND p.plan = @FeePlanSOLRENOR) OR (p.company = 'Megacosm' AND p.plan = @FeePlanMega) OR (p.company = 'Edfora' AND p.plan = @FeePlanEdfora))
  AND EXISTS (SELECT 1 FROM enr_registration WHERE regno = @regno)
  AND EXISTS (SELECT 1 FROM enr_feeplan WHERE company = 'SOLRENOR' AND plan = @FeePlanSOLRENOR)
  AND EXISTS (SELECT 1 FROM enr_feeplan WHERE company = 'Megacosm' AND plan = @FeePlanMega)
  AND EXISTS (SELECT 1 FROM enr_feeplan WHERE company = 'Edfora' AND plan = @FeePlanEdfora);
INSERT INTO enr_feecalc (regno, feeplan, status, created_by, created_on)
SELECT @regno, @FeePlanSOLRENOR, 'Fee calculation pending', NULL, GETDATE() WHERE EXISTS (SELECT 1 FROM enr_feeline WHERE regno = @regno AND kind = 'fee')
  AND NOT EXISTS (SELECT 1 FROM enr_feecalc WHERE regno = @regno);
UPDATE enr_registration SET feeplan = @FeePlanSOLRENOR, feecalc_on = GETDATE() WHERE regno = @regno;
SELECT CASE WHEN NOT EXISTS (SELECT 1 FROM enr_registration WHERE regno = @regno) THEN 'Error: registration ' || @regno || ' not found'
            WHEN (SELECT COUNT(*) FROM enr_feeline WHERE regno = @regno AND kind = 'fee') = 0 THEN 'Error: no fee plan ' || @FeePlanSOLRENOR || '/' || @FeePlanMega || '/' || @FeePlanEdfora
            ELSE (SELECT COUNT(*) || ' fee lines, total ' || CAST(SUM(amount) AS INTEGER) FROM enr_feeline WHERE regno = @regno AND kind = 'fee') END AS Result;
