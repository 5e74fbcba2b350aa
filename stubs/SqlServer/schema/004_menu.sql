-- Part 004 Home menu: a user with every rights code that Home's items check at click time
-- (XED/XAO exports, XID fee dues, CORC modify class, WAP/CSMS/EMS/CCD shown items) besides
-- Home_Load's codes; 13983 is one of the user ids Home_Load opens Admin and Corporate for.
INSERT INTO staff_users VALUES
  ('13983', 'SUNITA', 'sunita123', 'DL01', '*', 'UPI,ADDR,REF,ENM,SMSD,ENRS,OSTR,FPVC,QRMR,XED,XAO,XID,CORC,WAP,CSMS,EMS,CCD', '12001', 'OK');
INSERT INTO staff_finaccess VALUES ('13983', 'Yes', NULL);
