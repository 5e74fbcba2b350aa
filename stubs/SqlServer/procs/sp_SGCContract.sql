-- params: @RegNo, @Mode
-- The contract of one registration, one row per contract line, for @Mode 'Check' and 'View' alike.
-- By name: RegNo, FatherName, SName, MailingAddress, Cat. By position: 4-7 the Rank Potential Index
-- ('Check', row 0), 8-11 the line's guaranteed ranks ('Check'), 12-15 its refunds ('View').
SELECT r.RegNo, r.FatherName, r.SName, r.MailingAddress,
       r.RpiIntOptimum, r.RpiIntWorst, r.RpiNonIntOptimum, r.RpiNonIntWorst,
       l.RankIntOptimum, l.RankIntWorst, l.RankNonIntOptimum, l.RankNonIntWorst,
       l.RefundIntOptimum, l.RefundIntWorst, l.RefundNonIntOptimum, l.RefundNonIntWorst,
       r.Cat
FROM SGCRegistration r JOIN SGCContractLine l ON l.RegNo = r.RegNo
WHERE r.RegNo = @RegNo AND @Mode IN ('Check', 'View')
ORDER BY l.Seq;
