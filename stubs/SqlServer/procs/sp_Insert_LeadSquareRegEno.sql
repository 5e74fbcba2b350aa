-- params: @RegNo_Or_ENo, @LeadSqr_Response, @InsertedVia
-- Logs one push of a registration or enrolment to the CRM with the CRM's reply.
INSERT INTO LeadSquareRegEno (RegNo_Or_ENo, LeadSqr_Response, InsertedVia) VALUES (@RegNo_Or_ENo, @LeadSqr_Response, @InsertedVia);
