-- Part 005: the log of each push to the CRM (sp_Insert_LeadSquareRegEno).
CREATE TABLE LeadSquareRegEno (
  Id INTEGER PRIMARY KEY,
  RegNo_Or_ENo TEXT,          -- the registration or enrolment number sent
  LeadSqr_Response TEXT,      -- the CRM's reply body, or "Exec:"/"Exc:" and the error
  InsertedVia TEXT,
  InsertedOn DATETIME DEFAULT CURRENT_TIMESTAMP
);
