-- Sample operations data: four spots (logs) of two clients in the week of 12/07/2026, their
-- responses, a tape, stations with their contacts, clients, buys.
INSERT INTO posttime (nbuydetid, cmedia, cmarket, cclient, cproduct, cestimate, caccess, cstation, cprgname, cspotcode, tape, clength, date, bcdate, dtspot, milltime, nbuyrate, source, cmedia2, cmarket2, cstation2) VALUES
    (4, 'TV', 'NY', 'ACME', 'WID', '01', 'A1', 'WABC', 'Morning News', '2', 'T100', '30', '2026-12-08', '2026-12-08', '2026-12-08 08:15:00', 815, 150.00, 'CORE', 'TV', 'NY', 'WABC-DT'),
    (6, 'TV', 'NY', 'ACME', 'WID', '01', 'A1', 'WNBC', 'Late Show', '1', 'T100', '30', '2026-12-09', '2026-12-09', '2026-12-09 23:40:00', 2340, 90.50, 'CORE', 'TV', 'NY', 'WNBC-DT'),
    (5, 'TV', 'LA', 'BETA', 'GAD', '02', 'B1', 'KTLA', 'Daytime, Live', '2', 'T200', '60', '2026-12-10', '2026-12-10', '2026-12-10 13:05:00', 1305, 210.00, 'WEB', 'TV', 'LA', 'KTLA-DT'),
    (5, 'TV', 'LA', 'BETA', 'GAD', '02', 'B1', 'KTLA', 'Evening', '2', 'T200', '60', '2026-11-20', '2026-11-20', '2026-11-20 19:00:00', 1900, 180.00, 'WEB', 'TV', 'LA', 'KTLA-DT'),
    -- A log of another client two months back, with its calls: the history FrmReport's Projections read.
    (0, 'TV', 'NY', 'LWKR', 'LWP', '01', 'L1', 'WABC', 'Paid Program', '2', 'T900', '30', DATEADD(day, -60, CAST(GETDATE() AS DATE)), DATEADD(day, -60, CAST(GETDATE() AS DATE)), DATEADD(day, -60, CAST(GETDATE() AS DATE)), 830, 100.00, 'CORE', 'TV', 'NY', 'WABC-DT')
GO
INSERT INTO respdet (ntimeid, nbuydetid, cmedia, cmarket, cclient, cproduct, cestimate, caccess, cstation, date, dtresponse, milltime, respcd, responses) VALUES
    (1, 1, 'TV', 'NY', 'ACME', 'WID', '01', 'A1', 'WABC', '2026-12-08', '2026-12-08 08:20:00', 820, 'LEAD', 3),
    (1, 1, 'TV', 'NY', 'ACME', 'WID', '01', 'A1', 'WABC', '2026-12-08', '2026-12-08 08:31:00', 831, 'SIGN', 1),
    (3, 2, 'TV', 'LA', 'BETA', 'GAD', '02', 'B1', 'KTLA', '2026-12-10', '2026-12-10 13:10:00', 1310, 'UCLK', 7),
    (5, 0, 'TV', 'NY', 'LWKR', 'LWP', '01', 'L1', 'WABC', DATEADD(day, -60, CAST(GETDATE() AS DATE)), DATEADD(day, -60, CAST(GETDATE() AS DATE)), 835, 'CALL', 10)
GO
INSERT INTO respchld (nrespid, cziparea, area_code, ccli_code1, ctelemark) VALUES
    (1, '10001', '212', 'CLI1', 'TM1'),
    (2, '10002', '212', 'CLI2', 'TM1'),
    (3, '90001', '213', 'CLI3', 'TM2')
GO
INSERT INTO tapedetl (cmedia, cclient, cproduct, tapecd, name, clength, startdate, enddate) VALUES
    ('TV', 'ACME', 'WID', 'T100', 'Widget Spring', '30', '2026-12-01', '2026-12-31'),
    ('TV', 'BETA', 'GAD', 'T200', 'Gadget Launch', '60', '2026-11-01', '2026-12-31')
GO
INSERT INTO station (cmedia, cmarket, cstation, cname, naddrlink, st_tm_zone) VALUES
    ('TV', 'NY', 'WABC', 'ABC New York', 1, 'E'),
    ('TV', 'NY', 'WNBC', 'NBC New York', 2, 'E'),
    ('TV', 'LA', 'KTLA', 'KTLA Los Angeles', 3, 'P')
GO
INSERT INTO CODES (cclass, ccode, cname) VALUES
    ('ADDRTYPE', 'TI', 'Shortform Instructions'),
    ('ADDRTYPE', 'MN', 'Main')
GO
INSERT INTO contact (naddrlink, caddrtype, cname, cemail, ldefault) VALUES
    (1, 'TI', 'Ann Traffic', 'traffic@wabc.example', 1),
    (1, 'MN', 'Sam Sales', 'sales@wabc.example', 1),
    (2, 'TI', 'Nina Traffic', 'traffic@wnbc.example', 1),
    (3, 'TI', 'Kim Traffic', 'traffic@ktla.example', 1)
GO
INSERT INTO client (cmedia, cclient, cname, ccontact, cemail) VALUES
    ('TV', 'ACME', 'Acme Corp', 'Alice', 'alice@acme.example'),
    ('TV', 'BETA', 'Beta Inc', 'Bob', 'bob@beta.example')
GO
INSERT INTO product (cmedia, cclient, cproduct, cname) VALUES
    ('TV', 'ACME', 'WID', 'Widgets'),
    ('TV', 'BETA', 'GAD', 'Gadgets')
GO
INSERT INTO access (cmedia, cclient, cproduct, cestimate, caccess, cname, cphone) VALUES
    ('TV', 'ACME', 'WID', '01', 'A1', 'Acme Access', '800-555-0101'),
    ('TV', 'BETA', 'GAD', '02', 'B1', 'Beta Access', '800-555-0202')
GO
INSERT INTO timezone (czone, cname) VALUES ('E', 'Eastern'), ('C', 'Central'), ('M', 'Mountain'), ('P', 'Pacific')
GO
INSERT INTO buyhead (cmedia, cmarket, cclient, cproduct, cestimate, caccess, cstation, cbuyer) VALUES
    ('TV', 'NY', 'ACME', 'WID', '01', 'A1', 'WABC', 'Dana'),
    ('TV', 'LA', 'BETA', 'GAD', '02', 'B1', 'KTLA', 'Lee'),
    ('TV', 'NY', 'ACME', 'WID', '01', 'A1', 'WNBC', 'Dana')
GO
INSERT INTO buydet (nbuyid, dstartdate, denddate, cday, ctime, nbuyrate1, nwk1) VALUES
    (1, '2026-12-14', '2026-12-20', 'M-F', '0800', 150.00, 5),
    (2, '2026-12-14', '2026-12-20', 'M-F', '1300', 210.00, 3),
    (3, GETDATE(), DATEADD(day, 3, GETDATE()), 'M-F', '2300', 90.00, 2),
    (1, '2026-12-07', '2026-12-13', 'M-F', '0800', 300.00, 2),
    (2, '2026-12-07', '2026-12-13', 'M-F', '1300', 210.00, 1),
    (3, '2026-12-07', '2026-12-13', 'M-F', '2300', 90.50, 1)
GO
-- Dayparts: the template TBLU of FrmReport's Projections and Daypart columns.
INSERT INTO daytempd (ctempcode, milistart, miliend, cdesc) VALUES
    ('TBLU', 600, 859, 'EARLY MORNING'),
    ('TBLU', 900, 1559, 'DAYTIME'),
    ('TBLU', 1600, 1959, 'EARLY FRINGE'),
    ('TBLU', 2000, 2159, 'PRIME TIME')
GO
INSERT INTO tapeasgn (nbuyid, cmedia, cmarket, cclient, cproduct, cestimate, caccess, cstation, tapecd, ctelemark, cphone, cdnis, curladdr, dstartdate, denddate) VALUES
    (1, 'TV', 'NY', 'ACME', 'WID', '01', 'A1', 'WABC', 'T100', 'TM1', '800-555-0101', '5550101', 'acme.example/tv', '2026-12-01', '2026-12-31'),
    (2, 'TV', 'LA', 'BETA', 'GAD', '02', 'B1', 'KTLA', 'T200', 'TM2', '800-555-0202', '5550202', 'beta.example/tv', '2026-12-01', '2026-12-31')
GO
INSERT INTO tapesent (nbuyid, ctype, dsent) VALUES
    (1, 'Email', '2026-12-08'),
    (2, 'FTP', '2026-12-09')
GO
