-- @Option "RegNo<regno>": the enrolment of that registration in the 17 columns EnrollmentAPI reads;
-- @Option "Insert": logs the CRM's reply.
SELECT r.regno AS registrationId, r.eno AS studentid, r.eno_date AS enrollmentdate, r.eno_date AS Commencedate, '' AS c4, '' AS c5,
  r.sid, r.feeplan AS feeplancode, COALESCE(f.updated_by, f.created_by, '') AS enrolledby, '0' AS cautiondeposit,
  r.centre AS pstudycentre, r.centre AS cstudycentre, r.program AS pprogram, r.program AS cprogram, '' AS transdate,
  COALESCE(r.batch, '') AS admissionbatch, 'Finalised' AS Remarks
FROM enr_registration r LEFT JOIN enr_feecalc f ON f.regno = r.regno
WHERE @Option LIKE 'RegNo%' AND r.regno = substr(@Option, 6) AND r.eno IS NOT NULL;
INSERT INTO enr_crm_log (registrationid, enrollmentno, feeplancode, response_status, response_message, bodymsg, insertedvia, on_)
SELECT @Registrationid, @EnrollmentNo, @feeplancode, @Response_Status, @Response_Message, @bodyMsg, @InsertedVia, GETDATE() WHERE @Option = 'Insert';
