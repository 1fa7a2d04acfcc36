-- Sample programming data: the station name a ratings file gives, and its CORE station.
INSERT INTO progdemo_stations (compstn, cstation) VALUES
    ('KTLA-TV', 'KTLA')
GO
