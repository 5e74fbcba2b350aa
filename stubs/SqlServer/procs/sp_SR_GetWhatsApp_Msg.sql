-- The text of template @TempName.
SELECT message AS Message FROM wa_templates WHERE templatename = @TempName;
