-- Seed for 001 DBClass's example and tests: course batches at the centres.
CREATE TABLE CourseBatch (
  BatchId INTEGER PRIMARY KEY,
  CourseCode NVARCHAR(20) NOT NULL,
  Centre NVARCHAR(50) NOT NULL,
  Fee MONEY NOT NULL,
  Seats INT NOT NULL,
  StartsOn DATETIME NOT NULL,
  Active BIT NOT NULL
);
INSERT INTO CourseBatch (CourseCode, Centre, Fee, Seats, StartsOn, Active) VALUES
  ('JEE-2Y', 'Hyderabad', 95000.00, 40, '2025-06-02 09:00:00', 1),
  ('NEET-1Y', 'Hyderabad', 72500.50, 25, '2025-07-01 09:00:00', 1),
  ('JEE-2Y', 'Vijayawada', 88000.00, 60, '2025-06-09 09:30:00', 1),
  ('FOUND-9', 'Vijayawada', 30000.00, 15, '2025-05-20 16:00:00', 0),
  ('NEET-1Y', 'Guntur', 70000.00, 35, '2025-07-07 09:00:00', 1);
