-- A sibling's enrolment must exist: "OK <name>" or "Error: ...".
SELECT COALESCE((SELECT 'OK ' || fname || ' ' || lname FROM enr_registration WHERE eno = CAST(@ENo AS TEXT)),
                'Error: enrollment ' || @ENo || ' not found') AS Result;
