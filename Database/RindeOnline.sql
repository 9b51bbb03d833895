-- RindeOnline.sql: the catalog RINDEONLINE, the database of the Rinde Online expense-report service, which the program
-- reads and writes over SQL Server through MdlVariables.cnxRindeOnline (CONFIG.INI [RINDEONLINE]).
-- Loaded by stubs/SqlServer after Empresa.sql. Batches are separated by GO.
USE RINDEONLINE
GO

-- Contabilidad (ClsRindeOnline, FrmMenuPrincipal btnSincronizaRindeOnline_Click): the companies (business, found by
-- legalNumber = the company's rut and check digit, MdlVariables.rutCompletoEmpresa), the users (email, isvalid), the funds
-- (fund, as GrabarFondo writes them; prixusId the fund's code in the program), the expense reports (surrender: status
-- 'Abierto' until the program takes it, then 'Cerrado' with prixusId = the report's code, actualizaIDPrixus /
-- eliminaIDPrixus) and their expenses (expense).
CREATE TABLE business (id INT IDENTITY(1,1) NOT NULL PRIMARY KEY, legalNumber VARCHAR(20) NOT NULL)
GO
CREATE TABLE [user] (id INT IDENTITY(1,1) NOT NULL PRIMARY KEY, email VARCHAR(100) NOT NULL, isvalid BIT NOT NULL DEFAULT 1)
GO
CREATE TABLE fund (id INT IDENTITY(1,1) NOT NULL PRIMARY KEY, amount DECIMAL(18,2) NULL, pendingToRender DECIMAL(18,2) NULL,
    lastSurrender DATETIME NULL, title VARCHAR(200) NULL, status VARCHAR(20) NULL, businessId INT NULL, businessUnitId INT NULL,
    userId INT NULL, prixusId INT NULL)
GO
CREATE TABLE surrender (id INT IDENTITY(1,1) NOT NULL PRIMARY KEY, businessId INT NOT NULL, userId INT NOT NULL, fundId INT NULL,
    surrenderDate DATETIME NOT NULL, title VARCHAR(200) NOT NULL, amount DECIMAL(18,2) NOT NULL,
    status VARCHAR(20) NOT NULL DEFAULT 'Abierto', prixusId INT NULL)
GO
CREATE TABLE expense (id INT IDENTITY(1,1) NOT NULL PRIMARY KEY, surrenderId INT NOT NULL, documentType INT NULL,
    documentNumber BIGINT NULL, documentRut VARCHAR(20) NULL, ot INT NULL, conceptId VARCHAR(50) NOT NULL,
    amount DECIMAL(18,2) NOT NULL, imageUrl VARCHAR(300) NOT NULL DEFAULT '', refundable BIT NOT NULL DEFAULT 0,
    description VARCHAR(200) NOT NULL)
GO
-- sp_dataSurrender (ClsRindeOnline.Ds_DatosRendiciones): the company's reports the program has not taken yet, as two result
-- sets, the headers (Encabezado) and their expenses (Detalle); estadoRendicion 0 = pending in the program, idFondo 0 = no
-- fund.
CREATE PROCEDURE sp_dataSurrender @legalNumber VARCHAR(20)
AS
BEGIN
    SELECT s.id AS idRendicion, s.surrenderDate AS fechaRendicion, s.title AS descripcionRendicion, u.email AS correoUsuario,
           0 AS estadoRendicion, ISNULL(s.fundId, 0) AS idFondo, s.amount AS montoRendicion
    FROM surrender s
    INNER JOIN business b ON b.id = s.businessId
    INNER JOIN [user] u ON u.id = s.userId
    WHERE b.legalNumber = @legalNumber AND s.status = 'Abierto' AND s.prixusId IS NULL
    ORDER BY s.id

    SELECT e.surrenderId AS idRendicion, e.documentType AS tipoDoc, e.documentNumber AS numDoc, e.documentRut AS rutDoc, e.ot,
           e.conceptId AS idConcepto, e.amount AS montoDetalle, e.imageUrl AS imgUrl, e.refundable AS reembolsable,
           e.description AS descripcionDetalle
    FROM expense e
    INNER JOIN surrender s ON s.id = e.surrenderId
    INNER JOIN business b ON b.id = s.businessId
    WHERE b.legalNumber = @legalNumber AND s.status = 'Abierto' AND s.prixusId IS NULL
    ORDER BY e.surrenderId, e.id
END
GO
