-- @Option 0: a one-line summary in the first cell; 1: every registered student's status; 2: form
-- entered, enrolment not completed; 3: NEFT paid, no form entry, no enrolment.
SELECT 'The enrollment status of All Centres (' || n || ' students, ' || e || ' enrolled)' AS Centre,
       NULL AS RegNo, NULL AS StudentName, NULL AS NEFTUTR, NULL AS FormEntry, NULL AS ENo, NULL AS Status
FROM (SELECT COUNT(*) AS n, COUNT(eno) AS e FROM enr_pending_status) WHERE @Option = '0'
UNION ALL
SELECT centre, regno, studentname, neftutr, CASE WHEN formentry = 1 THEN 'Yes' ELSE 'No' END, eno,
       CASE WHEN eno IS NOT NULL THEN 'Enrolled' WHEN formentry = 1 THEN 'Form entry made' WHEN neftutr IS NOT NULL THEN 'NEFT made' ELSE 'Registered' END
FROM enr_pending_status
WHERE @Option = '1' OR (@Option = '2' AND formentry = 1 AND eno IS NULL)
   OR (@Option = '3' AND neftutr IS NOT NULL AND formentry = 0 AND eno IS NULL);
