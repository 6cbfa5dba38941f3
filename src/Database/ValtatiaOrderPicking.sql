-- Schema of the order-picking database (Valtatia OrderPicking) as far as this program's SQL names
-- it: pickingdetail from clspickingdetail.vb and receiptaccessstatus from clsreceiptaccessstatus.vb.
-- pickingdetailid is a uniqueidentifier because the program creates it (Guid.NewGuid) and inserts
-- it. receiptno is the caller's receipt number, so it is not an IDENTITY column.
-- Applies to SQL Server, and to the stand-in with:
--   mono stubs/SqlServer/bin/Release/net48/SqlServer.exe --apply <dataFolder> ValtatiaOrderPicking src/Database/ValtatiaOrderPicking.sql

CREATE TABLE pickingdetail (
    pickingdetailid uniqueidentifier NOT NULL PRIMARY KEY,
    pickingid uniqueidentifier NULL,
    bagno int NULL,
    itemcode varchar(50) NULL,
    pickedqty int NULL,
    createddate datetime NULL
);
GO

CREATE TABLE receiptaccessstatus (
    receiptno int NOT NULL PRIMARY KEY,
    isaccessed bit NULL,
    createddate datetime NULL
);
GO
