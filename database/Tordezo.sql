-- Tordezo company database schema: the tables and columns that the suite's own code reads and writes.
-- Plain CREATE TABLE statements with SQL Server type names; the SQL Server stand-in (stubs/SqlServer)
-- runs this file on SQLite to create a new database file. Identity columns are written
-- INTEGER PRIMARY KEY AUTOINCREMENT, the form SQLite numbers by itself.

-- Core (Dyna*) tables

CREATE TABLE DynaParams (
    ParamName NVARCHAR(100) NOT NULL PRIMARY KEY,
    ParamValue NTEXT NULL
);

CREATE TABLE DynaPhoenixParams (
    ParamName NVARCHAR(100) NOT NULL PRIMARY KEY,
    ParamValue NTEXT NULL
);

CREATE TABLE DynaAcctParams (
    ParamName NVARCHAR(100) NOT NULL PRIMARY KEY,
    ParamValue NTEXT NULL
);

CREATE TABLE DynaUsers (
    UserGUID NVARCHAR(50) NOT NULL PRIMARY KEY,
    UserName NVARCHAR(100) NULL,
    DisplayName NVARCHAR(100) NULL,
    Email NVARCHAR(255) NULL,
    Password IMAGE NULL,
    UserType INT NULL,
    MessengerStatus INT NULL,
    AwayMessages NTEXT NULL,
    HiddenUsers NTEXT NULL,
    Avatar IMAGE NULL
);

CREATE TABLE DynaUserMessages (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    FromUserName NVARCHAR(100) NULL,
    ToUserName NVARCHAR(100) NULL,
    SentDate DATETIME NULL,
    ReadDate DATETIME NULL,
    Message NTEXT NULL,
    SessionID NVARCHAR(50) NULL,
    IsSystem BIT NULL
);

CREATE TABLE DynaRoles (
    RoleGUID NVARCHAR(50) NOT NULL PRIMARY KEY,
    RoleName NVARCHAR(100) NULL,
    RoleType INT NULL
);

CREATE TABLE DynaUsersRoles (
    UserGUID NVARCHAR(50) NOT NULL,
    RoleGUID NVARCHAR(50) NOT NULL,
    PRIMARY KEY (UserGUID, RoleGUID)
);

CREATE TABLE DynaUsersPermissions (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    UserGUID NVARCHAR(50) NULL,
    SecurableObjectType INT NULL,
    SecurableObjectGUID NVARCHAR(50) NULL,
    DataObjectID NVARCHAR(100) NULL,
    SectionName NVARCHAR(100) NULL,
    MemberName NVARCHAR(100) NULL,
    PermissionGUID NVARCHAR(50) NULL,
    PermissionValue BIT NULL,
    ControlName NVARCHAR(100) NULL,
    ContextData NVARCHAR(255) NULL
);

CREATE TABLE DynaRolesPermissions (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    RoleGUID NVARCHAR(50) NULL,
    SecurableObjectType INT NULL,
    SecurableObjectGUID NVARCHAR(50) NULL,
    DataObjectID NVARCHAR(100) NULL,
    SectionName NVARCHAR(100) NULL,
    MemberName NVARCHAR(100) NULL,
    PermissionGUID NVARCHAR(50) NULL,
    PermissionValue BIT NULL,
    ControlName NVARCHAR(100) NULL,
    ContextData NVARCHAR(255) NULL
);

CREATE TABLE DynaDashboardLayouts (
    ID UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    IsSystem BIT NULL,
    Name NVARCHAR(255) NULL,
    Owner NVARCHAR(100) NULL,
    CreatedBy NVARCHAR(100) NULL,
    CreatedDate DATETIME NULL,
    UpdatedBy NVARCHAR(100) NULL,
    UpdatedDate DATETIME NULL,
    Data NTEXT NULL
);

CREATE TABLE DynaLanguages (
    GUID NVARCHAR(50) NOT NULL PRIMARY KEY,
    Contents NTEXT NULL
);

CREATE TABLE DynaExtensionModules (
    ID NVARCHAR(50) NOT NULL PRIMARY KEY,
    Contents NTEXT NULL,
    Kind INT NULL,
    IsActive BIT NULL,
    Priority INT NULL
);

CREATE TABLE DynaOutlookActions (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    SectionName NVARCHAR(100) NULL
);

CREATE TABLE EltaTixs (
    Id INTEGER PRIMARY KEY AUTOINCREMENT,
    GUID NVARCHAR(50) NULL,
    Name NVARCHAR(100) NULL,
    ServerID INT NULL,
    Interval INT NULL,
    LastRun DATETIME NULL,
    NextRun DATETIME NULL
);

CREATE TABLE EltaTixServers (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Name NVARCHAR(100) NULL,
    UpdateRequired BIT NULL
);

CREATE TABLE DynaLogs (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    LogType INT NULL,
    Description NVARCHAR(255) NULL,
    Context NVARCHAR(50) NULL,
    Category NVARCHAR(100) NULL,
    LinkID INT NULL,
    LinkTarget NVARCHAR(255) NULL,
    ResultCode INT NULL,
    Result NTEXT NULL,
    StartTime DATETIME NULL,
    EndTime DATETIME NULL
);

CREATE TABLE usrPlanifDetail (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    StartDate DATETIME NULL,
    EndDate DATETIME NULL,
    Subject NVARCHAR(255) NULL,
    Descr NTEXT NULL,
    ExEmplID INT NULL
);

-- Business tables. The records' tables (identity In<Name>Id) keep the time each row was last written,
-- SolmelioStamp: the OLE Automation date (UTC) that the data layer stamps on insert and update.

CREATE TABLE CieInfo (
    Name NVARCHAR(100) NULL,
    Addr1 NVARCHAR(100) NULL,
    Addr2 NVARCHAR(100) NULL,
    City NVARCHAR(50) NULL,
    Area NVARCHAR(50) NULL,
    Zip NVARCHAR(20) NULL,
    Tel NVARCHAR(30) NULL,
    Fax NVARCHAR(30) NULL,
    ExGLAcctIdGainLossERate INT NULL,
    ExGLAcctCurrencyId INT NULL,
    ExCurrencyId INT NULL,
    StrgeCurrencyTrx BIT NULL
);

CREATE TABLE WorldCurrency (
    InCurrencyId INTEGER PRIMARY KEY AUTOINCREMENT,
    CurrencyCode NVARCHAR(10) NULL,
    ExGLAcctId INT NULL,
    ExCustAcctId INT NULL,
    ExSuppAcctId INT NULL,
    SolmelioStamp FLOAT NULL
);

CREATE TABLE GLAcct (
    InGLAcctId INTEGER PRIMARY KEY AUTOINCREMENT,
    GLAcctId NVARCHAR(30) NULL,
    Descr NVARCHAR(100) NULL,
    SolmelioStamp FLOAT NULL
);

CREATE TABLE GLDet (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    DetDesc NVARCHAR(255) NULL
);

CREATE TABLE GJTrxHdr (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Source NVARCHAR(100) NULL
);

CREATE TABLE Cust (
    InCustId INTEGER PRIMARY KEY AUTOINCREMENT,
    CustId NVARCHAR(30) NULL,
    Name NVARCHAR(100) NULL,
    Contact NVARCHAR(100) NULL,
    Addr1 NVARCHAR(100) NULL,
    Addr2 NVARCHAR(100) NULL,
    City NVARCHAR(50) NULL,
    Area NVARCHAR(50) NULL,
    Zip NVARCHAR(20) NULL,
    Tel1 NVARCHAR(30) NULL,
    Fax NVARCHAR(30) NULL,
    SalesPerson NVARCHAR(100) NULL,
    ExCountryId INT NULL,
    ExTermId INT NULL,
    ExCurrencyId INT NULL,
    Note NTEXT NULL,
    Web NVARCHAR(255) NULL,
    Email NVARCHAR(255) NULL,
    TelExt1 NVARCHAR(10) NULL,
    Tel2 NVARCHAR(30) NULL,
    TelExt2 NVARCHAR(10) NULL,
    ContactTitle NVARCHAR(100) NULL,
    NameLang NVARCHAR(20) NULL,
    MarginType INT NULL,
    Attachments NTEXT NULL,
    SolmelioStamp FLOAT NULL
);

CREATE TABLE Term (
    InTermId INTEGER PRIMARY KEY AUTOINCREMENT,
    TermId NVARCHAR(30) NULL,
    Descr NVARCHAR(100) NULL,
    DiscPercent FLOAT NULL,
    Due INT NULL,
    SolmelioStamp FLOAT NULL
);

CREATE TABLE Supp (
    InSuppId INTEGER PRIMARY KEY AUTOINCREMENT,
    SuppId NVARCHAR(30) NULL,
    Name NVARCHAR(100) NULL,
    Contact NVARCHAR(100) NULL,
    Web NVARCHAR(255) NULL,
    Addr1 NVARCHAR(100) NULL,
    Addr2 NVARCHAR(100) NULL,
    City NVARCHAR(50) NULL,
    Area NVARCHAR(50) NULL,
    Zip NVARCHAR(20) NULL,
    Tel1 NVARCHAR(30) NULL,
    Fax NVARCHAR(30) NULL,
    ExCountryId INT NULL,
    ExTermId INT NULL,
    ExCurrencyId INT NULL,
    Buyer NVARCHAR(100) NULL,
    Note NTEXT NULL,
    Email NVARCHAR(255) NULL,
    TelExt1 NVARCHAR(10) NULL,
    Tel2 NVARCHAR(30) NULL,
    TelExt2 NVARCHAR(10) NULL,
    ContactTitle NVARCHAR(100) NULL,
    NameLang NVARCHAR(20) NULL,
    Attachments NTEXT NULL,
    SolmelioStamp FLOAT NULL
);

-- The contact persons of a customer and of a supplier (detail sections: ExID is the ID of the parent row)
CREATE TABLE CustContact (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    ExID INT NULL,
    ContactId NVARCHAR(100) NULL,
    ContactTitle NVARCHAR(100) NULL,
    Addr1 NVARCHAR(100) NULL,
    Addr2 NVARCHAR(100) NULL,
    City NVARCHAR(50) NULL,
    Area NVARCHAR(50) NULL,
    Zip NVARCHAR(20) NULL,
    ExCountryId INT NULL,
    Tel1 NVARCHAR(30) NULL,
    TelExt1 NVARCHAR(10) NULL,
    Tel2 NVARCHAR(30) NULL,
    TelExt2 NVARCHAR(10) NULL,
    Fax NVARCHAR(30) NULL,
    Email NVARCHAR(255) NULL,
    Web NVARCHAR(255) NULL,
    BirthDate DATETIME NULL,
    Language INT NULL
);

CREATE TABLE SuppContact (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    ExID INT NULL,
    ContactId NVARCHAR(100) NULL,
    ContactTitle NVARCHAR(100) NULL,
    Addr1 NVARCHAR(100) NULL,
    Addr2 NVARCHAR(100) NULL,
    City NVARCHAR(50) NULL,
    Area NVARCHAR(50) NULL,
    Zip NVARCHAR(20) NULL,
    ExCountryId INT NULL,
    Tel1 NVARCHAR(30) NULL,
    TelExt1 NVARCHAR(10) NULL,
    Tel2 NVARCHAR(30) NULL,
    TelExt2 NVARCHAR(10) NULL,
    Fax NVARCHAR(30) NULL,
    Email NVARCHAR(255) NULL,
    Web NVARCHAR(255) NULL,
    BirthDate DATETIME NULL,
    Language INT NULL
);

CREATE TABLE Empl (
    InEmplId INTEGER PRIMARY KEY AUTOINCREMENT,
    EmplId NVARCHAR(30) NULL,
    FirstName NVARCHAR(50) NULL,
    LastName NVARCHAR(50) NULL,
    Addr1 NVARCHAR(100) NULL,
    Addr2 NVARCHAR(100) NULL,
    City NVARCHAR(50) NULL,
    Area NVARCHAR(50) NULL,
    Zip NVARCHAR(20) NULL,
    Cntry NVARCHAR(50) NULL,
    Note NTEXT NULL,
    Tel NVARCHAR(30) NULL,
    Custom1 NVARCHAR(100) NULL,
    Custom2 NVARCHAR(100) NULL,
    MdleName NVARCHAR(50) NULL,
    JobName NVARCHAR(100) NULL,
    BirthDate DATETIME NULL,
    Attachments NTEXT NULL,
    SolmelioStamp FLOAT NULL
);

CREATE TABLE ToDo (
    InToDoId INTEGER PRIMARY KEY AUTOINCREMENT,
    Date DATETIME NULL,
    Descr NTEXT NULL,
    Done BIT NULL,
    ExEntityId INT NULL,
    SolmelioStamp FLOAT NULL
);

CREATE TABLE Addr (
    InAddrId INTEGER PRIMARY KEY AUTOINCREMENT,
    AddrId NVARCHAR(30) NULL,
    Addr1 NVARCHAR(100) NULL,
    EntityName NVARCHAR(100) NULL,
    Salesman NVARCHAR(100) NULL,
    City NVARCHAR(50) NULL,
    Area NVARCHAR(50) NULL,
    Zip NVARCHAR(20) NULL,
    Contact NVARCHAR(100) NULL,
    AddrFax NVARCHAR(30) NULL,
    ExCountryId INT NULL,
    SolmelioStamp FLOAT NULL
);

CREATE TABLE Warehouse (
    InWarehouseId INTEGER PRIMARY KEY AUTOINCREMENT,
    WarehouseId NVARCHAR(30) NULL,
    Name NVARCHAR(100) NULL,
    Addr1 NVARCHAR(100) NULL,
    Addr2 NVARCHAR(100) NULL,
    City NVARCHAR(50) NULL,
    Area NVARCHAR(50) NULL,
    Cntry NVARCHAR(50) NULL,
    Zip NVARCHAR(20) NULL,
    SolmelioStamp FLOAT NULL
);

CREATE TABLE Category (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Descr NVARCHAR(100) NULL,
    Descr2ndLang NVARCHAR(100) NULL
);

CREATE TABLE PersoLbl (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Custom1 NVARCHAR(100) NULL,
    Custom2 NVARCHAR(100) NULL
);

CREATE TABLE ProjInfo (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    ProjId NVARCHAR(30) NULL,
    Descr NVARCHAR(100) NULL
);

CREATE TABLE TaxCode (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    TaxDescr NVARCHAR(100) NULL
);

CREATE TABLE TaxGroup (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    TaxGroupDescr NVARCHAR(100) NULL
);

CREATE TABLE AuditTrial (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    AuditMessage NTEXT NULL,
    Source NVARCHAR(10) NULL,
    ExSrcKeyVal INT NULL,
    OldAmount MONEY NULL,
    NewAmount MONEY NULL,
    IsDelete BIT NULL,
    AuditDate DATETIME NULL
);

CREATE TABLE Item (
    InItemId INTEGER PRIMARY KEY AUTOINCREMENT,
    ItemId NVARCHAR(30) NULL,
    Descr1 NVARCHAR(100) NULL,
    PurcUnit NVARCHAR(20) NULL,
    SaleUnit NVARCHAR(20) NULL,
    StockUnit NVARCHAR(20) NULL,
    MaxLvl DECIMAL(18,4) NULL,
    MinLvl DECIMAL(18,4) NULL,
    QtyOnHandAssemb DECIMAL(18,4) NULL,
    IsAssembly BIT NULL,
    Cost MONEY NULL,
    SolmelioStamp FLOAT NULL
);

CREATE TABLE ItemPurcPrice (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    ExId INT NULL,
    ExSuppId INT NULL,
    MinQty DECIMAL(18,4) NULL,
    Price MONEY NULL,
    ExpectedDelay INT NULL
);

CREATE TABLE ItemKitDet (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    ExItemKitId INT NULL,
    ExItemId INT NULL,
    Qty DECIMAL(18,4) NULL
);

CREATE TABLE InvoiHdr (
    InInvoiId INTEGER PRIMARY KEY AUTOINCREMENT,
    InvoiType INT NULL,
    InvoiDate DATETIME NULL,
    SoldTo NVARCHAR(255) NULL,
    ShipTo NVARCHAR(255) NULL,
    SalesPerson NVARCHAR(100) NULL,
    SolmelioStamp FLOAT NULL
);

CREATE TABLE InvoiDet (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    ExInvoiId INT NULL,
    ExItemId INT NULL,
    Qty DECIMAL(18,4) NULL,
    Descr NVARCHAR(255) NULL
);

CREATE TABLE AssemblyHdr (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    ExItemId INT NULL,
    AssemblyDate DATETIME NULL,
    AssemblyStatus INT NULL,
    BuildQty DECIMAL(18,4) NULL,
    Backorder BIT NULL,
    TotalCost MONEY NULL
);

CREATE TABLE AssemblyDet (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    ExId INT NULL,
    ExItemId INT NULL,
    Qty DECIMAL(18,4) NULL
);

CREATE TABLE PurcHdr (
    InPurcId INTEGER PRIMARY KEY AUTOINCREMENT,
    PurcType INT NULL,
    POrderStatus INT NULL,
    ExSuppId INT NULL,
    ShipTo NVARCHAR(255) NULL,
    TotAmnt MONEY NULL,
    PurcDate DATETIME NULL,
    RecvDate DATETIME NULL,
    SolmelioStamp FLOAT NULL
);

CREATE TABLE PurcDet (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    ExPurcId INT NULL,
    ExItemId INT NULL,
    Qty DECIMAL(18,4) NULL,
    UnitPrice MONEY NULL,
    Descr NVARCHAR(255) NULL
);

CREATE TABLE AdjItemHdr (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Source NVARCHAR(100) NULL,
    Cmnt NVARCHAR(255) NULL
);

CREATE TABLE ChqHdr (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    PayTo NVARCHAR(255) NULL,
    Remarks NVARCHAR(255) NULL
);

CREATE TABLE DepDet (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    RecFrom NVARCHAR(255) NULL
);

CREATE TABLE RPDPmtDet (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Description NVARCHAR(255) NULL
);

-- The stock movements of the items (receipts positive, sales and uses negative).
CREATE TABLE InventTrx (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    ExItemId INT NULL,
    ExWarehouseId INT NULL,
    TrxDate DATETIME NULL,
    Qty DECIMAL(18,4) NULL
);
