-- dad_revx: the revenue and programming database.

CREATE TABLE progdemo_stations (
    tblid INT IDENTITY(1,1) PRIMARY KEY,
    compstn VARCHAR(20),
    cstation VARCHAR(20)
)
GO
