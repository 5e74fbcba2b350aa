-- "Clear" forgets the scholarships picked so far for the registration; otherwise records the pick
-- and answers the student's gender and "Ok" (or "Limit" once 3 picks are recorded).
DELETE FROM enr_moreschol WHERE @InsertedVia = 'Clear' AND regno = @RegOrENo;
SELECT r.gender AS Gender, CASE WHEN (SELECT COUNT(*) FROM enr_moreschol m WHERE m.regno = r.regno) < 3 THEN 'Ok' ELSE 'Limit' END AS Msg
FROM enr_registration r WHERE @InsertedVia <> 'Clear' AND (r.regno = @RegOrENo OR r.eno = @RegOrENo);
INSERT INTO enr_moreschol (regno, schtype, schname, other, vals, heads, perorval, loginuser, insertedvia)
SELECT @RegOrENo, @ScholType, @ScholName, @OtherScholarship, @ScholValues, @Feeheads, @PerOrVal, @LoginUser, @InsertedVia
WHERE @InsertedVia <> 'Clear' AND (SELECT COUNT(*) FROM enr_moreschol WHERE regno = @RegOrENo) < 3;
