-- The local database: every table that the plain-text SQL of the program names, with the columns
-- that SQL and the record classes read and write, in the order the records read them (select *).
-- Tables that only hidden SQL names are not known and are not here. SQLite syntax; the OLE DB
-- stand-in (stubs/OleDb.vb) opens a file made from this script.

-- Tokens.DataAccess15 (SessionDefaults, read by column position)
CREATE TABLE CheckAd (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    ADCode TEXT,
    Type TEXT,
    Price TEXT,
    ContentFreq TEXT,
    OpenTime TEXT,
    Period TEXT,
    Status TEXT,
    Comment TEXT,
    items DOUBLE DEFAULT 0,
    ReleaseTime DOUBLE DEFAULT 0,
    AdPrice DOUBLE DEFAULT 0,
    Brightness DOUBLE DEFAULT 0,
    Token TEXT DEFAULT '',
    AdContent TEXT DEFAULT ''
);

-- Tokens.DataAccess15 and GridScreens.GridForm read select * from column 0 as the goods code.
CREATE TABLE Advertisement (
    ADCode TEXT,
    AdContent TEXT,
    AdPrice TEXT,
    OpenTime TEXT,
    ReleaseTime TEXT,
    Period INTEGER DEFAULT -1,
    items TEXT,
    Status BOOLEAN DEFAULT 1,
    ID INTEGER PRIMARY KEY AUTOINCREMENT
);

-- App.Data4.DatabaseHelper (Session3.AppState)
CREATE TABLE kindlist (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    classname TEXT,
    parentid INTEGER,
    inputdate DATETIME
);

CREATE TABLE inbox (
    sender TEXT,
    receivedtime DATETIME
);

CREATE TABLE [user] (
    Position INTEGER PRIMARY KEY AUTOINCREMENT,
    Title TEXT
);

-- DataAccess11.OleDbQueries (Effects.StateMachine)
CREATE TABLE elite (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    ys0 TEXT,
    ys1 TEXT,
    ys2 TEXT,
    ys3 TEXT,
    sign TEXT,
    spub TEXT,
    deviProportion DOUBLE DEFAULT 0,
    AugmentedServers TEXT,
    addSurcharge DOUBLE DEFAULT 0,
    fullCut DOUBLE DEFAULT 0,
    signature TEXT,
    main_ys TEXT,
    header TEXT,
    islivehtm TEXT,
    length TEXT
);

CREATE TABLE eliteCase (
    sign TEXT
);

CREATE TABLE InspectNumber (
    kzjs TEXT,
    sign TEXT
);

CREATE TABLE Customsetup (
    LanMuPeiZhi TEXT,
    sign TEXT
);

-- DataAccess12.OleDbHelper (Startup.StateInitializer)
CREATE TABLE 店铺资料库 (
    店铺编号 INTEGER PRIMARY KEY AUTOINCREMENT,
    店铺名称 TEXT,
    户主名称 TEXT,
    租金金额 TEXT,
    押金金额 TEXT,
    分类编号 TEXT,
    单位编号 TEXT,
    店铺位置 DOUBLE DEFAULT 0,
    店铺状态 TEXT,
    月数截止 DOUBLE DEFAULT 0,
    年份截止 DOUBLE DEFAULT 0,
    商品名称 TEXT
);

CREATE TABLE 拼音库 (
    字母 TEXT,
    音节 TEXT
);

-- DataAccess14.RecordRepository (gq.ColumnRecord)
CREATE TABLE db_user (
    MemberName TEXT,
    Discount DOUBLE DEFAULT 0,
    PhoneNo TEXT,
    BirthMonth TEXT
);

CREATE TABLE db_sales_retail (
    item_id INTEGER,
    invoice_no TEXT,
    timestamp DATETIME
);

CREATE TABLE cost_item (
    item_id INTEGER PRIMARY KEY,
    item_name TEXT
);

CREATE TABLE db_problem_reason (
    reason TEXT
);

CREATE TABLE db_vipcard_info (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    vipcardno TEXT,
    vipname TEXT,
    idcardnumber TEXT,
    telephone TEXT,
    bornday TEXT,
    vipmemo TEXT,
    vipdiscount DOUBLE DEFAULT 0,
    database_id TEXT,
    phoneno TEXT,
    birthmonth TEXT,
    birthyear TEXT,
    balance DOUBLE DEFAULT 0,
    isactive INTEGER DEFAULT 1
);
