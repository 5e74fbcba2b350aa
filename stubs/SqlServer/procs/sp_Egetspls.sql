-- What a manager oversees (empty for other users); @userid: the user id.
SELECT spls AS spls FROM staff_users WHERE userid = @userid;
