-- Master.sql: objects of the server's master catalog that the program names (loaded first).
-- Loaded by stubs/SqlServer at its start, in this order: Master.sql, PELDAREX.sql, Empresa.sql, RindeOnline.sql, Setup.sql.
-- Batches are separated by GO. Helpers append their blocks at the end, each starting with a comment naming the part.
USE Master
GO
CREATE DATABASE PELDAREX
GO
CREATE DATABASE PELDAREX_760000000
GO
-- The database of the Rinde Online expense-report service (MdlVariables.cnxRindeOnline, RindeOnline.sql).
CREATE DATABASE RINDEONLINE
GO
