-- Queues the user's imported e-mail rows (campaign, subject, body; the recipient's address and name
-- as P1 and P2) and answers the number queued; an Error row when nothing is staged.
SELECT CASE WHEN NOT EXISTS (SELECT 1 FROM EMail_Service_Tmp WHERE UserID = @Userid) THEN 'Error: Nothing imported.'
            ELSE CAST((SELECT COUNT(*) FROM EMail_Service_Tmp WHERE UserID = @Userid) AS TEXT) END AS result;
INSERT INTO msg_outbox (template_name, channel, mobile, language, P1, P2, P3, msg, userid, insertedvia, queuedon)
SELECT CampaignName, 'EMail', Mobile, 'en', EMailID, COALESCE(Name, ''), MailSubject, MailBodyMsg, @Userid, @InsertedVia, GETDATE()
FROM EMail_Service_Tmp WHERE UserID = @Userid;
DELETE FROM EMail_Service_Tmp WHERE UserID = @Userid;
