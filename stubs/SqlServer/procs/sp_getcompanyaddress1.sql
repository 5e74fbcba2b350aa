-- A company (@ccode): 0 its name, 1 its address line.
SELECT c.name, COALESCE(a.address, '') AS address FROM companies c LEFT JOIN enr_company a ON a.ccode = c.companycode
WHERE c.companycode = @ccode;
