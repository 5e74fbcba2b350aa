-- Logs one MyPAT registration attempt.
INSERT INTO enr_mypat_log (jobid, enrollmentno, firstname, lastname, registrationdate, mobile, email, status, insertedvia, json, on_)
VALUES (@registrationJobId, @enrollmentNo, @firstName, @lastName, @registrationDate, @mobile, @email, @RegStatus, @InsertedVia, @json_Msg, GETDATE());
