-- The fee plan of enrolment @eno; "NA" when the enrolment has none. No row for an unknown enrolment.
SELECT COALESCE(feeplan, 'NA') AS feeplan FROM fin_enrolment_feeplans WHERE eno = @eno;
