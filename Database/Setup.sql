-- Setup.sql: data for tries, standing in for the separate sign-in program: the try company (rut 760000000),
-- its user and a session row in PELDAREX.DBO.UsrSesion. Loaded last by stubs/SqlServer.
-- Rows need the central tables (Empresas, Usuarios, UsrSesion) from PELDAREX.sql; they are added here
-- by the part that defines those tables. Batches are separated by GO.
USE PELDAREX
GO

-- Contabilidad (inicio de FrmMenuPrincipal): la empresa de prueba, su usuario con todos los permisos del
-- menu, la sesion que el programa recibe en la linea de comandos (ID 'SESION-PRUEBA') y el token del usuario.
-- ObusToken.host es el equipo donde el usuario tiene la sesion: el inicio lo debe dejar con el nombre de
-- este equipo (la vigilancia de sesion unica cierra el programa si el token esta en otro equipo).
USE PELDAREX
GO
INSERT INTO Empresas (rut, dv, empresa, nombre_fantasia, id_contrato, id_empresa, pais, rut_rep, dv_rep, fecha_resol, numero_resol)
VALUES ('760000000', '9', 'EMPRESA DE PRUEBA', 'EMPRESA DE PRUEBA', 1, 1, 56, '11111111', '1', '01/01/2020', '0')
GO
INSERT INTO Usuarios (idUsuario, login, nombre, rutcliente, perfilPostventa, administrador, unidad, solopropios, solopropiosnodo)
VALUES (1, 'admin', 'ADMINISTRADOR', '760000000', 1, 1, '', 0, 0)
GO
INSERT INTO UsrSesion (ID, rutempresa, login, valor, fecha) VALUES ('SESION-PRUEBA', '760000000', 'admin', '', GETDATE())
GO
INSERT INTO ObusToken (contrato, usuario, token, host) VALUES (1, 'admin', 'TOKEN-PRUEBA', HOST_NAME())
GO
USE PELDAREX_760000000
GO
INSERT INTO conParametros (largo_Cla, largo_Sub, largo_Cta, largo_Cla_IFRS, largo_Sub_IFRS, largo_Cta_IFRS,
    largo_cla_Resul, largo_sub_Resul, largo_cta_Resul, largo_cla_Clas, largo_sub_Clas, largo_cta_Clas,
    foliacion, fecha, fechaFija, periodo, mes, version, completa, corrUsuario, cuentas_unegocio, imphonorario,
    noValidaUniNeg, aprobacionescompras, centralizarAuto, betaCtaCte, ubiAutomatico, activaMINEDUC,
    guardaDirectoImpCV, permitirDecimales, bloqueoUnegocio)
VALUES (1, 2, 4, 1, 2, 4, 1, 2, 4, 1, 2, 4, 0, '01/01/2026', 0, 2026, 1, '1.0', '0', 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0)
GO
INSERT INTO ConPeriodos (año, mes01, mes02, mes03, mes04, mes05, mes06, mes07, mes08, mes09, mes10, mes11, mes12)
VALUES ('2026', 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0)
GO
INSERT INTO conPermisosUsuario (login, nodo, permiso)
SELECT 'admin', n.nodo, 1 FROM (VALUES ('003'), ('004'), ('007'), ('010'), ('011'), ('013'), ('014'), ('015'), ('016'), ('017'),
    ('019'), ('020'), ('021'), ('022'), ('024'), ('025'), ('028'), ('033'), ('034'), ('035'), ('036'), ('037'), ('041'), ('042'),
    ('043'), ('045'), ('046'), ('047'), ('048'), ('049'), ('050'), ('051'), ('052'), ('053'), ('054'), ('055'), ('056'), ('057'),
    ('058'), ('059'), ('060'), ('061'), ('062'), ('063'), ('064'), ('065'), ('066'), ('067'), ('068'), ('069'), ('070'), ('071'),
    ('077'), ('078'), ('079'), ('080'), ('081'), ('102'), ('103'), ('104'), ('105'), ('106'), ('107'), ('108'), ('109'), ('110'),
    ('111'), ('112'), ('113'), ('114'), ('115'), ('116'), ('117'), ('118'), ('119')) AS n(nodo)
GO
-- Contabilidad, MDIContabilidad's start: the try company as the older (VB) forms see it in its own
-- catalog: EMPRESA by RUC = the session's rut, the user whose DESUSUARIO is the session's login ('admin'), its
-- branch, cost centre and currencies (MONEDA1/MONEDA2 by PRIORIDAD), the system CONTABILIDAD and the modules of
-- MDIContabilidad's menu, with every permission for that user.
USE PELDAREX_760000000
GO
IF NOT EXISTS (SELECT 1 FROM EMPRESA WHERE CODEMPRESA = 1) INSERT INTO EMPRESA (CODEMPRESA, RUCCONTRIBUYENTE, NOMCONTRIBUYENTE, DESEMPRESA, NOMFANTASIA, FECGRA) VALUES (1, '760000000', 'EMPRESA DE PRUEBA', 'EMPRESA DE PRUEBA', 'EMPRESA DE PRUEBA', GETDATE())
GO
-- Its fiscal year, which the Sent* libraries read (SentAsientos.SaldoCuenta and the others through Periodo_Fecha_Inicio/Fin).
IF NOT EXISTS (SELECT 1 FROM CONPARAMETRO WHERE CODEMPRESA = 1) INSERT INTO CONPARAMETRO (CODEMPRESA, INICIO, FIN) VALUES (1, '01/01/2026', '31/12/2026')
GO
IF NOT EXISTS (SELECT 1 FROM USUARIO WHERE CODUSUARIO = 1 AND CODEMPRESA = 1) INSERT INTO USUARIO (CODUSUARIO, CODEMPRESA, DESUSUARIO, NIVELCUENTA) VALUES (1, 1, 'admin', 1)
GO
IF NOT EXISTS (SELECT 1 FROM SUCURSAL WHERE CODSUCURSAL = 1) INSERT INTO SUCURSAL (CODSUCURSAL, CODEMPRESA, NUMSUCURSAL, DESSUCURSAL) VALUES (1, 1, '1', 'CASA MATRIZ')
GO
IF NOT EXISTS (SELECT 1 FROM CENTROCOSTO WHERE CODCENTRO = 1) INSERT INTO CENTROCOSTO (CODCENTRO, CODEMPRESA, NUMCENTRO, DESCENTRO) VALUES (1, 1, '1', 'GENERAL')
GO
IF NOT EXISTS (SELECT 1 FROM MONEDA WHERE CODMONEDA = 1) INSERT INTO MONEDA (CODMONEDA, CODEMPRESA, NUMMONEDA, DESMONEDA, DECIMALES, PRIORIDAD) VALUES (1, 1, 'GS', 'GUARANIES', 0, 1)
GO
IF NOT EXISTS (SELECT 1 FROM MONEDA WHERE CODMONEDA = 2) INSERT INTO MONEDA (CODMONEDA, CODEMPRESA, NUMMONEDA, DESMONEDA, DECIMALES, PRIORIDAD) VALUES (2, 1, 'US', 'DOLARES', 2, 2)
GO
INSERT INTO SISTEMAS (CODSISTEMAS, CODEMPRESA, NUMSISTEMAS, DESSISTEMAS) VALUES (901, 1, '1', 'CONTABILIDAD')
GO
INSERT INTO MODULOS (CODMODULO, CODEMPRESA, CODSISTEMAS, DESMODULO) VALUES (901, 1, 901, 'Vendedor')
GO
INSERT INTO MODULOS (CODMODULO, CODEMPRESA, CODSISTEMAS, DESMODULO) VALUES (902, 1, 901, 'OrdenCuentas')
GO
INSERT INTO MODULOS (CODMODULO, CODEMPRESA, CODSISTEMAS, DESMODULO) VALUES (903, 1, 901, 'RangoLibroMayor')
GO
INSERT INTO MODULOS (CODMODULO, CODEMPRESA, CODSISTEMAS, DESMODULO) VALUES (904, 1, 901, 'LibroDiario')
GO
INSERT INTO MODULOS (CODMODULO, CODEMPRESA, CODSISTEMAS, DESMODULO) VALUES (905, 1, 901, 'RangoControlDeAsientos')
GO
INSERT INTO MODULOS (CODMODULO, CODEMPRESA, CODSISTEMAS, DESMODULO) VALUES (906, 1, 901, 'RangoLibroCompras')
GO
INSERT INTO MODULOS (CODMODULO, CODEMPRESA, CODSISTEMAS, DESMODULO) VALUES (907, 1, 901, 'RangoSubDiarioCompra')
GO
INSERT INTO MODULOS (CODMODULO, CODEMPRESA, CODSISTEMAS, DESMODULO) VALUES (908, 1, 901, 'RangoLibroVentas')
GO
INSERT INTO MODULOS (CODMODULO, CODEMPRESA, CODSISTEMAS, DESMODULO) VALUES (909, 1, 901, 'RangoSubDiarioVenta')
GO
INSERT INTO MODULOS (CODMODULO, CODEMPRESA, CODSISTEMAS, DESMODULO) VALUES (910, 1, 901, 'ConInventario')
GO
INSERT INTO MODULOS (CODMODULO, CODEMPRESA, CODSISTEMAS, DESMODULO) VALUES (911, 1, 901, 'Balances')
GO
INSERT INTO MODULOUSUARIO (CODMODULO, CODUSUARIO, CODEMPRESA, INSERTAR, MODIFICAR, ELIMINAR, CONSULTAR, REPORTE) SELECT CODMODULO, 1, 1, 1, 1, 1, 1, 1 FROM MODULOS WHERE CODSISTEMAS = 901
GO
-- Contabilidad FrmParametros: the try company's sale document (the Load selects the first one; 33 is the
-- document the settings file names by default).
USE PELDAREX_760000000
GO
INSERT INTO VenDocumentos (grudoc, coddoc, nomdoc, codsii, copias) VALUES (2, 33, 'FACTURA ELECTRONICA', 33, 1)
GO
-- Contabilidad, electronic books (ClsLibroCompraConta / ClsLibroVentaConta, FrmLibrosElectronico): the try company's
-- sales parameters, the folder the book files are written to (LibrosElectronicos, beside the program, which runs from its
-- own folder) and the year.
USE PELDAREX_760000000
GO
INSERT INTO VenParametros (directorio3, año) VALUES ('LibrosElectronicos', 2026)
GO
-- Contabilidad (Rendiciones, Sincroniza Rinde Online): the try company in the Rinde Online database (legalNumber = its rut
-- and check digit), one of its users and three reports not yet taken by the program, two of them on the service's fund 501.
-- The program takes a report whose user's email is a current account's email (conCtacte.emacte); idConcepto is the
-- concept's Rinde Online code (rendConceptos.concepto_rindeonline), idFondo the fund's (rendFondos.rindeOnline).
USE RINDEONLINE
GO
SET IDENTITY_INSERT fund ON
GO
INSERT INTO business (legalNumber) VALUES ('760000000-9')
GO
INSERT INTO [user] (email, isvalid) VALUES ('juan.perez@empresa.cl', 1)
GO
INSERT INTO fund (id, amount, pendingToRender, lastSurrender, title, status, businessId, userId) VALUES (501, 100000, 100000, NULL, 'FONDO JUAN', 'Abierto', 1, 1)
GO
INSERT INTO surrender (businessId, userId, fundId, surrenderDate, title, amount) VALUES
    (1, 1, 501, '10/12/2026', 'VIAJE A VALPARAISO', 23500), (1, 1, 501, '11/12/2026', 'REUNION CLIENTE', 12000),
    (1, 1, NULL, '12/12/2026', 'COMPRA MATERIALES', 9990)
GO
INSERT INTO expense (surrenderId, documentType, documentNumber, documentRut, ot, conceptId, amount, refundable, description) VALUES
    (1, 33, 7001, '77.100.200-2', NULL, 'TAXI', 8500, 0, 'TAXI AL TERMINAL'), (1, 33, 7002, '77.100.200-2', NULL, 'COMIDA', 15000, 0, 'ALMUERZO'),
    (2, 39, 8801, '', NULL, 'COMIDA', 12000, 0, 'CAFE CON CLIENTE'), (3, 33, 450, '76.543.210-3', 15, 'MATERIAL', 9990, 1, 'RESMAS')
GO
-- Contabilidad FrmCuentasCorrientes: the try company's commune, region and country for its combos (a current account
-- needs a commune to be saved).
USE PELDAREX_760000000
GO
INSERT INTO PriComuna (IdComuna, descripcion, comuna) VALUES (1, 'SANTIAGO', 'SANTIAGO')
GO
INSERT INTO Region (Id, Region) VALUES (13, 'METROPOLITANA')
GO
INSERT INTO Comuna (Id, Comuna, Id_region) VALUES (1, 'SANTIAGO', 13)
GO
INSERT INTO PriPaises (id, iso, descripcion, orden) VALUES (56, 'CL', 'CHILE', 1)
GO
-- Contabilidad (compras y ventas): the SII document types the purchase and sales screens list
-- (marcacyv = 1) and the code names.
USE PELDAREX_760000000
GO
INSERT INTO venDocumentosSii (codsii, Desdocsii, marcacyv) VALUES
    (30, 'Factura', 1), (32, 'Factura no afecta o exenta', 1), (33, 'Factura electronica', 1),
    (34, 'Factura no afecta o exenta electronica', 1), (35, 'Boleta', 1), (39, 'Boleta electronica', 1),
    (45, 'Factura de compra', 1), (46, 'Factura de compra electronica', 1), (55, 'Nota de debito', 1),
    (56, 'Nota de debito electronica', 1), (60, 'Nota de credito', 1), (61, 'Nota de credito electronica', 1),
    (101, 'Factura de exportacion', 1)
GO
