-- How many more WhatsApp messages can be sent today: the daily limit less today's sent messages.
SELECT (SELECT dailylimit FROM wa_settings) -
       (SELECT COUNT(*) FROM msg_outbox WHERE sentremarks = 'Success' AND date(senton) = date(GETDATE())) AS Balance;
