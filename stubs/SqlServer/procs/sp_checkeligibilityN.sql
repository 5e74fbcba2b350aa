-- Eligibility of @class for schedule @schid: 1 no such open schedule, 3 class not admitted, 0 eligible.
SELECT CASE
  WHEN NOT EXISTS (SELECT 1 FROM sr_schedule WHERE ScheduleId = @schid AND Status = 'Open') THEN 1
  WHEN NOT EXISTS (SELECT 1 FROM sr_schedule WHERE ScheduleId = @schid AND instr(Classes, ',' || @class || ',') > 0) THEN 3
  ELSE 0 END AS Result;
