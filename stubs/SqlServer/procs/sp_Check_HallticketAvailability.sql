-- Whether a registration's hall ticket can be had (@regno): one line saying so, or no row.
SELECT 'Hall ticket available: ' || r.RegNo || ' ' || r.StudentName || ', ' || p.ProgName || ', test on ' || r.TestDate AS status
FROM ht_registration r LEFT JOIN ht_programme p ON p.ProgCode = r.ProgCode WHERE r.RegNo = @regno;
