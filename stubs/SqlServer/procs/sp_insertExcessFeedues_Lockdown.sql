-- Adds an excess fee due to an enrolment and returns it in the fee grid's 12 columns (see
-- sp_OL_get_FeeLines), or "Error: ..." in column 0.
INSERT INTO enr_due (eno, category, favour, duedate, mode, amount, stax, eby, eon)
SELECT @eno, @feecategory, @fav, date('now'), @mode, @Excessamount, round(@Excessamount * @instax / 100.0, 2), @eby, GETDATE()
WHERE EXISTS (SELECT 1 FROM enr_registration WHERE eno = @eno);
SELECT COALESCE(CAST(d.id AS TEXT), 'Error: enrollment ' || COALESCE(@eno, '') || ' not found') AS Sno, d.category, d.favour, d.duedate,
  'Excess fee' AS FeeHead, CAST(d.amount AS INTEGER) AS Amount, @instax AS Tax, d.mode, 0 AS ClubId, '' AS Schol, '' AS SchVal, 'No' AS Refundable
FROM (SELECT 1) LEFT JOIN enr_due d ON d.id = (SELECT MAX(id) FROM enr_due WHERE eno = @eno AND eby = @eby) AND EXISTS (SELECT 1 FROM enr_registration WHERE eno = @eno);
