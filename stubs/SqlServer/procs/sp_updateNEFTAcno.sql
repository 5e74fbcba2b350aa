-- Uses a NEFT payment of the registration for an instrument.
UPDATE enr_neft SET used = 1, insid = @insid WHERE id = (SELECT id FROM enr_neft WHERE regno = @regno AND used = 0 AND favour = @fav AND amount >= @amt ORDER BY id LIMIT 1);
SELECT CASE WHEN changes() > 0 THEN 'Updated' ELSE 'Error: no NEFT payment of ' || @amt || ' for ' || @regno END AS Result;
