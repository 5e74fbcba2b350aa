-- Logs one OTP/SMS send (006 InstantSendSMSC.SaveSMSLog).
INSERT INTO OTP_LOG (MobileNo, TemplateID, OTP, OTPMsg, Mode, InsertedVia, Remarks, InsertedOn)
VALUES (@MobileNo, @TemplateID, @OTP, @OTPMsg, @Mode, @InsertedVia, @Remarks, GETDATE());
