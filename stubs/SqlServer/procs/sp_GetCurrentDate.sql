-- The server's date and time (column 0), the registration date RegNrlT sends to the CRM.
SELECT strftime('%Y-%m-%d %H:%M', 'now', 'localtime') AS CurrentDate;
