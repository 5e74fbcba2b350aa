-- Banks an instrument can be drawn from.
SELECT bank FROM enr_bank ORDER BY bank;
