-- 006 InstantSendSMSC's logs: one row per OTP/SMS send (sp_Insert_OTP_LOG) and per admin SMS (sp_Insert_SendSMSAdmin).
CREATE TABLE OTP_LOG (
  Id INTEGER PRIMARY KEY,
  MobileNo NVARCHAR(20), TemplateID NVARCHAR(50), OTP NVARCHAR(20), OTPMsg NVARCHAR(1000), Mode NVARCHAR(50),
  InsertedVia NVARCHAR(200), Remarks NVARCHAR(200), InsertedOn DATETIME
);
CREATE TABLE SendSMSAdmin (
  Id INTEGER PRIMARY KEY,
  MsgType NVARCHAR(50), MobNo NVARCHAR(20), Msg NVARCHAR(1000), TemplateID NVARCHAR(50), SentStatus INT,
  SenderID NVARCHAR(20), InsertedVia NVARCHAR(200), InsertedOn DATETIME
);
