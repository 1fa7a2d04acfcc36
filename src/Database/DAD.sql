-- DAD: the program's own configuration database.

CREATE TABLE _user (
    tblid INT IDENTITY(1,1) PRIMARY KEY,
    usrname VARCHAR(50) NOT NULL,
    fullname VARCHAR(100),
    theme VARCHAR(20),
    frmmain_open VARCHAR(255),
    frmmain_save VARCHAR(255),
    frmmain_loc VARCHAR(255),
    frmmain_perm VARCHAR(255),
    frmbuyer_open VARCHAR(255),
    frmbuyer_save VARCHAR(255),
    frmbuyer_loc VARCHAR(255),
    frmbuyer_perm VARCHAR(255),
    frmcampaign_open VARCHAR(255),
    frmcampaign_save VARCHAR(255),
    frmcampaign_loc VARCHAR(255),
    frmcampaign_perm VARCHAR(255),
    frmdata_open VARCHAR(255),
    frmdata_save VARCHAR(255),
    frmdata_loc VARCHAR(255),
    frmdata_perm VARCHAR(255),
    frmdatabase_open VARCHAR(255),
    frmdatabase_save VARCHAR(255),
    frmdatabase_loc VARCHAR(255),
    frmdatabase_perm VARCHAR(255),
    frmfile_open VARCHAR(255),
    frmfile_save VARCHAR(255),
    frmfile_loc VARCHAR(255),
    frmfile_perm VARCHAR(255),
    frmreport_open VARCHAR(255),
    frmreport_save VARCHAR(255),
    frmreport_loc VARCHAR(255),
    frmreport_perm VARCHAR(255),
    frmviewer_open VARCHAR(255),
    frmviewer_save VARCHAR(255),
    frmviewer_loc VARCHAR(255),
    frmviewer_perm VARCHAR(255),
    frmmailer_open VARCHAR(255),
    frmmailer_save VARCHAR(255),
    frmmailer_loc VARCHAR(255),
    frmmailer_perm VARCHAR(255),
    frmstations_open VARCHAR(255),
    frmstations_save VARCHAR(255),
    frmstations_loc VARCHAR(255),
    frmstations_perm VARCHAR(255)
)
GO

CREATE TABLE prgdet (
    tblid INT IDENTITY(1,1) PRIMARY KEY,
    type VARCHAR(20) NOT NULL,
    disptext VARCHAR(2000),
    prgcnst VARCHAR(2000)
)
GO


-- Station knowledge base (FrmStations).
CREATE TABLE stndet (
    tblid INT IDENTITY(1,1) PRIMARY KEY,
    stationlogo VARCHAR(500),
    bltype VARCHAR(50),
    dma VARCHAR(100),
    localflag VARCHAR(50),
    station VARCHAR(100),
    stanetprg VARCHAR(100),
    subscribers VARCHAR(50),
    avgage VARCHAR(50),
    avgincome VARCHAR(50),
    male VARCHAR(50),
    female VARCHAR(50),
    buyer VARCHAR(100),
    stationdesc TEXT,
    notes TEXT,
    simulcast VARCHAR(100),
    Representative VARCHAR(100),
    dmarank VARCHAR(50),
    state VARCHAR(50),
    affilate VARCHAR(100),
    directio VARCHAR(100),
    pgng VARCHAR(50),
    spend VARCHAR(50),
    reach VARCHAR(50),
    pmp VARCHAR(50),
    pgf VARCHAR(50),
    length VARCHAR(50),
    moddate DATETIME
)
GO

-- Mailer templates (FrmMailer).
CREATE TABLE mailproc (
    tblid INT IDENTITY(1,1) PRIMARY KEY,
    procname VARCHAR(100),
    sendfrom VARCHAR(255),
    cc VARCHAR(1000),
    bcc VARCHAR(1000),
    rtftext TEXT,
    attcfilename VARCHAR(500),
    bulksend INT,
    autosend INT,
    htmlfrmt INT,
    param1 VARCHAR(255),
    param2 VARCHAR(255),
    param3 VARCHAR(255),
    param4 VARCHAR(255),
    param5 VARCHAR(255),
    subject VARCHAR(500)
)
GO

-- Model definitions (FrmDatabase table editor): the code names no columns, only their kinds
-- (n number, v text, b yes/no, l pick list), in this order; its last kind is the editor's own
-- moddate column, which the editor adds after these.
CREATE TABLE moddef (
    tblid INT IDENTITY(1,1) PRIMARY KEY,
    fld01 INT,
    fld02 VARCHAR(255),
    fld03 BIT,
    fld04 BIT,
    fld05 VARCHAR(100),
    fld06 VARCHAR(100),
    fld07 VARCHAR(100),
    fld08 BIT,
    fld09 INT,
    fld10 VARCHAR(100),
    fld11 BIT,
    fld12 VARCHAR(100),
    fld13 BIT,
    fld14 VARCHAR(100),
    fld15 VARCHAR(100),
    fld16 VARCHAR(100),
    fld17 VARCHAR(100),
    fld18 VARCHAR(100),
    fld19 VARCHAR(100),
    fld20 VARCHAR(100),
    fld21 VARCHAR(100),
    fld22 VARCHAR(255),
    fld23 VARCHAR(255),
    fld24 VARCHAR(100),
    fld25 VARCHAR(100),
    fld26 BIT,
    fld27 BIT,
    fld28 BIT,
    fld29 VARCHAR(100),
    fld30 VARCHAR(100),
    fld31 VARCHAR(100),
    fld32 VARCHAR(100),
    fld33 BIT,
    fld34 VARCHAR(100),
    fld35 VARCHAR(100),
    fld36 VARCHAR(100),
    fld37 VARCHAR(100)
)
GO

-- Data process parameter types (FrmDatabase table editor, FrmFile parameter map).
CREATE TABLE dataproc (
    tblid INT IDENTITY(1,1) PRIMARY KEY,
    paramtype VARCHAR(100),
    opt1 VARCHAR(100),
    opt2 VARCHAR(100)
)
GO

-- Nielsen ratings and impressions (FrmFile ULP/URI, FrmReport).
CREATE TABLE rtgimp (
    tblid INT IDENTITY(1,1) PRIMARY KEY,
    cmedia VARCHAR(10),
    cmarket VARCHAR(10),
    stnname VARCHAR(100),
    cstation VARCHAR(20),
    bcdate DATETIME,
    starttime NUMERIC(18,2),
    endtime NUMERIC(18,2),
    hh_rat NUMERIC(18,2),
    hh_imp NUMERIC(18,2)
)
GO

-- Address lookups of the ip lookup web API (FrmFile DATGM).
CREATE TABLE isplocmap (
    tblid INT IDENTITY(1,1) PRIMARY KEY,
    ispip VARCHAR(50),
    continant VARCHAR(100),
    country VARCHAR(100),
    state VARCHAR(100),
    city VARCHAR(100),
    postalcode VARCHAR(20),
    lat VARCHAR(20),
    [long] VARCHAR(20)
)
GO

-- Report definitions (FrmReport).
CREATE TABLE rpttbl (
    tblid INT IDENTITY(1,1) PRIMARY KEY,
    tbln VARCHAR(100),
    tbla VARCHAR(20),
    disptext VARCHAR(100),
    joinparam VARCHAR(500),
    seltbl VARCHAR(2000),
    -- One column per table a report joins: the columns of this table that meet that table.
    posttime VARCHAR(200),
    station VARCHAR(200),
    client VARCHAR(200),
    product VARCHAR(200),
    respdet VARCHAR(200),
    tapesent VARCHAR(200)
)
GO

CREATE TABLE rptparam (
    tblid INT IDENTITY(1,1) PRIMARY KEY,
    mapid INT,
    disptext VARCHAR(100),
    ctrlname VARCHAR(500),
    ctrltype VARCHAR(500),
    joinparam VARCHAR(500),
    qrytbl VARCHAR(100),
    tblalis VARCHAR(20),
    opts VARCHAR(2000),
    vartype VARCHAR(20),
    tblparam VARCHAR(500),
    qrytype VARCHAR(20),
    lst VARCHAR(2000)
)
GO

CREATE TABLE rpthdr (
    tblid INT IDENTITY(1,1) PRIMARY KEY,
    paramid INT,
    hdrval VARCHAR(255),
    defval VARCHAR(255),
    opt1 VARCHAR(1000),
    opt2 VARCHAR(1000),
    opt3 VARCHAR(1000),
    opt4 VARCHAR(1000),
    opt5 VARCHAR(1000),
    opt6 VARCHAR(1000),
    opt7 VARCHAR(1000),
    opt8 VARCHAR(1000),
    opt9 VARCHAR(1000),
    opt10 VARCHAR(1000)
)
GO

CREATE TABLE rptdet (
    tblid INT IDENTITY(1,1) PRIMARY KEY,
    rptname VARCHAR(255),
    filetype VARCHAR(50),
    filename VARCHAR(255),
    hdrindx VARCHAR(2000)
)
GO

CREATE TABLE rptproc (
    tblid INT IDENTITY(1,1) PRIMARY KEY,
    rptid INT,
    mapname VARCHAR(255),
    fltrname VARCHAR(255),
    filetype VARCHAR(50),
    filename VARCHAR(255),
    hdrindx VARCHAR(2000),
    prevdays VARCHAR(10),
    cntdays VARCHAR(10),
    prevweeks VARCHAR(10),
    cntweeks VARCHAR(10),
    rsltmax VARCHAR(10),
    tz VARCHAR(50)
)
GO

CREATE TABLE rptexcpt (
    tblid INT IDENTITY(1,1) PRIMARY KEY,
    maptype VARCHAR(50),
    excpttype VARCHAR(50),
    comp1_value VARCHAR(255),
    comp2_value VARCHAR(255),
    except1_value VARCHAR(255),
    except2_value VARCHAR(255)
)
GO

-- Time zone offsets: the first column names a zone, stdtime the standard zone of a station,
-- and one column per zone holds the hours to add.
CREATE TABLE tzmap (
    tzname VARCHAR(20),
    stdtime VARCHAR(50),
    Eastern INT,
    Central INT,
    Mountain INT,
    Pacific INT
)
GO

-- The program's own configuration.
INSERT INTO prgdet (type, disptext, prgcnst) VALUES ('VERSION', '1.0.0.0', '')
GO
INSERT INTO prgdet (type, disptext, prgcnst) VALUES
    ('FILEPROC', 'Concatenate Files', 'CONCAT'),
    ('FILEPROC', 'Update Response Detail', 'UPDRD'),
    ('FILEPROC', 'ActiveStyle Pass Lead', 'ASLD'),
    ('FILEPROC', 'Update Logs Programming', 'ULP'),
    ('FILEPROC', 'Update Ratings and Impressions', 'URI'),
    ('FILEPROC', 'TVS CORE Import', 'TVSIF'),
    ('FILEPROC', 'ActiveStyle Report', 'ASM'),
    ('FILEPROC', 'Save Order Files', 'SOF'),
    ('FILEPROC', 'Compare Files', 'CF'),
    ('FILEPROC', 'Log Impression Update', 'LIU'),
    ('FILEPROC', 'Read Web Raw Access', 'FRAF'),
    ('FILEPROC', 'DA Tag Geo Mapping', 'DATGM'),
    ('FILEPROC', 'CORE Standard Feed', 'CSF'),
    ('FILEPROC', 'QuickBooks Import File', 'QBIF'),
    ('FILEPROC', 'CORE Buy Export', 'CBE'),
    ('DFRMT', 'MM/dd/yyyy;yyyy-MM-dd;M/d/yyyy;yyyyMMdd', 'MM/dd/yyyy;yyyy-MM-dd;M/d/yyyy;yyyyMMdd'),
    ('DTFRMT', 'MM/dd/yyyy HH:mm;yyyy-MM-dd HH:mm:ss;M/d/yyyy h:mm tt', 'MM/dd/yyyy HH:mm;yyyy-MM-dd HH:mm:ss;M/d/yyyy h:mm tt'),
    ('NFRMT', 'General Number;0;#,##0;0.0;0.00', 'General Number;0;#,##0;0.0;0.00'),
    ('TFRMT', 'HH:mm;hh:mm tt;HHmm', 'HH:mm;hh:mm tt;HHmm')
GO
INSERT INTO tzmap (tzname, stdtime, Eastern, Central, Mountain, Pacific) VALUES
    ('Eastern', 'Eastern', 0, -1, -2, -3),
    ('Central', 'Central', 1, 0, -1, -2),
    ('Mountain', 'Mountain', 2, 1, 0, -1),
    ('Pacific', 'Pacific', 3, 2, 1, 0)
GO
INSERT INTO dataproc (paramtype, opt1, opt2) VALUES
    ('Station', '', ''),
    ('Date', '', ''),
    ('Time', '', ''),
    ('Phone', '', ''),
    ('Expression', 'EXP', '')
GO

-- Report definitions: the tables a report reads (posttime is the base; the others join it, and
-- Dayparts is read by its own query), the parameters of the tree (the computed columns among them:
-- vartype CALC, DEF and DP), and the three reports whose queries the program holds.
INSERT INTO rpttbl (tbln, tbla, disptext, joinparam, seltbl, posttime, station, client, product, respdet, tapesent) VALUES
    ('posttime', 'pt', 'Logs', '', '', '', 'cmedia,cmarket,cstation', 'cmedia,cclient', 'cmedia,cclient,cproduct', 'ntimeid', ''),
    ('station', 'stn#', 'Stations', '', '', 'cmedia,cmarket,cstation', '', '', '', '', ''),
    ('client', 'clnt#', 'Clients', '', '', 'cmedia,cclient', '', '', '', '', ''),
    ('product', 'prod#', 'Products', '', '', 'cmedia,cclient,cproduct', '', '', '', '', ''),
    ('respdet', 'rd#', 'Responses', '', '', 'ntimeid', '', '', '', '', ''),
    ('tapesent', 'ts', 'Tapes Sent', '', '', '', '', '', '', '', ''),
    ('daytempd', 'dp', 'Dayparts', '', 'SELECT ctempcode,cdesc,milistart,miliend FROM daytempd WHERE ctempcode = "TBLU"', '', '', '', '', '', '')
GO
INSERT INTO rptparam (mapid, disptext, ctrlname, ctrltype, joinparam, qrytbl, tblalis, opts, vartype, tblparam, qrytype, lst) VALUES
    (1, 'Air Date', 'Header;Default Value;Format;Base Date;Week Of', 'TB;TB;DFRMT;CB;CB', '', '', '', '', 'DATE', 'date', '', ''),
    (1, 'Broadcast Date', 'Header;Default Value;Format;Base Date;Week Of', 'TB;TB;DFRMT;CB;CB', '', '', '', '', 'DATE', 'bcdate', '', ''),
    (1, 'Air Time', 'Header;Default Value;Format', 'TB;TB;TFRMT', '', '', '', '', 'TIME', 'milltime', '', ''),
    (1, 'Client', 'Header;Default Value', 'TB;TB', '', '', '', '', 'CHR', 'cclient', '', ''),
    (1, 'Station', 'Header;Default Value', 'TB;TB', '', '', '', '', 'CHR', 'cstation', '', ''),
    (1, 'Program', 'Header;Default Value', 'TB;TB', '', '', '', '', 'CHR', 'cprgname', '', ''),
    (1, 'Rate', 'Header;Default Value;Format', 'TB;TB;NFRMT', '', '', '', '', 'DBL', 'nbuyrate', '', ''),
    (1, 'Spots', 'Header;Default Value', 'TB;TB', '', '', '', '', 'SPOT', 'pt.nbuydetid', '', ''),
    (2, 'Station Name', 'Header;Default Value', 'TB;TB', '', '', '', '', 'CHR', 'cname', '', ''),
    (3, 'Client Name', 'Header;Default Value', 'TB;TB', '', '', '', '', 'CHR', 'cname', '', ''),
    (4, 'Product Name', 'Header;Default Value', 'TB;TB', '', '', '', '', 'CHR', 'cname', '', ''),
    (5, 'Responses', 'Header;Default Value;Format;Response Codes', 'TB;TB;NFRMT;TB', '', '', '', '', 'INT', 'responses', '', ''),
    (6, 'Sent Date', 'Header;Default Value;Format;Base Date;Week Of', 'TB;TB;DFRMT;CB;CB', '', '', '', '', 'DATE', 'dsent', '', ''),
    (6, 'Tape Detail', 'Header;Default Value', 'TB;TB', '', '', '', '', 'CHR', 'ctype', '', ''),
    (1, 'Access', 'Header;Default Value', 'TB;TB', '', '', '', '', 'CHR', 'caccess', '', ''),
    (1, 'Product', 'Header;Default Value', 'TB;TB', '', '', '', '', 'CHR', 'cproduct', '', ''),
    (1, 'Total Responses', 'Header;Default Value;Format;Response Codes', 'TB;TB;NFRMT;TB', '', '', '', '', 'CALC', '', '', ''),
    (1, 'Average Responses Per Spots', 'Header;Default Value;Format;Response Codes', 'TB;TB;NFRMT;TB', '', '', '', '', 'CALC', '', '', ''),
    (1, 'Response Delta', 'Header;Default Value;Format;Response Codes;Less Response Codes', 'TB;TB;NFRMT;TB;TB', '', '', '', '', 'CALC', '', '', ''),
    (1, 'Cost Per-Response', 'Header;Default Value;Format;Rate Factor;Response Codes', 'TB;TB;NFRMT;TB;TB', '', '', '', '', 'CALC', '', '', ''),
    (1, 'Cleared(%)', 'Header;Default Value;Format', 'TB;TB;NFRMT', '', '', '', '', 'CALC', '', '', ''),
    (1, 'MER', 'Header;Default Value;Format;Response Codes;Rate Factor', 'TB;TB;NFRMT;TB;TB', '', '', '', '', 'CALC', '', '', ''),
    (1, 'Default Calc', 'Header;Default Value;Format;Rate Factor', 'TB;TB;NFRMT;TB', '', '', '', '', 'CALC', '', '', ''),
    (1, 'Projections', 'Header;Default Value;Format;Response Code', 'TB;TB;NFRMT;TB', '', '', '', '', 'CALC', '', '', ''),
    (1, 'Nielsen Impressions', 'Header;Default Value;Demographic', 'TB;TB;DEMO', '', '', '', 'House Hold', 'CALC', '', '', ''),
    (1, 'Nielsen Ratings', 'Header;Default Value;Demographic', 'TB;TB;DEMO', '', '', '', 'House Hold', 'CALC', '', '', ''),
    (1, 'Creative', 'Header;Default Value', 'TB;TB', '', '', '', '', 'DEF', 'def1', '', ''),
    (1, 'Day Type', 'Header;Default Value', 'TB;TB', '', '', '', '', 'DEF', 'def2', '', ''),
    (1, 'End Time', 'Header;Default Value', 'TB;TB', '', '', '', '', 'DEF', 'def3', '', ''),
    (1, 'Fixed Value', 'Header;Default Value', 'TB;TB', '', '', '', '', 'DEF', 'def4', '', ''),
    (7, 'Daypart', 'Header;Default Value', 'TB;TB', '', '', '', '', 'DP', 'dp', '', '')
GO
INSERT INTO rpthdr (paramid, hdrval, defval, opt1, opt2, opt3, opt4, opt5, opt6, opt7, opt8, opt9, opt10) VALUES
    (5, 'Station', '', '', '', '', '', '', '', '', '', '', ''),
    (9, 'Station Name', '', '', '', '', '', '', '', '', '', '', ''),
    (11, 'Product', '', '', '', '', '', '', '', '', '', '', ''),
    (1, 'Date', '', 'MM/dd/yyyy', 'True', 'False', '', '', '', '', '', '', ''),
    (3, 'Time', '', 'HH:mm', '', '', '', '', '', '', '', '', ''),
    (7, 'Cost', '', '0.00', '', '', '', '', '', '', '', '', ''),
    (12, 'Clicks', '0', '0', 'UCLK', '', '', '', '', '', '', '', ''),
    (12, 'Leads', '0', '0', 'LEAD', '', '', '', '', '', '', '', ''),
    (12, 'Sales', '0', '0', 'SIGN', '', '', '', '', '', '', '', ''),
    (14, 'Client', '', '', '', '', '', '', '', '', '', '', ''),
    (14, 'Product', '', '', '', '', '', '', '', '', '', '', ''),
    (14, 'Estimate', '', '', '', '', '', '', '', '', '', '', ''),
    (14, 'Market', '', '', '', '', '', '', '', '', '', '', ''),
    (14, 'Access', '', '', '', '', '', '', '', '', '', '', ''),
    (14, 'Tape Code', '', '', '', '', '', '', '', '', '', '', ''),
    (14, 'Tape Name', '', '', '', '', '', '', '', '', '', '', ''),
    (14, 'Station', '', '', '', '', '', '', '', '', '', '', ''),
    (14, 'Length', '', '', '', '', '', '', '', '', '', '', ''),
    (14, 'Phone', '', '', '', '', '', '', '', '', '', '', ''),
    (14, 'DNIS', '', '', '', '', '', '', '', '', '', '', ''),
    (14, 'Telemarketer', '', '', '', '', '', '', '', '', '', '', ''),
    (14, 'URL', '', '', '', '', '', '', '', '', '', '', ''),
    (14, 'Sent As', '', '', '', '', '', '', '', '', '', '', ''),
    (13, 'Sent', '', 'MM/dd/yyyy', 'True', 'False', '', '', '', '', '', '', ''),
    (4, 'Buyer', '', '', '', '', '', '', '', '', '', '', ''),
    (4, 'Client', '', '', '', '', '', '', '', '', '', '', ''),
    (4, 'Product', '', '', '', '', '', '', '', '', '', '', ''),
    (2, 'Week', '', 'MM/dd/yyyy', 'True', 'True', '', '', '', '', '', '', ''),
    (5, 'Station', '', '', '', '', '', '', '', '', '', '', ''),
    (5, 'Station Name', '', '', '', '', '', '', '', '', '', '', ''),
    (4, 'Length', '', '', '', '', '', '', '', '', '', '', ''),
    (4, 'Access', '', '', '', '', '', '', '', '', '', '', ''),
    (4, 'Access Name', '', '', '', '', '', '', '', '', '', '', ''),
    (7, 'Buy Rate', '', '0.00', '', '', '', '', '', '', '', '', ''),
    (7, 'Rate', '', '0.00', '', '', '', '', '', '', '', '', ''),
    (8, 'Spots', '', '', '', '', '', '', '', '', '', '', ''),
    (4, 'Days', '', '', '', '', '', '', '', '', '', '', ''),
    (4, 'Time', '', '', '', '', '', '', '', '', '', '', '')
GO
INSERT INTO rptdet (rptname, filetype, filename, hdrindx) VALUES
    ('Sparks DA Data Feed', 'CSV', 'Sparks_{DR|yyyyMMdd}', '1,2,3,4,5,6,7,8,9'),
    ('Traffic Overview', 'CSV', 'Traffic_Overview_{DR|yyyyMMdd}', '10,11,12,13,14,15,16,17,18,19,20,21,22,23,24'),
    ('Media Schedule', 'CSV', 'Media_Schedule_{DR|yyyyMMdd}', '25,26,27,28,29,30,31,32,33,34,35,36,37,38')
GO
