-- TerrOrg database: the tables and columns the program reads and writes.
CREATE TABLE Territories (
    TerrNum TEXT PRIMARY KEY,
    TerrName TEXT,
    TerrLocation TEXT,
    TerrComments TEXT,
    LastCensusDate TEXT,
    TerrSheets INT,
    PreviousPubId INT,
    PreviousPubCoDate TEXT,
    PreviousPubCiDate TEXT,
    CurrentPubId INT,
    CurrentPubCoDate TEXT,
    TerrImage TEXT
);
CREATE TABLE Publishers (
    publisherId INT PRIMARY KEY,
    publisherFirstName TEXT,
    publisherLastName TEXT,
    publisherAddr1 TEXT,
    publisherAddr2 TEXT,
    publisherCity TEXT,
    publisherState TEXT,
    publisherZip TEXT,
    publisherPhone TEXT,
    publisherFax TEXT,
    publisherEmail TEXT,
    publisherComments TEXT,
    mobileDeviceId TEXT
);
CREATE TABLE Homes (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    terrNum TEXT,
    sheetNum INT,
    lineNum INT,
    addr1 TEXT,
    addr2 TEXT,
    v_date TEXT,
    v_symbol TEXT,
    comments TEXT,
    RowType TEXT
);
