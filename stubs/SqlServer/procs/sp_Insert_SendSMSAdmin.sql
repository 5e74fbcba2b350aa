-- Logs one admin SMS send (006 InstantSendSMSC.SaveSendSMSLog).
INSERT INTO SendSMSAdmin (MsgType, MobNo, Msg, TemplateID, SentStatus, SenderID, InsertedVia, InsertedOn)
VALUES (@MsgType, @MobNo, @Msg, @TemplateID, @SentStatus, @SenderID, @InsertedVia, GETDATE());
