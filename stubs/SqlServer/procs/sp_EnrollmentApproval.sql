-- Enrollment > Approval, L1 (approvalscreen): a registration waiting for L1 approval goes to @status,
-- "Waiting for L1 Finalise" when approved, or the checker's error it is rejected with (Feeplan Error,
-- Eschedule Error, Result/Schol Error) and @reason; its fee calculation sheet records @User.
-- Column 0: "Updated", or "Error: ..." when the registration is not waiting for L1 approval.
UPDATE enr_feecalc SET status = @status, reason = NULLIF(@reason, ''), updated_by = @User
WHERE regno = @regno AND EXISTS (SELECT 1 FROM enr_registration WHERE regno = @regno AND status = 'Waiting for L1 Approval');
UPDATE enr_registration SET status = @status WHERE regno = @regno AND status = 'Waiting for L1 Approval';
SELECT CASE WHEN changes() > 0 THEN 'Updated'
            ELSE 'Error: registration ' || COALESCE(@regno, '') || ' is not waiting for L1 approval' END AS Result;
