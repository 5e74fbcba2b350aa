-- The rights codes of a staff user (@user: the user id).
SELECT rights AS rights FROM staff_users WHERE userid = @user;
