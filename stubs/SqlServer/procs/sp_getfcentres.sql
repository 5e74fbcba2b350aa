-- Centres a user may deposit instruments for (@user: the user id), each "code - name".
SELECT c.code || ' - ' || c.name AS centre
FROM fin_centre_users u JOIN fin_centres c ON c.code = u.code
WHERE u.userid = @user ORDER BY c.code;
