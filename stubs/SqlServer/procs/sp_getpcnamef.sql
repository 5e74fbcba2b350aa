-- A program's name by its code (@pc).
SELECT name FROM enr_program WHERE code = @pc;
