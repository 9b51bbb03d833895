USE PELDAREX
GO
-- PELDAREX.sql: the central catalog PELDAREX (companies, users, sessions, tokens ...).
-- Loaded by stubs/SqlServer after Master.sql. Batches are separated by GO.
-- The central tables Empresas, Usuarios, UsrSesion, ObusToken are written from their callers by the part that reads them.
-- Helpers append their blocks at the end, each starting with a comment naming the part.

-- Contabilidad (FrmMenuPrincipal, inicio): empresas, usuarios, sesiones y tokens que lee el inicio
-- (CargarIdContrato_IdEmpresa, CargarPais, CargarContrato, obtenerToken, leer_tablatemp/leer_tablatemp2,
-- Registro, MdlVariables.unidad()/admin()/..., ClsUsuario y la vigilancia de sesion unica).
CREATE TABLE Empresas (
    rut VARCHAR(20) NOT NULL PRIMARY KEY,
    dv VARCHAR(1) NULL,
    empresa VARCHAR(100) NULL,
    nombre_fantasia VARCHAR(100) NULL,
    id_contrato INT NOT NULL DEFAULT 0,
    id_empresa INT NOT NULL DEFAULT 0,
    pais INT NOT NULL DEFAULT 56,
    rut_rep VARCHAR(20) NULL,
    dv_rep VARCHAR(1) NULL,
    fecha_resol VARCHAR(10) NULL,
    numero_resol VARCHAR(20) NULL,
    Imagen1 VARBINARY(MAX) NULL
)
GO
CREATE TABLE Usuarios (
    idUsuario INT NOT NULL PRIMARY KEY,
    login VARCHAR(50) NOT NULL,
    nombre VARCHAR(100) NULL,
    rutcliente VARCHAR(20) NULL,
    perfilPostventa INT NOT NULL DEFAULT 0,
    administrador INT NOT NULL DEFAULT 0,
    unidad VARCHAR(20) NULL,
    solopropios INT NOT NULL DEFAULT 0,
    solopropiosnodo INT NOT NULL DEFAULT 0
)
GO
CREATE TABLE UsrSesion (
    ID VARCHAR(50) NOT NULL PRIMARY KEY,
    rutempresa VARCHAR(20) NOT NULL,
    login VARCHAR(50) NOT NULL,
    valor VARCHAR(100) NULL,
    fecha DATETIME NULL
)
GO
CREATE TABLE ObusToken (
    contrato INT NOT NULL,
    usuario VARCHAR(50) NOT NULL,
    token VARCHAR(200) NULL,
    host VARCHAR(100) NULL
)
GO
-- sp_AutSistemasLeer: la sesion (empresa y usuario) que dejo el programa de ingreso, por su ID.
CREATE PROCEDURE sp_AutSistemasLeer @tabla VARCHAR(50)
AS
BEGIN
    SELECT rutempresa, login FROM UsrSesion WHERE ID = @tabla
END
GO
