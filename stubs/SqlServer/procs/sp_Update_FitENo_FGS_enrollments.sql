-- Maps an FGS enrolment number to the SOLRENOR enrolment.
UPDATE enr_registration SET fgs_eno = @FGS_ENo WHERE eno = @Fit_ENo;
SELECT CASE WHEN changes() > 0 THEN 'FGS ENo ' || @FGS_ENo || ' mapped to ' || @Fit_ENo ELSE 'Error: enrollment ' || @Fit_ENo || ' not found' END AS Result;
