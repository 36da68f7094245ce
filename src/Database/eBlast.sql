-- eBlast: the Blast Data Center database (PreviewRecord; its name is typed in the program).
-- Plain T-SQL: run it in an empty database. The SQL Server stand-in (stubs/SqlServer) runs this
-- file on SQLite when it makes eBlast.db. The program logs in as the SQL login "blastapp".

-- SELECT * FROM BlastLogin WHERE ClientID=@ClientID AND UserName=@UserName AND Password=@Password
CREATE TABLE BlastLogin (
    ClientID  nvarchar(50) NOT NULL,
    UserName  nvarchar(50) NOT NULL,
    Password  nvarchar(50) NOT NULL,
    CONSTRAINT PK_BlastLogin PRIMARY KEY (ClientID, UserName)
);

-- LogID is the shot number.
CREATE TABLE LogData (
    ClientID     nvarchar(50) NOT NULL,
    LogID        int          NOT NULL,
    LogDateTime  datetime     NULL,
    CONSTRAINT PK_LogData PRIMARY KEY (ClientID, LogID)
);

CREATE TABLE Seismographs (
    ClientID  nvarchar(50)  NOT NULL,
    StationID nvarchar(50)  NOT NULL,
    Location  nvarchar(100) NULL,
    LatD      int           NULL,
    LatM      int           NULL,
    LatS      float         NULL,
    LongD     int           NULL,
    LongM     int           NULL,
    LongS     float         NULL,
    CONSTRAINT PK_Seismographs PRIMARY KEY (ClientID, StationID)
);

-- Written back through SqlCommandBuilder, which needs the primary key. Image holds the TIFF page.
CREATE TABLE Measurements (
    ClientID  nvarchar(50)  NOT NULL,
    LogID     int           NOT NULL,
    StationID nvarchar(50)  NOT NULL,
    SeisType  nvarchar(50)  NULL,
    SN        nvarchar(10)  NULL,
    SeisTrig  float         NULL,
    AirTrig   float         NULL,
    CalDate   nvarchar(20)  NULL,
    Rad       float         NULL,
    RadHz     float         NULL,
    Ver       float         NULL,
    VerHz     float         NULL,
    Tra       float         NULL,
    TraHz     float         NULL,
    Air       float         NULL,
    AirHz     float         NULL,
    [Image]   image         NULL,
    Location  nvarchar(100) NULL,
    LatD      int           NULL,
    LatM      int           NULL,
    LatS      float         NULL,
    LongD     int           NULL,
    LongM     int           NULL,
    LongS     float         NULL,
    CONSTRAINT PK_Measurements PRIMARY KEY (ClientID, LogID, StationID)
);
