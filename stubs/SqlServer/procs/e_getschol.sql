-- Scholarship names of a type.
SELECT DISTINCT schgroup AS Name FROM enr_schol WHERE schtype = @scholtype ORDER BY schgroup;
