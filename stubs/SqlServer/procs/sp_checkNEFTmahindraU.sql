-- Ties the NEFT account to the enrolment.
UPDATE enr_neft SET eno = @eno WHERE acno = @applid;
SELECT CASE WHEN changes() > 0 THEN 'Updated' ELSE 'Error: account ' || @applid || ' not found' END AS Result;
