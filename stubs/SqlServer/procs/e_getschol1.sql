-- The heads of a scholarship: 0 fee head, 1 unit (PER or VAL), 2 value, 3 programs (* = all), 4 centres (* = all).
SELECT feehead, unit, value, programs, centres FROM enr_schol WHERE schtype = @scholtype AND schgroup = @scholgroup;
