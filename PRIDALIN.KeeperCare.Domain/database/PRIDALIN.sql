-- PRIDALIN KeeperCare database: tables, stored procedures and the rows the program needs.
-- Run on an empty database named PRIDALIN (SQL Server), or let the stand-in in stubs/SqlServer
-- create its database from it. Seed administrator account: admin / admin.

CREATE TABLE dbo.Attributes (
    AttributeNo int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Name varchar(50) NOT NULL,
    IsEditable bit NOT NULL DEFAULT (1),
    LastModified datetime NOT NULL DEFAULT (getdate())
);

CREATE TABLE dbo.AttributeValues (
    AttributeValueNo int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    AttributeNo int NOT NULL,
    Value varchar(255) NOT NULL,
    ValueType varchar(20) NOT NULL,
    ParentAttributeValueNo int NULL,
    ParentEligible bit NOT NULL,
    LastModified datetime NOT NULL,
    CONSTRAINT FK_Attributes_AttributeValues FOREIGN KEY (AttributeNo) REFERENCES dbo.Attributes (AttributeNo),
    CONSTRAINT FK_AttributeValues_AttributeValues_ParentAttributeNo FOREIGN KEY (ParentAttributeValueNo) REFERENCES dbo.AttributeValues (AttributeValueNo)
);

CREATE TABLE dbo.Vendors (
    VendorNo int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Active bit NOT NULL DEFAULT (1),
    Name varchar(50) NOT NULL,
    Phone varchar(50) NULL,
    LastModified datetime NOT NULL
);

CREATE TABLE dbo.Products (
    ProductNo int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Active bit NOT NULL DEFAULT (1),
    IsEditable bit NOT NULL DEFAULT (1),
    PartNum varchar(50) NOT NULL,
    Description varchar(250) NOT NULL,
    VendorNo int NULL,
    PackageQty int NOT NULL,
    Price money NOT NULL,
    CurrentQty int NOT NULL DEFAULT (0),
    MinQty int NOT NULL DEFAULT (0),
    OrderQty int NOT NULL,
    LastModified datetime NOT NULL,
    CONSTRAINT FK_Vendors_Products FOREIGN KEY (VendorNo) REFERENCES dbo.Vendors (VendorNo)
);

CREATE TABLE dbo.Cards (
    CardNo int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Active bit NOT NULL,
    Id varchar(50) NOT NULL,
    PIN varchar(50) NULL,
    LastModified datetime NOT NULL
);

CREATE TABLE dbo.Users (
    UserNo int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Active bit NOT NULL DEFAULT (1),
    Name varchar(50) NOT NULL,
    CardNo int NOT NULL,
    Id varchar(50) NULL,
    DeptNo int NULL,
    LastModified datetime NOT NULL,
    Supervisor bit NOT NULL DEFAULT (0),
    CONSTRAINT FK_Cards_Users FOREIGN KEY (CardNo) REFERENCES dbo.Cards (CardNo),
    CONSTRAINT FK_AttributeValues_Users_DeptNo FOREIGN KEY (DeptNo) REFERENCES dbo.AttributeValues (AttributeValueNo)
);

CREATE TABLE dbo.Groups (
    GroupNo int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    GroupName varchar(50) NOT NULL,
    LastModified datetime NOT NULL
);

CREATE TABLE dbo.GroupUsers (
    GroupUserNo int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    GroupNo int NOT NULL,
    UserNo int NOT NULL,
    LastModified datetime NOT NULL
);

CREATE TABLE dbo.Machines (
    MachineNo int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Active bit NOT NULL,
    Id varchar(50) NOT NULL,
    IP varchar(50) NOT NULL,
    Port int NOT NULL,
    LocationNo int NULL,
    StatusNo int NULL,
    Firmware varchar(50) NULL,
    LastModified datetime NOT NULL,
    MachineType varchar(50) NOT NULL,
    PreviousMachineType varchar(50) NOT NULL,
    CONSTRAINT FK_AttributeValues_Machines_LocationNo FOREIGN KEY (LocationNo) REFERENCES dbo.AttributeValues (AttributeValueNo),
    CONSTRAINT FK_AttributeValues_Machines_StatusNo FOREIGN KEY (StatusNo) REFERENCES dbo.AttributeValues (AttributeValueNo)
);

CREATE TABLE dbo.MachineBins (
    MachineBinNo int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    MachineNo int NOT NULL,
    Bin int NOT NULL,
    ProductNo int NOT NULL,
    Capacity int NOT NULL,
    CurrentQty int NOT NULL,
    MinQty int NOT NULL,
    LastModified datetime NOT NULL,
    GroupVending bit NOT NULL,
    LimitVending bit NOT NULL,
    GroupNo int NOT NULL,
    ItemPerDay int NOT NULL,
    ItemPerWeek int NOT NULL,
    CONSTRAINT FK_Machine_MachineBins FOREIGN KEY (MachineNo) REFERENCES dbo.Machines (MachineNo),
    CONSTRAINT FK_Products_MachineBins FOREIGN KEY (ProductNo) REFERENCES dbo.Products (ProductNo)
);

CREATE TABLE dbo.MachineCards (
    MachineCardNo int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    MachineNo int NOT NULL,
    CardNo int NOT NULL,
    LastModified datetime NOT NULL,
    CONSTRAINT FK_Machines_MachineCards FOREIGN KEY (MachineNo) REFERENCES dbo.Machines (MachineNo),
    CONSTRAINT FK_Cards_MachineCards FOREIGN KEY (CardNo) REFERENCES dbo.Cards (CardNo)
);

CREATE TABLE dbo.MachineSettings (
    MachineSettingNo int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    MachineNo int NOT NULL,
    AttributeValueNo int NOT NULL,
    Value varchar(255) NULL,
    LastModified datetime NOT NULL,
    CONSTRAINT FK_Machines_MachineSettings FOREIGN KEY (MachineNo) REFERENCES dbo.Machines (MachineNo),
    CONSTRAINT FK_AttributeValues_MachineSettings FOREIGN KEY (AttributeValueNo) REFERENCES dbo.AttributeValues (AttributeValueNo)
);

CREATE TABLE dbo.MachineKits (
    MachineKitNo int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    MachineNo int NOT NULL,
    Kit varchar(10) NOT NULL,
    LastModified datetime NOT NULL
);

CREATE TABLE dbo.KitBins (
    KitBinNo int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    MachineKitNo int NOT NULL,
    BinNo int NOT NULL,
    Position int NOT NULL,
    LastModified datetime NOT NULL
);

CREATE TABLE dbo.ProductVendingLimits (
    ProductVendingLimitNo int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ProductNo int NOT NULL,
    MachineNo int NOT NULL,
    IsGroup bit NOT NULL,
    GroupNo int NOT NULL,
    UserNo int NOT NULL,
    PeriodType char(1) NOT NULL,
    LimitPeriod int NOT NULL,
    LimitAmount int NOT NULL,
    Active bit NOT NULL DEFAULT (1),
    LastModified datetime NOT NULL,
    CONSTRAINT FK_ProductVendingLimits_Products FOREIGN KEY (ProductNo) REFERENCES dbo.Products (ProductNo)
);

CREATE TABLE dbo.Jobs (
    JobNo int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Active bit NOT NULL,
    LocationNo int NULL,
    Job varchar(50) NOT NULL,
    Description varchar(50) NULL,
    LastModified datetime NOT NULL,
    CONSTRAINT FK_AttributeValues_Jobs_LocationNo FOREIGN KEY (LocationNo) REFERENCES dbo.AttributeValues (AttributeValueNo)
);

CREATE TABLE dbo.Transactions (
    TransactionNo int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    TransactionDT datetime NOT NULL,
    MachineNo int NOT NULL,
    CardNo int NOT NULL,
    Bin int NOT NULL,
    ProductNo int NOT NULL,
    Quantity int NOT NULL,
    LastModified datetime NOT NULL,
    CONSTRAINT FK_Machines_Transactions FOREIGN KEY (MachineNo) REFERENCES dbo.Machines (MachineNo),
    CONSTRAINT FK_Cards_Transactions FOREIGN KEY (CardNo) REFERENCES dbo.Cards (CardNo),
    CONSTRAINT FK_Products_Transactions FOREIGN KEY (ProductNo) REFERENCES dbo.Products (ProductNo)
);

CREATE TABLE dbo.TransactionJobs (
    TransactionJobNo int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    TransactionNo int NOT NULL,
    JobNo int NOT NULL,
    LastModified datetime NOT NULL,
    CONSTRAINT FK_Transactions_TransactionJobs FOREIGN KEY (TransactionNo) REFERENCES dbo.Transactions (TransactionNo),
    CONSTRAINT FK_Jobs_TransactionJobs FOREIGN KEY (JobNo) REFERENCES dbo.Jobs (JobNo)
);

CREATE TABLE dbo.Security (
    SecurityNo int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Active bit NOT NULL,
    RoleNo int NOT NULL,
    Account varchar(50) NOT NULL,
    Password varchar(50) NOT NULL,
    FirstName varchar(50) NULL,
    LastName varchar(50) NULL,
    LastModified datetime NOT NULL,
    CONSTRAINT FK_AttributeValues_Security FOREIGN KEY (RoleNo) REFERENCES dbo.AttributeValues (AttributeValueNo)
);

CREATE TABLE dbo.Reports (
    ReportNo int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    AutoEnable bit NOT NULL,
    Name varchar(50) NOT NULL,
    FrequencyNo int NULL,
    NextRunDT datetime NULL,
    LastModified datetime NOT NULL,
    attachmentXLS bit NOT NULL DEFAULT (0),
    attachmentCSV bit NOT NULL DEFAULT (0),
    CONSTRAINT FK_AttributeValues_Reports FOREIGN KEY (FrequencyNo) REFERENCES dbo.AttributeValues (AttributeValueNo)
);

CREATE TABLE dbo.EmailAddresses (
    EmailAddressNo int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Address varchar(255) NOT NULL,
    LastModified datetime NOT NULL
);

CREATE TABLE dbo.ReportEmails (
    ReportEmailNo int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ReportNo int NOT NULL,
    EmailAddressNo int NOT NULL,
    LastModified datetime NOT NULL,
    CONSTRAINT FK_Reports_ReportEmails FOREIGN KEY (ReportNo) REFERENCES dbo.Reports (ReportNo),
    CONSTRAINT FK_EmailAddresses_ReportEmails FOREIGN KEY (EmailAddressNo) REFERENCES dbo.EmailAddresses (EmailAddressNo)
);
GO

-- Every bin with its machine, product and vendor, under the column names the reports read.
CREATE VIEW dbo.BinInventory
AS
SELECT MachineBins.MachineBinNo, MachineBins.MachineNo, MachineBins.ProductNo, Machines.Id AS MachinesId,
       MachineBins.Bin AS MachineBinsBin, Products.PartNum AS ProductsPartNum, Products.Description AS ProductsDescription,
       MachineBins.CurrentQty AS MachineBinsCurrentQty, MachineBins.MinQty AS MachineBinsMinQty,
       MachineBins.Capacity AS MachineBinsMaxQty, Products.OrderQty AS ProductsOrderQty,
       Products.PackageQty AS ProductsPackageQty, Vendors.Name AS VendorsName, Products.Price AS ProductsPrice
FROM MachineBins
INNER JOIN Machines ON Machines.MachineNo = MachineBins.MachineNo
INNER JOIN Products ON Products.ProductNo = MachineBins.ProductNo
LEFT JOIN Vendors ON Vendors.VendorNo = Products.VendorNo;
GO

CREATE PROCEDURE dbo.usp_GetBinInventory
AS
SELECT * FROM dbo.BinInventory ORDER BY MachinesId, MachineBinsBin;
GO

-- Bins with a product (not the 'Empty' product 1) holding fewer than their minimum.
CREATE PROCEDURE dbo.usp_GetLowBinInventory
AS
SELECT * FROM dbo.BinInventory WHERE MachineBinsCurrentQty < MachineBinsMinQty AND ProductNo <> 1 ORDER BY MachinesId, MachineBinsBin;
GO

-- The bins of each product (not the 'Empty' product 1) whose total in a machine is below the
-- machine's total minimum.
CREATE PROCEDURE dbo.usp_GetLowMachineInventory
AS
SELECT BinInventory.*, Totals.MinQtyTotal AS MachineBinsMinQtyTotal, Totals.CurrentQtyTotal AS MachineBinsCurrentQtyTotal
FROM dbo.BinInventory
INNER JOIN (SELECT MachineNo, ProductNo, SUM(MinQty) AS MinQtyTotal, SUM(CurrentQty) AS CurrentQtyTotal
            FROM dbo.MachineBins GROUP BY MachineNo, ProductNo) AS Totals
        ON Totals.MachineNo = BinInventory.MachineNo AND Totals.ProductNo = BinInventory.ProductNo
WHERE Totals.CurrentQtyTotal < Totals.MinQtyTotal AND BinInventory.ProductNo <> 1
ORDER BY MachinesId, ProductsPartNum, MachineBinsBin;
GO

-- Bins with a product (not the 'Empty' product 1) that are not full; the report reorders
-- capacity less current.
CREATE PROCEDURE dbo.usp_GetReorderByProduct
AS
SELECT * FROM dbo.BinInventory
WHERE MachineBinsCurrentQty < MachineBinsMaxQty AND ProductNo <> 1
ORDER BY MachinesId, ProductsPartNum, MachineBinsBin;
GO

-- Products whose stock is below their minimum, with the vendor to order from.
CREATE PROCEDURE dbo.usp_GetLowProductInventory
AS
SELECT Products.ProductNo, Products.PartNum AS ProductsPartNum, Products.Description AS ProductsDescription,
       Vendors.Name AS VendorsName, Vendors.Phone AS VendorsPhone, Products.Price AS ProductsPrice,
       Products.CurrentQty AS ProductsCurrentQty, Products.OrderQty AS ProductsOrderQty
FROM dbo.Products
LEFT JOIN dbo.Vendors ON Vendors.VendorNo = Products.VendorNo
WHERE Products.CurrentQty < Products.MinQty
ORDER BY Products.PartNum;
GO

-- The settings of the machine at an IP address.
CREATE PROCEDURE dbo.usp_GetMachineSettings
    @ipStr varchar(50)
AS
SELECT MachineSettings.MachineSettingNo, MachineSettings.MachineNo, MachineSettings.AttributeValueNo,
       MachineSettings.Value, MachineSettings.LastModified
FROM dbo.MachineSettings
INNER JOIN dbo.Machines ON Machines.MachineNo = MachineSettings.MachineNo
WHERE Machines.IP = @ipStr;
GO

-- Each transaction with its machine, card, user, department, product and vendor.
CREATE VIEW dbo.TransactionDetails
AS
SELECT Transactions.TransactionNo, Transactions.TransactionDT AS TransactionsTransactionDT, Transactions.Quantity, Transactions.Bin,
       Machines.Id AS MachinesId, Cards.Id AS CardsId, Users.Name AS UsersName, Depts.Value AS AttributeValuesDeptNo,
       Products.PartNum AS ProductsPartNum, Products.Description AS ProductsDescription, Products.Price AS ProductsPrice,
       Products.PackageQty AS ProductsPackageQty, Vendors.Name AS VendorsName
FROM Transactions
LEFT JOIN Machines ON Machines.MachineNo = Transactions.MachineNo
LEFT JOIN Cards ON Cards.CardNo = Transactions.CardNo
LEFT JOIN Users ON Users.CardNo = Transactions.CardNo
LEFT JOIN AttributeValues AS Depts ON Depts.AttributeValueNo = Users.DeptNo
LEFT JOIN Products ON Products.ProductNo = Transactions.ProductNo
LEFT JOIN Vendors ON Vendors.VendorNo = Products.VendorNo;
GO

-- The usage procedures: transactions from @startDT up to (not including) @endDT, in the order
-- each report groups by.
CREATE PROCEDURE dbo.usp_GetTransactionsByDept @startDT datetime, @endDT datetime
AS
SELECT * FROM dbo.TransactionDetails WHERE TransactionsTransactionDT >= @startDT AND TransactionsTransactionDT < @endDT
ORDER BY AttributeValuesDeptNo, TransactionsTransactionDT;
GO

CREATE PROCEDURE dbo.usp_GetTransactionsByEmployee @startDT datetime, @endDT datetime
AS
SELECT * FROM dbo.TransactionDetails WHERE TransactionsTransactionDT >= @startDT AND TransactionsTransactionDT < @endDT
ORDER BY UsersName, TransactionsTransactionDT;
GO

CREATE PROCEDURE dbo.usp_GetTransactionsByJob @startDT datetime, @endDT datetime
AS
SELECT TransactionDetails.*, Jobs.Job, Jobs.Description AS JobDescription
FROM dbo.TransactionDetails
INNER JOIN dbo.TransactionJobs ON TransactionJobs.TransactionNo = TransactionDetails.TransactionNo
INNER JOIN dbo.Jobs ON Jobs.JobNo = TransactionJobs.JobNo
WHERE TransactionsTransactionDT >= @startDT AND TransactionsTransactionDT < @endDT
ORDER BY Jobs.Job, TransactionsTransactionDT;
GO

CREATE PROCEDURE dbo.usp_GetTransactionsByMachine @startDT datetime, @endDT datetime
AS
SELECT * FROM dbo.TransactionDetails WHERE TransactionsTransactionDT >= @startDT AND TransactionsTransactionDT < @endDT
ORDER BY MachinesId, TransactionsTransactionDT;
GO

CREATE PROCEDURE dbo.usp_GetTransactionsByMachineExt @startDT datetime, @endDT datetime
AS
SELECT *, VendorsName AS Vendor FROM dbo.TransactionDetails WHERE TransactionsTransactionDT >= @startDT AND TransactionsTransactionDT < @endDT
ORDER BY MachinesId, Bin, TransactionsTransactionDT;
GO

CREATE PROCEDURE dbo.usp_GetTransactionsByProduct @startDT datetime, @endDT datetime
AS
SELECT * FROM dbo.TransactionDetails WHERE TransactionsTransactionDT >= @startDT AND TransactionsTransactionDT < @endDT
ORDER BY ProductsPartNum, TransactionsTransactionDT;
GO

CREATE PROCEDURE dbo.usp_GetTransactionsByVendor @startDT datetime, @endDT datetime
AS
SELECT * FROM dbo.TransactionDetails WHERE TransactionsTransactionDT >= @startDT AND TransactionsTransactionDT < @endDT
ORDER BY VendorsName, TransactionsTransactionDT;
GO

CREATE PROCEDURE dbo.usp_GetTransactionsByTransactionDT @startDT datetime, @endDT datetime
AS
SELECT * FROM dbo.TransactionDetails WHERE TransactionsTransactionDT >= @startDT AND TransactionsTransactionDT < @endDT
ORDER BY TransactionsTransactionDT;
GO

-- Seed rows. The attributes are numbered in this order: Customer Department must be 11.
INSERT INTO dbo.Attributes (Name, IsEditable) VALUES ('Role', 0);
INSERT INTO dbo.Attributes (Name, IsEditable) VALUES ('Report Frequency', 0);
INSERT INTO dbo.Attributes (Name, IsEditable) VALUES ('Machine Setting', 0);
INSERT INTO dbo.Attributes (Name, IsEditable) VALUES ('Machine Status', 0);
INSERT INTO dbo.Attributes (Name, IsEditable) VALUES ('Report Timer', 1);
INSERT INTO dbo.Attributes (Name, IsEditable) VALUES ('Email Account', 1);
INSERT INTO dbo.Attributes (Name, IsEditable) VALUES ('Email Password', 1);
INSERT INTO dbo.Attributes (Name, IsEditable) VALUES ('Email From Address', 1);
INSERT INTO dbo.Attributes (Name, IsEditable) VALUES ('Customer Name', 1);
INSERT INTO dbo.Attributes (Name, IsEditable) VALUES ('Customer Location', 1);
INSERT INTO dbo.Attributes (Name, IsEditable) VALUES ('Customer Department', 1);
INSERT INTO dbo.Attributes (Name, IsEditable) VALUES ('Main Module Bin Max Capacity', 1);
INSERT INTO dbo.Attributes (Name, IsEditable) VALUES ('Chain Module Bin Max Capacity', 1);
INSERT INTO dbo.Attributes (Name, IsEditable) VALUES ('Max Chain Modules', 1);

INSERT INTO dbo.AttributeValues (AttributeNo, Value, ValueType, ParentAttributeValueNo, ParentEligible, LastModified)
SELECT a.AttributeNo, v.Value, v.ValueType, NULL, 0, GETDATE()
FROM (
          SELECT 'Role' AS Name, 'Administrator' AS Value, 'string' AS ValueType, 1 AS Seq
    UNION ALL SELECT 'Role', 'Maintenance', 'string', 2
    UNION ALL SELECT 'Role', 'Reports', 'string', 3
    UNION ALL SELECT 'Report Frequency', 'Daily', 'string', 4
    UNION ALL SELECT 'Report Frequency', 'Weekly', 'string', 5
    UNION ALL SELECT 'Report Frequency', 'Bi-weekly', 'string', 6
    UNION ALL SELECT 'Report Frequency', 'Monthly', 'string', 7
    UNION ALL SELECT 'Report Frequency', 'Quarterly', 'string', 8
    UNION ALL SELECT 'Report Frequency', 'Yearly', 'string', 9
    UNION ALL SELECT 'Machine Setting', 'Allow Multiple Vend', 'bool', 10
    UNION ALL SELECT 'Machine Setting', 'Use Job# as Part Number', 'string', 11
    UNION ALL SELECT 'Machine Setting', 'Remove first X digits - Card', 'string', 12
    UNION ALL SELECT 'Machine Setting', 'Remove last X digits - Card', 'string', 13
    UNION ALL SELECT 'Machine Setting', 'Remove first X digits - Barcode', 'string', 14
    UNION ALL SELECT 'Machine Setting', 'Remove last X digits - Barcode', 'string', 15
    UNION ALL SELECT 'Machine Setting', 'Reset Item Per Week on Sunday', 'bool', 16
    UNION ALL SELECT 'Machine Setting', 'Idle Display Message', 'string', 17
    UNION ALL SELECT 'Machine Status', 'Online', 'string', 18
    UNION ALL SELECT 'Machine Status', 'Offline', 'string', 19
    UNION ALL SELECT 'Report Timer', '60', 'string', 20
    UNION ALL SELECT 'Email Account', 'keepercare', 'string', 21
    UNION ALL SELECT 'Email Password', 'keepercare', 'string', 22
    UNION ALL SELECT 'Email From Address', 'keepercare@localhost', 'string', 23
    UNION ALL SELECT 'Customer Name', 'PRIDALIN', 'string', 24
    UNION ALL SELECT 'Main Module Bin Max Capacity', '20', 'string', 25
    UNION ALL SELECT 'Chain Module Bin Max Capacity', '20', 'string', 26
    UNION ALL SELECT 'Max Chain Modules', '5', 'string', 27
) AS v
INNER JOIN dbo.Attributes AS a ON a.Name = v.Name
ORDER BY v.Seq;

UPDATE dbo.AttributeValues SET ParentEligible = 1
WHERE AttributeNo = (SELECT AttributeNo FROM dbo.Attributes WHERE Name = 'Customer Name');

INSERT INTO dbo.Products (Active, IsEditable, PartNum, Description, VendorNo, PackageQty, Price, CurrentQty, MinQty, OrderQty, LastModified)
VALUES (1, 0, 'Empty', 'Empty', NULL, 0, 0, 0, 0, 0, GETDATE());

INSERT INTO dbo.Reports (AutoEnable, Name, FrequencyNo, NextRunDT, LastModified, attachmentXLS, attachmentCSV)
SELECT 0, r.Name, (SELECT AttributeValueNo FROM dbo.AttributeValues WHERE Value = 'Daily'), NULL, GETDATE(), 1, 1
FROM (
          SELECT 'Usage By Machine' AS Name, 1 AS Seq
    UNION ALL SELECT 'Usage By Machine - Extended', 2
    UNION ALL SELECT 'Usage By Product', 3
    UNION ALL SELECT 'Usage By Employee', 4
    UNION ALL SELECT 'Usage By Department', 5
    UNION ALL SELECT 'Usage By Job', 6
    UNION ALL SELECT 'Usage By Vendor', 7
    UNION ALL SELECT 'Bin Inventory', 8
    UNION ALL SELECT 'Low Bin Inventory', 9
    UNION ALL SELECT 'Low Machine Inventory', 10
    UNION ALL SELECT 'Reorder By Product', 11
    UNION ALL SELECT 'Low Product Inventory', 12
) AS r
ORDER BY r.Seq;

INSERT INTO dbo.Security (Active, RoleNo, Account, Password, FirstName, LastName, LastModified)
SELECT 1, AttributeValueNo, 'admin', 'admin', 'System', 'Administrator', GETDATE()
FROM dbo.AttributeValues WHERE Value = 'Administrator';
GO
