-- The student's SID of registration @regno.
SELECT sid FROM enr_registration WHERE regno = @regno;
