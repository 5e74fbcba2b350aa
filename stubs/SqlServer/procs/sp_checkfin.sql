-- Finance access of a user (@user: "id-name"): row 0 column 0 is Yes, YesOnlyFew or No; column 1 of
-- each row names a menu item that YesOnlyFew re-enables.
SELECT COALESCE((SELECT access FROM staff_finaccess WHERE userid = substr(@user, 1, instr(@user || '-', '-') - 1) LIMIT 1), 'No') AS access,
       f.item AS item
FROM (SELECT 1) LEFT JOIN staff_finaccess f ON f.userid = substr(@user, 1, instr(@user || '-', '-') - 1);
