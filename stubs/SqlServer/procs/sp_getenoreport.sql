-- An enrolment by its number (or registration number): 0 eno, 1 regno, 2 sid, 3 feeplan, 4 -, 5
-- enrolled by, 6 centre, 7 program, 8 admission batch, 9 induction, 10 commencement, 11 -, 12 eno date,
-- 13 name, 14 father, 15 mother, 16 mailing address, 17 dob, 18 gender, 19 mobile, 20 email.
SELECT r.eno, r.regno, r.sid, r.feeplan, '' AS c4, COALESCE(f.updated_by, f.created_by, '') AS enrolledby, r.centre, r.program,
  COALESCE(r.batch, '') AS batch, '' AS induction, '' AS commencement, '' AS c11, r.eno_date, r.fname || ' ' || r.lname AS name,
  r.father, r.mother, TRIM(COALESCE(r.addl1, '') || ' ' || COALESCE(r.addl2, '') || ' ' || COALESCE(r.city, '') || ' ' || COALESCE(r.pin, '') || ' ' || COALESCE(r.mailing_state, '')) AS address,
  r.dob, r.gender, r.mobile, r.email
FROM enr_registration r LEFT JOIN enr_feecalc f ON f.regno = r.regno
WHERE (r.eno = @eno OR r.regno = @eno) AND r.eno IS NOT NULL;
