-- The WhatsApp templates a user may choose.
SELECT templatename AS TemplateName FROM wa_templates ORDER BY templatename;
