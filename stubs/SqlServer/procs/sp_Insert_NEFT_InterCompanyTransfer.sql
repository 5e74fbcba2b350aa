-- Books one part of a NEFT credit's split to a company's account; refuses amounts above the credit.
SELECT CASE WHEN @Amount > @SourceAmt OR @Amount <= 0 THEN 'Error: Invalid amount ' || @Amount
            ELSE 'Inserted' END AS result;
INSERT INTO neft_intercompany_transfers
SELECT @TransferID, @SourceUTR, @RegNo, @SourceCompany, @SourceAmt, @DestinationCompany, @DestinationAcNo, @Amount,
       @Remarks, @BalSourceAmt, @RaisedBy, @Insertedvia, GETDATE()
WHERE NOT (@Amount > @SourceAmt OR @Amount <= 0);
