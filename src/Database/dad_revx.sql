-- dad_revx: the revenue and programming database.

CREATE TABLE progdemo_stations (
    tblid INT IDENTITY(1,1) PRIMARY KEY,
    compstn VARCHAR(20),
    cstation VARCHAR(20)
)
GO

-- Station name exceptions of the program logs (FrmFile ULP).
CREATE TABLE value_exceptions (
    tblid INT IDENTITY(1,1) PRIMARY KEY,
    expresstype VARCHAR(20),
    comp1_value VARCHAR(255),
    except1_value VARCHAR(255),
    except2_value VARCHAR(255)
)
GO

-- The log impression update (FrmFile LIU) writes posttime through this database's connection:
-- the view serves CORE_SQL's table here.
CREATE VIEW posttime AS SELECT * FROM CORE_SQL.dbo.posttime
GO
