-- RPMS database schema, applied by Db.Open when App_Data/rpms.db does not exist yet.
CREATE TABLE Users (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Username TEXT NOT NULL UNIQUE,
    Password TEXT NOT NULL,
    Email TEXT NOT NULL DEFAULT '',
    Phone TEXT NOT NULL DEFAULT '',
    BankAccount TEXT NOT NULL DEFAULT '',
    BankName TEXT NOT NULL DEFAULT '',
    AccountHolder TEXT NOT NULL DEFAULT '',
    QrImage TEXT NOT NULL DEFAULT ''
);

-- Column names are the ones the rooms page binds. phuongthuc: 1 = đồng/người, 2 = đồng/m3.
CREATE TABLE Rooms (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Phong TEXT NOT NULL,
    Toanha TEXT NOT NULL,
    Giathue INTEGER NOT NULL,
    Dgiadien INTEGER NOT NULL,
    Soluong INTEGER NOT NULL,
    Dgianuoc INTEGER NOT NULL,
    phuongthuc INTEGER NOT NULL,
    NgayTT INTEGER NOT NULL,
    UserID INTEGER NOT NULL REFERENCES Users(ID)
);

-- One month of one room. The room's name and prices are kept as they were on saving, beside the
-- amounts computed from them, so the receipt shows what was charged.
CREATE TABLE Revenue (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    RoomID INTEGER NOT NULL,
    Phong TEXT NOT NULL,
    Thang INTEGER NOT NULL,
    Nam INTEGER NOT NULL,
    DienCu INTEGER NOT NULL,
    DienMoi INTEGER NOT NULL,
    NuocCu INTEGER NOT NULL,
    NuocMoi INTEGER NOT NULL,
    TienKhac INTEGER NOT NULL,
    Dgiadien INTEGER NOT NULL,
    Dgianuoc INTEGER NOT NULL,
    Soluong INTEGER NOT NULL,
    phuongthuc INTEGER NOT NULL,
    TienThue INTEGER NOT NULL,
    TienDien INTEGER NOT NULL,
    TienNuoc INTEGER NOT NULL,
    TongTien INTEGER NOT NULL,
    DaThanhToan INTEGER NOT NULL DEFAULT 0,
    UserID INTEGER NOT NULL REFERENCES Users(ID)
);

CREATE TABLE Costs (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Thang INTEGER NOT NULL,
    Nam INTEGER NOT NULL,
    TienDien INTEGER NOT NULL,
    TienNuoc INTEGER NOT NULL,
    TienRac INTEGER NOT NULL,
    TienMang INTEGER NOT NULL,
    Khac INTEGER NOT NULL,
    UserID INTEGER NOT NULL REFERENCES Users(ID)
);
