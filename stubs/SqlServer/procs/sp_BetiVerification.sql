-- The student's gender (F or M) by registration or enrolment number.
SELECT gender FROM enr_registration WHERE regno = CAST(@RegOrENo AS TEXT) OR eno = CAST(@RegOrENo AS TEXT);
