-- Level-3 rights of a user (@user: the user id): OK, OKK, or no row.
SELECT l3 AS l3 FROM staff_users WHERE userid = @user AND l3 IS NOT NULL;
