-- ClientData: the remote client data database (RemoteClientData, SelectRemoteIDs, ClientDataImages,
-- AutoReceive upload). Plain T-SQL: run it in an empty database named ClientData. The SQL Server
-- stand-in (stubs/SqlServer) runs this file on SQLite when it makes ClientData.db.
-- SELECT * column order matters: the grids read Cells(0), Cells(1), Cells(2), and the INSERTs into
-- Login, Data and Images are positional. SqlCommandBuilder needs the primary keys.

CREATE TABLE Clients (
    ClientID   nvarchar(25) NOT NULL PRIMARY KEY,
    Client     nvarchar(50) NULL,
    Operation  nvarchar(50) NULL,
    Address1   nvarchar(50) NULL,
    Address2   nvarchar(50) NULL,
    City       nvarchar(50) NULL,
    State      nvarchar(20) NULL,
    Zip        nvarchar(10) NULL
);

-- INSERT INTO Login VALUES (@ClientID, @User, @Password)
CREATE TABLE Login (
    ClientID   nvarchar(25) NOT NULL PRIMARY KEY,
    [User]     nvarchar(20) NULL,
    Password   nvarchar(10) NULL
);

-- DataPath is the station's folder on the FTP server.
CREATE TABLE Stations (
    ClientID     nvarchar(25)  NOT NULL,
    StationName  nvarchar(50)  NOT NULL,
    DataPath     nvarchar(max) NULL,
    CONSTRAINT PK_Stations PRIMARY KEY (ClientID, StationName)
);

-- INSERT INTO Data VALUES (@ClientID, @StationName, @EventNumber, @RecordDate, @Amp1, @Hz1,
-- @Amp2, @Hz2, @Amp3, @Hz3, @AirMax, @AirHz): exactly these 12 columns in this order.
CREATE TABLE Data (
    ClientID     nvarchar(25) NOT NULL,
    StationName  nvarchar(50) NOT NULL,
    Number       int          NOT NULL,
    [DateTime]   datetime     NOT NULL,
    RPPV         float        NULL,
    RHz          float        NULL,
    VPPV         float        NULL,
    VHZ          float        NULL,
    TPPV         float        NULL,
    THz          float        NULL,
    Air          float        NULL,
    AHz          float        NULL,
    CONSTRAINT PK_Data PRIMARY KEY (ClientID, StationName, Number, [DateTime])
);

-- INSERT INTO Images VALUES (@ClientID, @StationName, @EventNumber, @RecordDate, @Image), JPEG bytes.
-- No key: "Add Image Only" sends the image of a record again.
CREATE TABLE Images (
    ClientID     nvarchar(25) NOT NULL,
    StationName  nvarchar(50) NOT NULL,
    Number       int          NOT NULL,
    [DateTime]   datetime     NOT NULL,
    [Image]      image        NULL
);
CREATE INDEX IX_Images ON Images (ClientID, StationName, [DateTime]);
