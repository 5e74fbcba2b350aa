-- The next transfer id: ICT plus a running number.
SELECT 'ICT' || printf('%05d', (SELECT COUNT(DISTINCT transferid) FROM neft_intercompany_transfers) + 1) AS TransferID;
