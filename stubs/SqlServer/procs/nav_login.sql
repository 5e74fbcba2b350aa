-- Signs a staff user in: the centre list, the user as "id-name" and the user's centre, or an "Error:" message.
SELECT centres AS centres, userid || '-' || name AS username, rccode AS rccode
FROM staff_users WHERE userid = @user AND password = @pass
UNION ALL
SELECT 'Error:Invalid user name or password.', NULL, NULL
WHERE NOT EXISTS (SELECT 1 FROM staff_users WHERE userid = @user AND password = @pass);
