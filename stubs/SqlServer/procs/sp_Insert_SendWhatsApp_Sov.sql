-- Queues the user's imported rows for WhatsApp, the template's {1}..{3} filled from P1..P3, and
-- answers the number queued; an Error row when nothing is staged or the user's credit is short.
SELECT CASE
  WHEN NOT EXISTS (SELECT 1 FROM SendWhatsApp_Sov_Tmp WHERE SovUserid = @Userid) THEN 'Error: Nothing imported.'
  WHEN (SELECT COUNT(*) FROM SendWhatsApp_Sov_Tmp WHERE SovUserid = @Userid) >
       COALESCE((SELECT credit FROM wa_rights WHERE userid = substr(@Userid, 1, instr(@Userid || '-', '-') - 1)), 0)
    THEN 'Error: Credit limit exceeded.'
  ELSE CAST((SELECT COUNT(*) FROM SendWhatsApp_Sov_Tmp WHERE SovUserid = @Userid) AS TEXT) END AS result;
INSERT INTO msg_outbox (template_name, channel, mobile, language, P1, P2, P3, msg, userid, insertedvia, queuedon)
SELECT t.TemplateName, 'WhatsApp', t.Mobile, COALESCE(t.Language, 'en'), COALESCE(t.P1, ''), COALESCE(t.P2, ''), COALESCE(t.P3, ''),
       replace(replace(replace(w.message, '{1}', COALESCE(t.P1, '')), '{2}', COALESCE(t.P2, '')), '{3}', COALESCE(t.P3, '')),
       @Userid, 'Sov WhatsApp', GETDATE()
FROM SendWhatsApp_Sov_Tmp t JOIN wa_templates w ON w.templatename = t.TemplateName
WHERE t.SovUserid = @Userid
  AND (SELECT COUNT(*) FROM SendWhatsApp_Sov_Tmp WHERE SovUserid = @Userid) <=
      COALESCE((SELECT credit FROM wa_rights WHERE userid = substr(@Userid, 1, instr(@Userid || '-', '-') - 1)), 0);
UPDATE wa_rights SET credit = credit - changes() WHERE userid = substr(@Userid, 1, instr(@Userid || '-', '-') - 1);
DELETE FROM SendWhatsApp_Sov_Tmp WHERE SovUserid = @Userid;
