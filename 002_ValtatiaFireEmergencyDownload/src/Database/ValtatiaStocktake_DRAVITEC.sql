-- ValtatiaStocktake_DRAVITEC database: the tables the program's data classes use.
-- Run it in an empty database named ValtatiaStocktake_DRAVITEC.
CREATE TABLE [tbRFIDLog] (
  [RecordID] UNIQUEIDENTIFIER PRIMARY KEY,
  [EventTimestamp] DATETIME,
  [TagID] NVARCHAR(100),
  [AntennaID] NVARCHAR(10),
  [RSSI] NVARCHAR(10)
)
GO
CREATE TABLE [tbRFIDTags] (
  [RecordID] UNIQUEIDENTIFIER PRIMARY KEY,
  [TagID] NVARCHAR(100),
  [Description] NVARCHAR(255),
  [CreatedDate] DATETIME
)
GO
CREATE TABLE [Stocktake] (
  [RecordNo] UNIQUEIDENTIFIER PRIMARY KEY,
  [BinID] NVARCHAR(50),
  [ItemID] NVARCHAR(50),
  [ItemDesc] NVARCHAR(255),
  [Qty] NVARCHAR(50),
  [StockroomID] NVARCHAR(50),
  [CreatedDate] DATETIME
)
GO
