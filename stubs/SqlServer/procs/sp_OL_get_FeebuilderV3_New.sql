-- Builds the registration's fee lines from the three chosen plans (SOLRENOR, Megacosm, Edfora), less the
-- scholarships recorded for it, and opens its fee calculation sheet; one column: a summary, or "Error: ...".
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
-- The scholarships recorded for the registration (feecalc2A: enr_moreschol, comma-separated fee heads
-- and values) lower the new lines of their heads: "Per" takes that per cent off each line of the
-- head, "Val" takes the value off the head's first line; the line keeps the names and the discount.
WITH RECURSIVE pick(name, perorval, head, val, resth, restv) AS (
  SELECT schname, perorval, NULL, NULL, heads || ',', vals || ',' FROM enr_moreschol WHERE regno = @regno
  UNION ALL
  SELECT name, perorval, trim(substr(resth, 1, instr(resth, ',') - 1)), trim(substr(restv, 1, instr(restv, ',') - 1)),
    substr(resth, instr(resth, ',') + 1), substr(restv, instr(restv, ',') + 1) FROM pick WHERE instr(resth, ',') > 0),
disc(id, names, d) AS (
  SELECT l.id, group_concat(p.name, ', '), SUM(CASE WHEN p.perorval = 'Per' THEN l.amount * p.val / 100.0 ELSE p.val * 1.0 END)
  FROM enr_feeline l JOIN pick p ON p.head = l.feehead
  WHERE l.regno = @regno AND l.kind = 'fee' AND l.schol IS NULL AND l.amount <> 0
    AND (p.perorval = 'Per' OR l.id = (SELECT MIN(f.id) FROM enr_feeline f WHERE f.regno = l.regno AND f.kind = 'fee' AND f.feehead = l.feehead))
  GROUP BY l.id)
UPDATE enr_feeline SET stax = stax * (amount - (SELECT d FROM disc WHERE disc.id = enr_feeline.id)) / amount,
  amount = amount - (SELECT d FROM disc WHERE disc.id = enr_feeline.id),
  schol = (SELECT names FROM disc WHERE disc.id = enr_feeline.id),
  schval = (SELECT CASE WHEN d = CAST(d AS INTEGER) THEN CAST(d AS INTEGER) ELSE round(d, 2) END FROM disc WHERE disc.id = enr_feeline.id)
WHERE id IN (SELECT id FROM disc)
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
