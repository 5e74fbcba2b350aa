-- Log of each registration pushed to the CRM and the CRM's reply.
INSERT INTO SalesForce_API_Response (API_Name, API_Response, RegistrationId, FirstName, LastName, Phone, Email, TestDate,
  Program, TestMode, TestCenter, InsertedVia, Response_Status, Response_Message, MsgBody, ResultUrl, InsertedOn)
VALUES (@API_Name, @API_Response, @RegistrationId, @FirstName, @LastName, @Phone, @Email, @TestDate, @Program, @TestMode,
  @TestCenter, @InsertedVia, @Response_Status, @Response_Message, @MsgBody, @ResultUrl, datetime('now'));
