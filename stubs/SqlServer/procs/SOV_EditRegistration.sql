-- Edit a registration's field (@field "Gender") to @tobechangedto, logged with @userid.
INSERT INTO sr_editlog (RegNo, Field, OldValue, NewValue, UserId, EditedOn)
SELECT r.RegNo, @field, s.Sex, @tobechangedto, @userid, datetime('now')
FROM sr_registration r JOIN sr_student s ON s.SID = r.SID WHERE r.RegNo = @Regno AND @field = 'Gender';
UPDATE sr_student SET Sex = @tobechangedto, UpdatedOn = datetime('now')
WHERE @field = 'Gender' AND SID = (SELECT SID FROM sr_registration WHERE RegNo = @Regno);
SELECT CASE WHEN changes() > 0 THEN 'Gender of ' || @Regno || ' updated to ' || @tobechangedto
  ELSE 'Invalid Registration Number ' || COALESCE(@Regno, '') END AS Result;
