-- The centres a user may message and the user's credit (@UserID: "id-name"); "NA" without rights.
SELECT COALESCE(r.centres, 'NA') AS EligibleCentres, COALESCE(r.credit, 0) AS Credit
FROM (SELECT 1) LEFT JOIN wa_rights r ON r.userid = substr(@UserID, 1, instr(@UserID || '-', '-') - 1);
