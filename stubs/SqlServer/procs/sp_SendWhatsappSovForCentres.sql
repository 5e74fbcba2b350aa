-- @Options "Select": the user's queued, unsent messages (template, channel, mobile, language, P1, P2,
-- P3, message, id); "Update": records the send result @SentRemarks of message @ID.
SELECT template_name, channel, mobile, language, P1, P2, P3, msg, CAST(AutoID AS TEXT) AS AutoID
FROM msg_outbox WHERE @Options = 'Select' AND userid = @User AND sentremarks IS NULL ORDER BY AutoID;
UPDATE msg_outbox SET sentremarks = @SentRemarks, sentcentre = @CentCode, senton = GETDATE()
WHERE @Options = 'Update' AND AutoID = CAST(@ID AS INTEGER) AND userid = @User;
