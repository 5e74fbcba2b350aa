-- The student's billing state and mailing address, for registration @RegNo of student @sid; "Updated" or "Fail".
UPDATE enr_registration SET mailing_state = @MailingState, addl1 = @AddL1, addl2 = @AddL2, city = @City, pin = @PIN
WHERE regno = @RegNo AND sid = @sid;
SELECT CASE WHEN changes() > 0 THEN 'Updated' ELSE 'Fail: registration ' || @RegNo || ' of SID ' || COALESCE(@sid, '') || ' not found' END AS Result;
