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

INSERT INTO prgdet (type, disptext, prgcnst) VALUES ('VERSION', '1.0.0.0', '')
GO
