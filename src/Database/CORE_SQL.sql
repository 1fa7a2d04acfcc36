-- CORE_SQL: the operations database the screens read (logs, responses, buys, stations, clients).

CREATE TABLE posttime (
    ntimeid INT IDENTITY(1,1) PRIMARY KEY,
    nbuydetid INT,
    cmedia VARCHAR(10),
    cmarket VARCHAR(10),
    cclient VARCHAR(10),
    cproduct VARCHAR(10),
    cestimate VARCHAR(10),
    caccess VARCHAR(10),
    cstation VARCHAR(20),
    cprgname VARCHAR(100),
    cspotcode VARCHAR(20),
    tape VARCHAR(50),
    clength VARCHAR(10),
    date DATETIME,
    bcdate DATETIME,
    dtspot DATETIME,
    milltime VARCHAR(4),
    nbuyrate NUMERIC(18,2),
    novernightimp1 NUMERIC(18,2),
    source VARCHAR(20),
    cmedia2 VARCHAR(10) DEFAULT '',
    cmarket2 VARCHAR(10) DEFAULT '',
    cstation2 VARCHAR(20) DEFAULT ''
)
GO

CREATE TABLE respdet (
    nrespid INT IDENTITY(1,1) PRIMARY KEY,
    ntimeid INT,
    nbuydetid INT,
    cmedia VARCHAR(10),
    cmarket VARCHAR(10),
    cclient VARCHAR(10),
    cproduct VARCHAR(10),
    cestimate VARCHAR(10),
    caccess VARCHAR(10),
    cstation VARCHAR(20),
    date DATETIME,
    dtresponse DATETIME,
    milltime NUMERIC(18,0),
    respcd VARCHAR(10),
    responses INT,
    cmedia2 VARCHAR(10) DEFAULT '',
    cmarket2 VARCHAR(10) DEFAULT '',
    cstation2 VARCHAR(20) DEFAULT ''
)
GO

CREATE TABLE respchld (
    nrespid INT,
    cziparea VARCHAR(20),
    area_code VARCHAR(10),
    ccli_code1 VARCHAR(20),
    ctelemark VARCHAR(20)
)
GO

CREATE TABLE station (
    cmedia VARCHAR(10),
    cmarket VARCHAR(10),
    cstation VARCHAR(20),
    cname VARCHAR(100),
    naddrlink INT,
    st_tm_zone VARCHAR(10)
)
GO

CREATE TABLE client (
    cmedia VARCHAR(10),
    cclient VARCHAR(10),
    cname VARCHAR(100),
    ccontact VARCHAR(100),
    cemail VARCHAR(255)
)
GO

CREATE TABLE product (
    cmedia VARCHAR(10),
    cclient VARCHAR(10),
    cproduct VARCHAR(10),
    cname VARCHAR(100)
)
GO

CREATE TABLE access (
    cmedia VARCHAR(10),
    cclient VARCHAR(10),
    cproduct VARCHAR(10),
    cestimate VARCHAR(10),
    caccess VARCHAR(10),
    cname VARCHAR(100),
    cphone VARCHAR(30)
)
GO

CREATE TABLE contact (
    naddrlink INT,
    caddrtype VARCHAR(10),
    cname VARCHAR(100),
    cemail VARCHAR(255),
    ldefault INT
)
GO

CREATE TABLE CODES (
    cclass VARCHAR(20),
    ccode VARCHAR(10),
    cname VARCHAR(100)
)
GO

CREATE TABLE buyhead (
    nbuyid INT IDENTITY(1,1) PRIMARY KEY,
    cmedia VARCHAR(10),
    cmarket VARCHAR(10),
    cclient VARCHAR(10),
    cproduct VARCHAR(10),
    cestimate VARCHAR(10),
    caccess VARCHAR(10),
    cstation VARCHAR(20),
    cbuyer VARCHAR(50)
)
GO

CREATE TABLE buydet (
    nbuydetid INT IDENTITY(1,1) PRIMARY KEY,
    nbuyid INT,
    dstartdate DATETIME,
    denddate DATETIME,
    cday VARCHAR(20),
    ctime VARCHAR(20),
    nbuyrate1 NUMERIC(18,2),
    nwk1 INT, nwk2 INT, nwk3 INT, nwk4 INT, nwk5 INT, nwk6 INT, nwk7 INT,
    nwk8 INT, nwk9 INT, nwk10 INT, nwk11 INT, nwk12 INT, nwk13 INT, nwk14 INT
)
GO

CREATE TABLE tapedetl (
    cmedia VARCHAR(10),
    cclient VARCHAR(10),
    cproduct VARCHAR(10),
    tapecd VARCHAR(50),
    name VARCHAR(255),
    clength VARCHAR(10),
    startdate DATETIME,
    enddate DATETIME
)
GO

CREATE TABLE tapeasgn (
    nbuyid INT,
    cmedia VARCHAR(10),
    cmarket VARCHAR(10),
    cclient VARCHAR(10),
    cproduct VARCHAR(10),
    cestimate VARCHAR(10),
    caccess VARCHAR(10),
    cstation VARCHAR(20),
    tapecd VARCHAR(50),
    ctelemark VARCHAR(20),
    cphone VARCHAR(30),
    cdnis VARCHAR(30),
    curladdr VARCHAR(255),
    dstartdate DATETIME,
    denddate DATETIME
)
GO

CREATE TABLE tapesent (
    nbuyid INT,
    ctype VARCHAR(20),
    dsent DATETIME
)
GO

CREATE TABLE timezone (
    czone VARCHAR(10),
    cname VARCHAR(50)
)
GO

CREATE TABLE daytempd (
    ctempcode VARCHAR(10),
    milistart NUMERIC(18,0),
    miliend NUMERIC(18,0),
    cdesc VARCHAR(50)
)
GO

