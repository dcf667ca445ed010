-- The update server's two tables: the published versions (the newest row with flag 'Y' is the
-- latest) and the record of each start. Plain enough for SQL Server and SQLite alike.
CREATE TABLE FenroRoInfo (
    latestVersion NVARCHAR(20) NOT NULL,
    updateMsg NVARCHAR(2000),
    fileLink NVARCHAR(500),
    flag CHAR(1) DEFAULT 'Y',
    addDt DATETIME DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE FenroRoLog (
    mac NVARCHAR(20),
    version NVARCHAR(20),
    addDt DATETIME DEFAULT CURRENT_TIMESTAMP
);
