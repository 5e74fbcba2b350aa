-- Empties the user's WhatsApp staging rows before an import.
DELETE FROM SendWhatsApp_Sov_Tmp WHERE SovUserid = @Userid;
SELECT 'Deleted' AS result;
