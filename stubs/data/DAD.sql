-- The account that runs the program on this machine, with its folders under the run folder.
INSERT INTO _user (usrname, fullname, theme, frmmain_open, frmmain_save, frmmain_loc, frmmain_perm, frmbuyer_open, frmbuyer_save, frmbuyer_loc, frmbuyer_perm, frmcampaign_open, frmcampaign_save, frmcampaign_loc, frmcampaign_perm, frmdata_open, frmdata_save, frmdata_loc, frmdata_perm, frmdatabase_open, frmdatabase_save, frmdatabase_loc, frmdatabase_perm, frmfile_open, frmfile_save, frmfile_loc, frmfile_perm, frmreport_open, frmreport_save, frmreport_loc, frmreport_perm, frmviewer_open, frmviewer_save, frmviewer_loc, frmviewer_perm, frmmailer_open, frmmailer_save, frmmailer_loc, frmmailer_perm, frmstations_open, frmstations_save, frmstations_loc, frmstations_perm)
VALUES ('{USER}', 'Local Account', '0', '{RUN}/files/main/open/', '{RUN}/files/main/save/', '0,0,0', 'ADMIN', '{RUN}/files/buyer/open/', '{RUN}/files/buyer/save/', '0,0,0', 'ADMIN', '{RUN}/files/campaign/open/', '{RUN}/files/campaign/save/', '0,0,0', 'ADMIN', '{RUN}/files/data/open/', '{RUN}/files/data/save/', '0,0,0', 'ADMIN', '{RUN}/files/database/open/', '{RUN}/files/database/save/', '0,0,0', 'ADMIN', '{RUN}/files/file/open/', '{RUN}/files/file/save/', '0,0,0', 'ADMIN', '{RUN}/files/report/open/', '{RUN}/files/report/save/', '0,0,0', 'ADMIN', '{RUN}/files/viewer/open/', '{RUN}/files/viewer/save/', '0,0,0', 'ADMIN', '{RUN}/files/mailer/open/', '{RUN}/files/mailer/save/', '0,0,0', 'ADMIN', '{RUN}/files/stations/open/', '{RUN}/files/stations/save/', '0,0,0', 'ADMIN')
GO

-- Sample stations of the knowledge base, with the blank logo of the logo share.
INSERT INTO stndet (stationlogo, bltype, dma, localflag, station, stanetprg, subscribers, avgage, avgincome, male, female, buyer, stationdesc, notes, simulcast, Representative, dmarank, state, affilate, directio, pgng, spend, reach, pmp, pgf, length, moddate) VALUES
    ('\\fileserver.example\stnlogo\blank.png', 'Linear', 'New York', 'Local', 'WABC', 'ABC', '7000000', '45', '65000', '48', '52', 'Dana', 'Flagship station of the east.', '', 'English', 'Rep One', '1', 'NY', 'ABC', '0', '0', '50', '90', '10', '5', '30', '2026-12-01 10:00:00'),
    ('\\fileserver.example\stnlogo\blank.png', 'Linear', 'New York', 'Local', 'WNBC', 'NBC', '6500000', '47', '64000', '47', '53', 'Dana', 'Late-night leader.', '', 'English', 'Rep One', '1', 'NY', 'NBC', '0', '0', '40', '85', '12', '7', '30', '2026-12-01 10:00:00'),
    ('\\fileserver.example\stnlogo\blank.png', 'Digital', 'Los Angeles', 'National', 'KTLA', 'CW', '5000000', '41', '70000', '50', '50', 'Lee', 'West coast daytime.', '', 'Spanish', 'Rep Two', '2', 'CA', 'CW', '1', '2', '30', '75', '8', '5', '60', '2026-12-01 10:00:00')
GO

-- A sample model definition for the table editor.
INSERT INTO moddef (fld01, fld02, fld03, fld04, fld05, fld06, fld07, fld08, fld09, fld10, fld11, fld12, fld13, fld14, fld15, fld16, fld17, fld18, fld19, fld20, fld21, fld22, fld23, fld24, fld25, fld26, fld27, fld28, fld29, fld30, fld31, fld32, fld33, fld34, fld35, fld36, fld37) VALUES
    (1, 'Direct response TV', 1, 0, 'TV', 'Linear', 'Weekly', 1, 30, 'CORE', 0, 'Eastern', 1, 'Leads', 'Calls', 'Web', 'Spots', 'Rate', 'Station', 'Program', 'Daypart', 'Spot model for DR TV.', 'Default', 'ACME', 'WID', 1, 0, 1, 'Daily', 'CSV', 'Local', 'Gross', 1, 'Low', 'Medium', 'High', 'None')
GO

-- Nielsen ratings and impressions of the sample logs' half hours (FrmReport's Nielsen columns).
INSERT INTO rtgimp (cmedia, cmarket, stnname, cstation, bcdate, starttime, endtime, hh_rat, hh_imp) VALUES
    ('TV', 'NY', 'ABC New York', 'WABC', '2026-12-08', 800, 829, 2.40, 18000),
    ('TV', 'LA', 'KTLA Los Angeles', 'KTLA', '2026-12-10', 1300, 1329, 1.10, 7500)
GO
-- The creative and brand of the sample clients' access codes (FrmReport's Creative column, no map).
INSERT INTO rptexcpt (maptype, excpttype, comp1_value, comp2_value, except1_value, except2_value) VALUES
    ('', 'BRNCRTV', 'ACME', 'A1', 'Widget Spring', 'Acme Widgets'),
    ('', 'BRNCRTV', 'BETA', 'B1', 'Gadget Launch', 'Beta Gadgets')
GO
