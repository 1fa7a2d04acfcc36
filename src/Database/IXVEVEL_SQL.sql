-- IXVEVEL_SQL: the database FrmReport's Projections names for the logs (its query reads
-- [IXVEVEL_SQL].[dbo].[posttime]); the view serves CORE_SQL's table here.
CREATE VIEW posttime AS SELECT * FROM CORE_SQL.dbo.posttime
GO
