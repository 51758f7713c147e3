-- database.mdb for EvdaRex Postpaid, as a plain SQLite script.
-- Text compares ignoring case, as in Jet. Yes/No columns are BOOLEAN (True is stored as -1, as in Jet). Dates are DATETIME, with
-- Now() defaults written as local time. Numeric defaults of 0 stand where the code inserts a
-- row without the column and later reads it or adds to it.

-- Staff who log on. getPSWDserver/savePSWDServer read and write PPassword here too.
CREATE TABLE tblEmployees (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Username TEXT COLLATE NOCASE,
    PPassword TEXT COLLATE NOCASE,
    Fullname TEXT COLLATE NOCASE
);

-- Shifts are keyed by ShiftNo (no ID). An open shift has a Null ClosingDate.
CREATE TABLE tblShifts (
    ShiftNo INTEGER PRIMARY KEY AUTOINCREMENT,
    StartDate DATETIME,
    ShiftStartedby TEXT COLLATE NOCASE,
    ClosingDate DATETIME,
    ShiftClosedby TEXT COLLATE NOCASE
);

-- One row per box: arraypos is the two digits after "btn", CmndBox the button name.
-- LaptopPSWD -1 means no laptop session; IPAddress '0' means not set.
CREATE TABLE tblPCs (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    PCName TEXT COLLATE NOCASE NOT NULL DEFAULT '',
    pposition INTEGER DEFAULT 0,
    arraypos TEXT COLLATE NOCASE,
    CmndBox TEXT COLLATE NOCASE,
    AActive BOOLEAN DEFAULT 0,
    Busy BOOLEAN DEFAULT 0,
    UseasLaptop BOOLEAN DEFAULT 0,
    LaptopPSWD INTEGER DEFAULT -1,
    IPAddress TEXT COLLATE NOCASE DEFAULT '0'
);
-- FrmSetup reports a failed rename as "PC Name already exists": names are unique, except the
-- empty name of boxes not named yet.
CREATE UNIQUE INDEX idxPCsPCName ON tblPCs (PCName COLLATE NOCASE) WHERE PCName <> '';

-- Prepaid sessions.
CREATE TABLE tblTemp (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    ShiftID INTEGER,
    PPassword TEXT COLLATE NOCASE,
    Addtime INTEGER DEFAULT 0,
    duration INTEGER DEFAULT 0,
    logontime DATETIME DEFAULT (datetime('now','localtime')),
    PCName TEXT COLLATE NOCASE,
    LoggedOff BOOLEAN DEFAULT 0,
    Employee TEXT COLLATE NOCASE
);

-- Open post-pay sessions (debtors). MMegabytes holds bytes.
CREATE TABLE tblTempDebtors (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    CustomerName TEXT COLLATE NOCASE,
    PCName TEXT COLLATE NOCASE,
    PPassword TEXT COLLATE NOCASE,
    ShiftID INTEGER,
    LoggedOff BOOLEAN DEFAULT 0,
    Busy BOOLEAN DEFAULT 0,
    Employee TEXT COLLATE NOCASE,
    AcctCreationTime DATETIME DEFAULT (datetime('now','localtime')),
    Timeusedup INTEGER DEFAULT 0,
    CCost DOUBLE DEFAULT 0,
    MMegabytes DOUBLE DEFAULT 0,
    MBCost DOUBLE DEFAULT 0,
    Colourpages INTEGER DEFAULT 0,
    Blackwhitepges INTEGER DEFAULT 0,
    ddiscount DOUBLE DEFAULT 0,
    Reasonfordiscount TEXT COLLATE NOCASE DEFAULT '',
    Lptoptimecorctn INTEGER DEFAULT 0
);

-- Products sold on a debtor session (rlnID = tblTempDebtors.ID).
CREATE TABLE tblTempDebtorSales (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    rlnID INTEGER,
    ProductName TEXT COLLATE NOCASE,
    Price DOUBLE DEFAULT 0,
    Quantity DOUBLE DEFAULT 0,
    Discount DOUBLE DEFAULT 0,
    Comment TEXT COLLATE NOCASE DEFAULT '',
    Category TEXT COLLATE NOCASE,
    ShiftID INTEGER,
    Employee TEXT COLLATE NOCASE,
    void BOOLEAN DEFAULT 0,
    taxPcnt DOUBLE DEFAULT 0
);

-- Products sold over the counter (FrmOtherProducts).
CREATE TABLE tblTempSalesImmidiate (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    ProductName TEXT COLLATE NOCASE,
    Price DOUBLE DEFAULT 0,
    Quantity DOUBLE DEFAULT 0,
    Discount DOUBLE DEFAULT 0,
    Comment TEXT COLLATE NOCASE DEFAULT '',
    Category TEXT COLLATE NOCASE,
    ShiftID INTEGER,
    Employee TEXT COLLATE NOCASE,
    taxPCNT DOUBLE DEFAULT 0
);

-- All sales. qnty is text: "1", or a time as "hh:mm:ss". MMegabytes holds bytes.
CREATE TABLE tblSales (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    ShiftID INTEGER,
    ProductName TEXT COLLATE NOCASE,
    ProductCatGry TEXT COLLATE NOCASE,
    qnty TEXT COLLATE NOCASE,
    Amount DOUBLE DEFAULT 0,
    Discount DOUBLE DEFAULT 0,
    VatPcnt DOUBLE DEFAULT 0,
    InvoiceID INTEGER DEFAULT 0,
    Employee TEXT COLLATE NOCASE,
    Reasonfordiscount TEXT COLLATE NOCASE,
    MMegabytes DOUBLE DEFAULT 0,
    MBCost DOUBLE DEFAULT 0,
    PaymentTime DATETIME DEFAULT (datetime('now','localtime'))
);

-- Counter products and their prices.
CREATE TABLE tblProductsforSale (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    ProductName TEXT COLLATE NOCASE,
    Category TEXT COLLATE NOCASE,
    Price DOUBLE DEFAULT 0,
    TaxPcnt DOUBLE DEFAULT 0
);

-- Time products (ProductCategory 'Prepaid' or 'Contract'). ttime is seconds, BBytes bytes.
CREATE TABLE tblTimeandCost (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    ProductName TEXT COLLATE NOCASE,
    ProductCategory TEXT COLLATE NOCASE,
    ttime INTEGER DEFAULT 0,
    Cost DOUBLE DEFAULT 0,
    BBytes DOUBLE DEFAULT 0,
    AAActive BOOLEAN DEFAULT 0,
    pposition INTEGER DEFAULT 0,
    Employee TEXT COLLATE NOCASE,
    ShiftID INTEGER
);

-- Contract (prepaid account) customers. Seconds/AddSeconds in seconds, Bytes/AddBytes in bytes.
CREATE TABLE tblContractNames (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Username TEXT COLLATE NOCASE,
    PPassword TEXT COLLATE NOCASE,
    FirstName TEXT COLLATE NOCASE,
    LastName TEXT COLLATE NOCASE,
    FurtherID TEXT COLLATE NOCASE,
    email TEXT COLLATE NOCASE,
    PhoneNo TEXT COLLATE NOCASE,
    Address TEXT COLLATE NOCASE,
    AActive BOOLEAN DEFAULT 0,
    Limitbandwidth BOOLEAN DEFAULT 0,
    Employee TEXT COLLATE NOCASE,
    Seconds INTEGER DEFAULT 0,
    AddSeconds INTEGER DEFAULT 0,
    Bytes DOUBLE DEFAULT 0,
    AddBytes DOUBLE DEFAULT 0,
    LoggedOff BOOLEAN DEFAULT 0,
    PCName TEXT COLLATE NOCASE DEFAULT ''
);

-- Contract purchases, resets and MB removals.
CREATE TABLE tblContractPayments (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    ContractID INTEGER,
    Date DATETIME DEFAULT (datetime('now','localtime')),
    SecondsBought INTEGER DEFAULT 0,
    SecondsBalance INTEGER DEFAULT 0,
    Amount DOUBLE DEFAULT 0,
    MBbought DOUBLE DEFAULT 0,
    MBbalance DOUBLE DEFAULT 0,
    ShiftID INTEGER,
    Employee TEXT COLLATE NOCASE
);

-- One row per contract logon on a PC.
CREATE TABLE tblContractPCUse (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    ContractID INTEGER,
    Username TEXT COLLATE NOCASE,
    PCName TEXT COLLATE NOCASE,
    Logontime DATETIME DEFAULT (datetime('now','localtime')),
    ShiftID INTEGER,
    Employee TEXT COLLATE NOCASE,
    balanceSecAtLogon INTEGER DEFAULT 0,
    balanceSec INTEGER DEFAULT 0,
    PurchasedSecDuringUse INTEGER DEFAULT 0,
    balanceMBAtLogon DOUBLE DEFAULT 0,
    balanceMB DOUBLE DEFAULT 0,
    PurchasedMBDuringUse DOUBLE DEFAULT 0,
    UsedMB DOUBLE DEFAULT 0,
    Colourpages INTEGER DEFAULT 0,
    Blackwhitepges INTEGER DEFAULT 0
);

-- Audit log of contract additions, edits, sales, deletions and resets.
CREATE TABLE tblContractsModifications (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    ActionName TEXT COLLATE NOCASE,
    ActionRecord TEXT COLLATE NOCASE,
    ShiftID INTEGER
);

-- Settings tables: the code reads and updates only the row with ID 1.

-- intStructureChoice: 1 option C (no PC use cost), 2 option A, 3 option B.
-- As PCUsePriceSetup uses them: txtOptAfirstCost holds the first minutes and txtOptAmin their
-- cost; txtOptB1stblock..6thblock hold row minutes and txtOptB1stmin..6thmin row costs.
CREATE TABLE tblPostpaypricestructure (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    intStructureChoice INTEGER,
    txtOptAfirstCost TEXT COLLATE NOCASE,
    txtOptAmin TEXT COLLATE NOCASE,
    txtOptADiscountSeconds TEXT COLLATE NOCASE,
    txtOptAfixedblockCost TEXT COLLATE NOCASE,
    txtoptAfixedblockmin TEXT COLLATE NOCASE,
    txtOptB1stblock TEXT COLLATE NOCASE,
    txtOptB2ndBlock TEXT COLLATE NOCASE,
    txtOptB3rdBlock TEXT COLLATE NOCASE,
    txtOptB4thblock TEXT COLLATE NOCASE,
    txtOptB5thblock TEXT COLLATE NOCASE,
    txtOptB6thblock TEXT COLLATE NOCASE,
    txtOptB1stmin TEXT COLLATE NOCASE,
    txtOptB2ndmin TEXT COLLATE NOCASE,
    txtOptB3rdmin TEXT COLLATE NOCASE,
    txtOptB4thmin TEXT COLLATE NOCASE,
    txtOptB5thmin TEXT COLLATE NOCASE,
    txtOptB6thmin TEXT COLLATE NOCASE,
    txtOptBfixedblockCost TEXT COLLATE NOCASE,
    txtoptBfixedblockmin TEXT COLLATE NOCASE,
    txtOptBsecondsdiscount TEXT COLLATE NOCASE
);

-- Free download allowance: MMegabytes per TTime minutes, then CCostperMB per extra MB.
CREATE TABLE tblDownloadWarning (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    MMegabytes DOUBLE,
    TTime INTEGER,
    CCostperMB DOUBLE
);

CREATE TABLE tblPrintControlSettings (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    PrinterName1 TEXT COLLATE NOCASE,
    P1costPerPage DOUBLE,
    PrinterName2 TEXT COLLATE NOCASE,
    P2costPerPage DOUBLE,
    NoOfPrinters INTEGER,
    ShowPopUp INTEGER
);

CREATE TABLE tblTaxInvSettings (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    FirststLine TEXT COLLATE NOCASE,
    SecondLine TEXT COLLATE NOCASE,
    SecondLastLine TEXT COLLATE NOCASE,
    LastLine TEXT COLLATE NOCASE,
    PrinterName TEXT COLLATE NOCASE,
    PcntTax DOUBLE
);

CREATE TABLE tblPrintSlip (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    PrintSlip BOOLEAN
);

CREATE TABLE tblCompanyDetails (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Name TEXT COLLATE NOCASE,
    RegNo TEXT COLLATE NOCASE,
    TelNo TEXT COLLATE NOCASE,
    Fax TEXT COLLATE NOCASE,
    email TEXT COLLATE NOCASE,
    Website TEXT COLLATE NOCASE,
    PostalAddress TEXT COLLATE NOCASE,
    PhysicalAddress TEXT COLLATE NOCASE,
    VatRegNo TEXT COLLATE NOCASE,
    LastUpdatedBy TEXT COLLATE NOCASE
);

-- Licence pin (Izwi). Empty: the program runs as a trial until a pin is entered.
CREATE TABLE tblMusuwo (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Izwi TEXT COLLATE NOCASE
);

-- Seed rows.

INSERT INTO tblEmployees (Username, PPassword, Fullname) VALUES ('Admin', 'admin', 'Administrator');

-- The 20 boxes, unnamed and inactive until named through "Computer naming".
INSERT INTO tblPCs (PCName, pposition, arraypos, CmndBox) VALUES
    ('', 11, '11', 'btn11'), ('', 12, '12', 'btn12'), ('', 13, '13', 'btn13'), ('', 14, '14', 'btn14'), ('', 15, '15', 'btn15'),
    ('', 21, '21', 'btn21'), ('', 22, '22', 'btn22'), ('', 23, '23', 'btn23'), ('', 24, '24', 'btn24'), ('', 25, '25', 'btn25'),
    ('', 31, '31', 'btn31'), ('', 32, '32', 'btn32'), ('', 33, '33', 'btn33'), ('', 34, '34', 'btn34'), ('', 35, '35', 'btn35'),
    ('', 41, '41', 'btn41'), ('', 42, '42', 'btn42'), ('', 43, '43', 'btn43'), ('', 44, '44', 'btn44'), ('', 45, '45', 'btn45');

-- Option A active: the first 30 minutes cost 5, then 5 per 30-minute block, no grace seconds.
-- Option B: up to 15/30/60/90/120/180 minutes cost 3/5/8/12/15/20, then 5 per 30 minutes.
INSERT INTO tblPostpaypricestructure VALUES (1, 2,
    '30', '5', '0', '5', '30',
    '15', '30', '60', '90', '120', '180',
    '3', '5', '8', '12', '15', '20',
    '5', '30', '0');

INSERT INTO tblDownloadWarning VALUES (1, 100, 60, 0.5);

-- No printers under control (NoOfPrinters 0 unpauses both), no popup.
INSERT INTO tblPrintControlSettings VALUES (1, '', 0, '', 0, 0, 0);

INSERT INTO tblTaxInvSettings VALUES (1, '', '', '', '', '', 15);

INSERT INTO tblPrintSlip VALUES (1, 0);

INSERT INTO tblCompanyDetails VALUES (1, '', '', '', '', '', '', '', '', '', '');

INSERT INTO tblMusuwo VALUES (1, '');
