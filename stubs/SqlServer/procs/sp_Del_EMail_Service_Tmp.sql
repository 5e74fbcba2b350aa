-- Empties the user's e-mail staging rows before an import.
DELETE FROM EMail_Service_Tmp WHERE UserID = @Userid;
SELECT 'Deleted' AS result;
