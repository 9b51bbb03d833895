Imports BD.BDConexion
Imports BD.BDConexion.Conexion
Imports BD.ABD
Imports System.Data
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports Common
Imports Funcion.Funciones

Partial Public Class Hechauka
#Region "Generar"
    ''' <summary>
    ''' Returns the rows for form 211 of one company and period: a TIPO 1 summary row from EMPRESA,
    ''' then TIPO 2 rows for purchases with ACCION 0, purchases with ACCION 2 and sales returns.
    ''' codempresa and Tiporeporte are written into the SQL text as digits, and a codempresa outside
    ''' the INTEGER range makes the SET fail on the server. condicionComprobantes and
    ''' condicionProveedores are pasted after the date and ACCION tests of the count, both sums and
    ''' both purchase parts, so each must be empty or begin with AND, and may use the aliases C, TC
    ''' and PR that all of those parts define.
    ''' </summary>
    Public Function CargarLibroCompras211_26_03_2015(ByVal codempresa As Int64, ByVal Tiporeporte As Integer, ByVal Fecha1 As String, ByVal Fecha2 As String, ByVal condicionComprobantes As String, ByVal condicionProveedores As String) As DataTable
        ' dt is a member of Hechauka, not a local, so each call builds its own table and hands
        ' that object to the caller; the next call replaces the member rather than emptying the
        ' table already returned.
        dt = New DataTable
        dt.Rows.Clear()

        cnn = New SqlConnection
        ' The batch runs on the connection ser.Abrir returns, and the Finally block passes that
        ' connection back to ser.Cerrar. cnn, sql, cmd and da are members like dt, so two calls
        ' running at once on one instance would overwrite each other's objects.
        cnn = ser.Abrir

        sql = ""

        ' The batch sets the fixed codes 911 and 211 and reads @CODCLIENTEGENERAL from
        ' VENTASCONFIG; with no row there it stays NULL, so returns never match it and fall
        ' through to the RUC checks. PERIODO is the year of @FECHA2 followed by its month padded
        ' to two digits: month 3 gives REPLICATE('0', 2 - 1) + '3' = '03', month 11 gives '11'. A
        ' RUC loses its last two characters and the digit is the character at its trimmed length,
        ' so '1234567-8' yields '1234567' and '8'; detail rows also strip '-' from the digit.
        sql = " DECLARE @TIPOREPORTE INTEGER " & vbCrLf & _
              " DECLARE @TIPOINFORMACION INTEGER " & vbCrLf & _
              " DECLARE @CODIGOFORMULARIO INTEGER " & vbCrLf & _
              " DECLARE @CODEMPRESA INTEGER " & vbCrLf & _
              " DECLARE @FECHA1 DATETIME " & vbCrLf & _
              " DECLARE @FECHA2 DATETIME, @CODCLIENTEGENERAL NUMERIC " & vbCrLf & _
              " SET @FECHA1 = CAST(@PFECHA1 AS DATETIME) " & vbCrLf & _
              " SET @FECHA2 = CAST(@PFECHA2 AS DATETIME) " & vbCrLf & _
              " SET @TIPOREPORTE = " & Tiporeporte & " " & vbCrLf & _
              " SET @TIPOINFORMACION = 911 " & vbCrLf & _
              " SET @CODIGOFORMULARIO = 211 " & vbCrLf & _
              " SET @CODEMPRESA = " & codempresa & " " & vbCrLf & _
              " SET @CODCLIENTEGENERAL = (SELECT ISNULL(CLIENTE,0) FROM VENTASCONFIG WHERE CODEMPRESA = @CODEMPRESA) " & vbCrLf & _
              " SELECT 1 AS TIPO, " & vbCrLf & _
              " RTRIM(LTRIM(CAST(YEAR(@FECHA2) AS VARCHAR(4)))) + REPLICATE('0', 2 - LEN(RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2))))) ) + RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2)))) AS PERIODO, " & vbCrLf & _
              " @TIPOREPORTE AS TIPOREPORTE, " & vbCrLf & _
              " @TIPOINFORMACION AS TIPOINFORMACION, " & vbCrLf & _
              " @CODIGOFORMULARIO  AS CODIGOFORMULARIO, " & vbCrLf & _
              " SUBSTRING(RTRIM(LTRIM(RUCCONTRIBUYENTE)),1,LEN(RTRIM(LTRIM(RUCCONTRIBUYENTE))) - 2)  AS RUC, " & vbCrLf & _
              " SUBSTRING(RUCCONTRIBUYENTE,LEN(RTRIM(LTRIM(RUCCONTRIBUYENTE))),1) AS DIGITOVERIFICADOR, " & vbCrLf & _
              " SUBSTRING(RTRIM(LTRIM(NOMCONTRIBUYENTE)),0,80) AS NOMBRE, " & vbCrLf & _
              " SUBSTRING(RTRIM(LTRIM(RUCREPRESENTANTE)),0,15) AS RUCREPRESENTANTELEGAL, " & vbCrLf & _
              " SUBSTRING(RUCREPRESENTANTE,LEN(RTRIM(LTRIM(RUCREPRESENTANTE))),1) AS DIGITOVERIFICADORLEGAL, " & vbCrLf & _
              " SUBSTRING(RTRIM(LTRIM(NOMREPRESENTANTE)),0,80) AS NOMBREREPRESENTANTELEGAL, " & vbCrLf & _
              " ISNULL((SELECT COUNT(*) FROM CONCOMPRAS C INNER JOIN TIPOCOMPROBANTE TC ON TC.CODCOMPROBANTE = C.CODCOMPROBANTE INNER JOIN PROVEEDOR PR ON PR.CODPROVEEDOR = C.CODPROVEEDOR WHERE FECCOMPROBANTE BETWEEN @FECHA1 AND @FECHA2 " & vbCrLf & _
              " " & condicionComprobantes & " " & condicionProveedores & "),0) AS CANTIDADREGISTROS, " & vbCrLf & _
              " ISNULL( LTRIM(RTRIM(STR(( " & vbCrLf & _
              " ISNULL((SELECT SUM((IMPORTEGRABADA*COTIZACION1)+(IMPORTEEXENTA*COTIZACION1)) " & vbCrLf & _
              " FROM CONCOMPRAS C " & vbCrLf & _
              " INNER JOIN TIPOCOMPROBANTE TC ON TC.CODCOMPROBANTE = C.CODCOMPROBANTE " & vbCrLf & _
              " INNER JOIN PROVEEDOR PR ON PR.CODPROVEEDOR = C.CODPROVEEDOR " & vbCrLf & _
              " WHERE C.ACCION = 0 AND FECCOMPROBANTE BETWEEN @FECHA1 AND @FECHA2 " & vbCrLf & _
              " " & condicionComprobantes & " " & condicionProveedores & "),0) " & vbCrLf & _
              " + ISNULL((SELECT SUM(CO.TOTALCOMPRA * CO.COTIZACION1) FROM COMPRAS CO INNER JOIN CONCOMPRAS C ON C.CODCONCOMPRA = CO.CODCONCOMPRA " & vbCrLf & _
              " INNER JOIN TIPOCOMPROBANTE TC ON TC.CODCOMPROBANTE = C.CODCOMPROBANTE " & vbCrLf & _
              " INNER JOIN PROVEEDOR PR ON PR.CODPROVEEDOR = C.CODPROVEEDOR " & vbCrLf & _
              " WHERE C.ACCION = 2 AND C.FECCOMPROBANTE BETWEEN @FECHA1 AND @FECHA2 " & vbCrLf & _
              " " & condicionComprobantes & " " & condicionProveedores & "),0) " & vbCrLf & _
              " ),20,0))),0) AS MONTOTOTAL, " & vbCrLf & _
              " '0000000000' AS NROTIMBRADO, " & vbCrLf & _
              " 1 AS TIPODOCUMENTO, " & vbCrLf & _
              " '' AS NUMCOMPRA, " & vbCrLf & _
              " CONVERT(VARCHAR(10),@FECHA2,103) AS FECHACOMPRA, " & vbCrLf & _
              " LTRIM(RTRIM(STR(0,18,0))) AS TOTALCOMPRA10, " & _
              " LTRIM(RTRIM(STR(0,18,0))) AS TOTALIVA10, " & _
              " LTRIM(RTRIM(STR(0,18,0))) AS TOTALCOMPRA5, " & _
              " LTRIM(RTRIM(STR(0,18,0))) AS TOTALIVA5, " & _
              " LTRIM(RTRIM(STR(0,18,0))) AS IMPORTEEXENTA , " & _
              " '10' AS CONDICIONCOMPRA, 0 AS ACCION, 0 AS IMPORT " & vbCrLf & _
              " FROM EMPRESA " & vbCrLf & _
              " WHERE CODEMPRESA = @CODEMPRESA " & vbCrLf & _
              "    UNION ALL " & vbCrLf & _
              " SELECT 2 AS TIPO, " & vbCrLf & _
              " RTRIM(LTRIM(CAST(YEAR(@FECHA2) AS VARCHAR(4)))) + REPLICATE('0', 2 - LEN(RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2))))) ) + RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2)))) AS PERIODO, " & vbCrLf & _
              " @TIPOREPORTE AS TIPOREPORTE, " & vbCrLf & _
              " @TIPOINFORMACION AS TIPOINFORMACION, " & vbCrLf & _
              " @CODIGOFORMULARIO  AS CODIGOFORMULARIO, " & vbCrLf & _
              " CASE C.TIPODOCUMENTO " & vbCrLf & _
              " WHEN 4 THEN '99999901' " & vbCrLf & _
              " ELSE SUBSTRING(RTRIM(LTRIM(PR.RUC)),1,LEN(RTRIM(LTRIM(PR.RUC))) - 2) " & vbCrLf & _
              " END AS RUC, " & vbCrLf & _
              " CASE C.TIPODOCUMENTO " & vbCrLf & _
              " WHEN 4 THEN '0' " & vbCrLf & _
              " ELSE REPLACE(SUBSTRING(PR.RUC,LEN(RTRIM(LTRIM(PR.RUC))),1),'-','') " & vbCrLf & _
              " END AS DIGITOVERIFICADOR, " & vbCrLf & _
              " CASE C.TIPODOCUMENTO " & vbCrLf & _
              " WHEN 4 THEN 'Proveedores del Exterior' " & vbCrLf & _
              " ELSE SUBSTRING((LTRIM(RTRIM(PR.APELLIDO)) + ' ' + LTRIM(RTRIM(PR.NOMBRE))),0,80) " & vbCrLf & _
              " END AS NOMBRE, " & vbCrLf & _
              " '' AS RUCREPRESENTANTELEGAL, " & vbCrLf & _
              " '0' AS DIGITOVERIFICADORLEGAL, " & vbCrLf & _
              " '' AS NOMBREREPRESENTANTELEGAL, " & vbCrLf & _
              " 0 AS CANTIDADREGISTROS, " & vbCrLf & _
              " LTRIM(RTRIM(STR(0,18,0))) AS MONTOTOTAL, " & vbCrLf & _
              " CASE C.TIPODOCUMENTO " & vbCrLf & _
              " WHEN 4 THEN '0' " & vbCrLf & _
              " ELSE " & vbCrLf & _
              " CASE ltrim(rtrim(TC.NUMTIPOCOMPRO)) " & vbCrLf & _
              " when 'AUC'  THEN '0' " & vbCrLf & _
              " ELSE ISNULL(RTRIM(C.NROTIMBRADO),'0') END " & vbCrLf & _
              " END AS NROTIMBRADO, " & vbCrLf & _
              " /*ISNULL(C.TIPODOCUMENTO,1) AS TIPODOCUMENTO, */" & vbCrLf & _
              " case ltrim(rtrim(TC.NUMTIPOCOMPRO))  " & vbCrLf & _
              " when 'NDD' then 2 " & vbCrLf & _
              " when 'AUC' then 5 else  ISNULL(C.TIPODOCUMENTO,1) " & vbCrLf & _
              " end AS TIPODOCUMENTO, " & vbCrLf & _
              " CASE C.TIPODOCUMENTO " & vbCrLf & _
              " WHEN 4 THEN C.NUMCOMPROBANTE " & vbCrLf & _
              " ELSE dbo.fnNumeroFactura(C.CODCONCOMPRA) " & vbCrLf & _
              " END AS NUMCOMPRA, " & vbCrLf & _
              " CONVERT(VARCHAR(10),C.FECCOMPROBANTE,103) AS FECHACOMPRA, " & vbCrLf & _
              " ISNULL((SELECT LTRIM(RTRIM(STR(SUM((M.IMPORTE)/1.1*CC.COTIZACION1),20,0))) FROM MAGICIVA M,CONCOMPRAS CC " & vbCrLf & _
              " WHERE M.CODCONCOMPRA = CC.CODCONCOMPRA  AND CC.CODCONCOMPRA = C.CODCONCOMPRA " & vbCrLf & _
              " AND M.CODIVA IN(SELECT CODIVA FROM IVA WHERE NUMIVA = '10' AND CODEMPRESA = @CODEMPRESA)),0) AS TOTALCOMPRA10, " & vbCrLf & _
              " ISNULL((SELECT LTRIM(RTRIM(STR(SUM((((M.IMPORTE/1.1)*10)/100)*CC.COTIZACION1),20,0))) FROM MAGICIVA M, CONCOMPRAS CC " & vbCrLf & _
              " WHERE M.CODCONCOMPRA = CC.CODCONCOMPRA  AND CC.CODCONCOMPRA = C.CODCONCOMPRA " & vbCrLf & _
              " AND M.CODIVA IN(SELECT CODIVA FROM IVA WHERE NUMIVA = '10' AND CODEMPRESA = @CODEMPRESA)),0) AS TOTALIVA10, " & vbCrLf & _
              " ISNULL((SELECT LTRIM(RTRIM(STR(SUM((M.IMPORTE/1.05)*CC.COTIZACION1),20,0))) FROM MAGICIVA M, CONCOMPRAS CC " & vbCrLf & _
              " WHERE M.CODCONCOMPRA = CC.CODCONCOMPRA   AND CC.CODCONCOMPRA = C.CODCONCOMPRA " & vbCrLf & _
              " AND M.CODIVA IN(SELECT CODIVA FROM IVA WHERE NUMIVA = '5' AND CODEMPRESA = @CODEMPRESA)),0) AS TOTALCOMPRA5, " & vbCrLf & _
              " ISNULL((SELECT LTRIM(RTRIM(STR(SUM((((M.IMPORTE/1.05)*5)/100)*CC.COTIZACION1),20,0))) FROM MAGICIVA M,CONCOMPRAS CC " & vbCrLf & _
              " WHERE M.CODCONCOMPRA = CC.CODCONCOMPRA  AND CC.CODCONCOMPRA = C.CODCONCOMPRA " & vbCrLf & _
              " AND M.CODIVA IN(SELECT CODIVA FROM IVA WHERE NUMIVA = '5' AND CODEMPRESA = @CODEMPRESA)),0) AS TOTALIVA5, " & vbCrLf & _
              " LTRIM(RTRIM(STR(ISNULL(C.IMPORTEEXENTA*C.COTIZACION1,0),20,0))) AS IMPORTEEXENTA, " & vbCrLf & _
              " ISNULL(C.MODALIDADPAGO,'10') AS CONDICIONCOMPRA, 0 AS ACCION, 0 AS IMPORT " & vbCrLf & _
              " FROM PROVEEDOR PR INNER JOIN CONCOMPRAS C ON PR.CODPROVEEDOR = C.CODPROVEEDOR " & vbCrLf & _
              " INNER JOIN TIPOCOMPROBANTE TC ON TC.CODCOMPROBANTE = C.CODCOMPROBANTE " & vbCrLf & _
              " WHERE C.FECCOMPROBANTE BETWEEN @FECHA1 AND @FECHA2 AND C.ACCION = 0 " & vbCrLf & _
              " " & condicionComprobantes & " " & condicionProveedores & vbCrLf & _
              " UNION ALL " & vbCrLf & _
              " SELECT 2 AS TIPO, " & vbCrLf & _
              " RTRIM(LTRIM(CAST(YEAR(@FECHA2) AS VARCHAR(4)))) + REPLICATE('0', 2 - LEN(RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2))))) ) + RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2)))) AS PERIODO, " & vbCrLf & _
              " @TIPOREPORTE AS TIPOREPORTE, " & vbCrLf & _
              " @TIPOINFORMACION AS TIPOINFORMACION, " & vbCrLf & _
              " @CODIGOFORMULARIO  AS CODIGOFORMULARIO, " & vbCrLf & _
              " CASE C.TIPODOCUMENTO " & vbCrLf & _
              " WHEN 4 THEN '99999901' " & vbCrLf & _
              " ELSE SUBSTRING(RTRIM(LTRIM(PR.RUC)),1,LEN(RTRIM(LTRIM(PR.RUC))) - 2) " & vbCrLf & _
              " END AS RUC, " & vbCrLf & _
              " CASE C.TIPODOCUMENTO " & vbCrLf & _
              " WHEN 4 THEN '0' " & vbCrLf & _
              " ELSE REPLACE(SUBSTRING(PR.RUC,LEN(RTRIM(LTRIM(PR.RUC))),1),'-','') " & vbCrLf & _
              " END AS DIGITOVERIFICADOR, " & vbCrLf & _
              " CASE C.TIPODOCUMENTO " & vbCrLf & _
              " WHEN 4 THEN 'Proveedores del Exterior' " & vbCrLf & _
              " ELSE SUBSTRING((LTRIM(RTRIM(PR.APELLIDO)) + ' ' + LTRIM(RTRIM(PR.NOMBRE))),0,80) " & vbCrLf & _
              " END AS NOMBRE, " & vbCrLf & _
              " '' AS RUCREPRESENTANTELEGAL, " & vbCrLf & _
              " '0' AS DIGITOVERIFICADORLEGAL, " & vbCrLf & _
              " '' AS NOMBREREPRESENTANTELEGAL, " & vbCrLf & _
              " 0 AS CANTIDADREGISTROS, " & vbCrLf & _
              " LTRIM(RTRIM(STR(0,18,0))) AS MONTOTOTAL, " & vbCrLf & _
              " CASE C.TIPODOCUMENTO " & vbCrLf & _
              " WHEN 4 THEN '0' " & vbCrLf & _
              " ELSE ISNULL(RTRIM(C.NROTIMBRADO),'0') " & vbCrLf & _
              " END AS NROTIMBRADO, " & vbCrLf & _
              " ISNULL(C.TIPODOCUMENTO,1) AS TIPODOCUMENTO, " & vbCrLf & _
              " CASE C.TIPODOCUMENTO " & vbCrLf & _
              " WHEN 4 THEN C.NUMCOMPROBANTE " & vbCrLf & _
              " ELSE dbo.fnNumeroFactura(C.CODCONCOMPRA) " & vbCrLf & _
              " END AS NUMCOMPRA, " & vbCrLf & _
              " CONVERT(VARCHAR(10),C.FECCOMPROBANTE,103) AS FECHACOMPRA, " & vbCrLf & _
              " STR((CO.TOTALGRAVADA * CO.COTIZACION1),20,0) AS TOTALCOMPRA10, " & vbCrLf & _
              " STR((CO.TOTALIVA * CO.COTIZACION1),20,0) AS TOTALIVA10, " & vbCrLf & _
              " ISNULL((SELECT LTRIM(RTRIM(STR(SUM((M.IMPORTE/1.05)*CC.COTIZACION1),20,0))) FROM MAGICIVA M, CONCOMPRAS CC " & vbCrLf & _
              " WHERE M.CODCONCOMPRA = CC.CODCONCOMPRA   AND CC.CODCONCOMPRA = C.CODCONCOMPRA " & vbCrLf & _
              " AND M.CODIVA IN(SELECT CODIVA FROM IVA WHERE NUMIVA = '5' AND CODEMPRESA = @CODEMPRESA)),0) AS TOTALCOMPRA5, " & vbCrLf & _
              " ISNULL((SELECT LTRIM(RTRIM(STR(SUM((((M.IMPORTE/1.05)*5)/100)*CC.COTIZACION1),20,0))) FROM MAGICIVA M,CONCOMPRAS CC " & vbCrLf & _
              " WHERE M.CODCONCOMPRA = CC.CODCONCOMPRA  AND CC.CODCONCOMPRA = C.CODCONCOMPRA " & vbCrLf & _
              " AND M.CODIVA IN(SELECT CODIVA FROM IVA WHERE NUMIVA = '5' AND CODEMPRESA = @CODEMPRESA)),0) AS TOTALIVA5, " & vbCrLf & _
              " LTRIM(RTRIM(STR(ISNULL(C.IMPORTEEXENTA*C.COTIZACION1,0),20,0))) AS IMPORTEEXENTA, " & vbCrLf & _
              " ISNULL(C.MODALIDADPAGO,'10') AS CONDICIONCOMPRA, 2 AS ACCION, 0 AS IMPORT " & vbCrLf & _
              " FROM PROVEEDOR PR INNER JOIN CONCOMPRAS C ON PR.CODPROVEEDOR = C.CODPROVEEDOR " & vbCrLf & _
              " INNER JOIN TIPOCOMPROBANTE TC ON TC.CODCOMPROBANTE =  C.CODCOMPROBANTE " & vbCrLf & _
              " INNER JOIN COMPRAS CO ON CO.CODCONCOMPRA  = C.CODCONCOMPRA " & vbCrLf & _
              " WHERE C.FECCOMPROBANTE BETWEEN @FECHA1 AND @FECHA2 AND C.ACCION = 2 " & vbCrLf & _
              " " & condicionComprobantes & " " & condicionProveedores & "  " & vbCrLf & _
              "/* DEVOLUCIONES DE VENTAS */ " & vbCrLf & _
              " UNION ALL " & vbCrLf & _
              " SELECT 2 AS TIPO, " & vbCrLf & _
              " RTRIM(LTRIM(CAST(YEAR(@FECHA2) AS VARCHAR(4)))) + REPLICATE('0', 2 - LEN(RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2))))) ) + RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2)))) AS PERIODO, " & vbCrLf & _
              " @TIPOREPORTE AS TIPOREPORTE, " & vbCrLf & _
              " @TIPOINFORMACION AS TIPOINFORMACION, " & vbCrLf & _
              " @CODIGOFORMULARIO  AS CODIGOFORMULARIO, " & vbCrLf & _
              " CASE " & vbCrLf & _
              " WHEN DV.CODCLIENTE = @CODCLIENTEGENERAL OR CL.RUC = '' THEN '44444401' " & vbCrLf & _
              " ELSE " & vbCrLf & _
              " CASE CL.CLIENTEEXENTO " & vbCrLf & _
              " WHEN 1 THEN '77777701' " & vbCrLf & _
              " ELSE SUBSTRING(RTRIM(LTRIM(CL.RUC)),1,LEN(RTRIM(LTRIM(CL.RUC))) - 2) " & vbCrLf & _
              " END " & vbCrLf & _
              " END AS RUC, " & vbCrLf & _
              " CASE " & vbCrLf & _
              " WHEN DV.CODCLIENTE = @CODCLIENTEGENERAL OR CL.RUC = '' THEN '7' " & vbCrLf & _
              " ELSE " & vbCrLf & _
              " CASE CL.CLIENTEEXENTO " & vbCrLf & _
              " WHEN 1 THEN '0' " & vbCrLf & _
              " ELSE  REPLACE(SUBSTRING(CL.RUC,LEN(RTRIM(LTRIM(CL.RUC))),1),'-','') " & vbCrLf & _
              " END " & vbCrLf & _
              " END  AS DIGITOVERIFICADOR, " & vbCrLf & _
              " CASE " & vbCrLf & _
              " WHEN DV.CODCLIENTE = @CODCLIENTEGENERAL THEN 'Importes Consolidados' " & vbCrLf & _
              " ELSE " & vbCrLf & _
              " CASE CL.CLIENTEEXENTO " & vbCrLf & _
              " WHEN 1 THEN 'Ventas a Agentes Diplomáticos' " & vbCrLf & _
              " ELSE SUBSTRING((LTRIM(RTRIM(CL.APELLIDO)) + ' ' + LTRIM(RTRIM(CL.NOMBRE))),0,80) " & vbCrLf & _
              " END " & vbCrLf & _
              " END AS NOMBRE, " & vbCrLf & _
              " '' AS RUCREPRESENTANTELEGAL, " & vbCrLf & _
              " '0' AS DIGITOVERIFICADORLEGAL, " & vbCrLf & _
              " '' AS NOMBREREPRESENTANTELEGAL, " & vbCrLf & _
              " 0 AS CANTIDADREGISTROS, " & vbCrLf & _
              " LTRIM(RTRIM(STR(0,18,0))) AS MONTOTOTAL, " & vbCrLf & _
              " ISNULL(RTRIM(DV.TIMBRADO),'') AS NROTIMBRADO, " & vbCrLf & _
              " 3  AS TIPODOCUMENTO, " & vbCrLf & _
              " dbo.fnNumeroFacturaDevolucionVenta(DV.CODDEVOLUCION) AS NUMCOMPRA, " & vbCrLf & _
              " CONVERT(VARCHAR(10),DV.FECHADEVOLUCION,103) AS FECHACOMPRA, " & vbCrLf & _
              " LTRIM(RTRIM(STR((ISNULL((SELECT SUM((DVD.PRECIOBRUTO * DVD.CANTIDADDEVUELTA) - (DVD.PRECIOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE * I.PORCENTAJEIVA / 100)) " & vbCrLf & _
              " FROM DEVOLUCIONDETALLE DVD " & vbCrLf & _
              " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbCrLf & _
              " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA AND I.CODEMPRESA = @CODEMPRESA " & vbCrLf & _
              " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 10), 0) * DV.COTIZACION1),20,0)))  AS TOTALCOMPRA10, " & vbCrLf & _
              " LTRIM(RTRIM(STR((ISNULL((SELECT SUM(DVD.PRECIOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE * I.PORCENTAJEIVA / 100) " & vbCrLf & _
              " FROM DEVOLUCIONDETALLE DVD " & vbCrLf & _
              " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbCrLf & _
              " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA AND I.CODEMPRESA = @CODEMPRESA " & vbCrLf & _
              " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 10), 0) * DV.COTIZACION1),20,0))) AS TOTALIVA10, " & vbCrLf & _
              " LTRIM(RTRIM(STR((ISNULL((SELECT SUM((DVD.PRECIOBRUTO * DVD.CANTIDADDEVUELTA) - (DVD.PRECIOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE * I.PORCENTAJEIVA / 100)) " & vbCrLf & _
              " FROM DEVOLUCIONDETALLE DVD " & vbCrLf & _
              " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbCrLf & _
              " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA AND I.CODEMPRESA = @CODEMPRESA " & vbCrLf & _
              " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 5), 0) * DV.COTIZACION1),20,0))) AS TOTALCOMPRA5, " & vbCrLf & _
              " LTRIM(RTRIM(STR((ISNULL((SELECT SUM(DVD.PRECIOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE * I.PORCENTAJEIVA / 100) " & vbCrLf & _
              " FROM DEVOLUCIONDETALLE DVD " & vbCrLf & _
              " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbCrLf & _
              " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA AND I.CODEMPRESA = @CODEMPRESA " & vbCrLf & _
              " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 5), 0) * DV.COTIZACION1),20,0))) AS TOTALIVA5, " & vbCrLf & _
              " LTRIM(RTRIM(STR(ISNULL(DV.TOTALEXENTA * DV.COTIZACION1,0),20,0))) AS IMPORTEEXENTA, " & vbCrLf & _
              " '10' AS CONDICIONCOMPRA, 0 AS ACCION, 0 AS IMPORT " & vbCrLf & _
              " FROM DEVOLUCION DV " & vbCrLf & _
              " INNER JOIN SUCURSAL SU ON DV.CODSUCURSAL = SU.CODSUCURSAL " & vbCrLf & _
              " INNER JOIN CLIENTES CL ON DV.CODCLIENTE = CL.CODCLIENTE " & vbCrLf & _
              " INNER JOIN TIPOCOMPROBANTE TC ON DV.CODCOMPROBANTE = TC.CODCOMPROBANTE " & vbCrLf & _
              " INNER JOIN MONEDA M ON DV.CODMONEDA = M.CODMONEDA " & vbCrLf & _
              " WHERE DV.FECHADEVOLUCION BETWEEN @FECHA1 AND @FECHA2 " & vbCrLf & _
              " AND DV.CODEMPRESA = @CODEMPRESA AND DV.ESTADO = 0 " & vbCrLf & _
              " ORDER BY TIPO " & vbCrLf

        Try
            cmd = New SqlCommand
            cmd.Connection = cnn
            cmd.CommandType = CommandType.Text
            ' The timeout is counted in seconds, so 150000 lets the client wait roughly 41.7 hours
            ' before giving up on the batch.
            cmd.CommandTimeout = 150000
            ' In the TIPO 1 row, CANTIDADREGISTROS counts every CONCOMPRAS row in the range that
            ' passes the two condition strings, whatever its ACCION, and MONTOTOTAL adds
            ' (IMPORTEGRABADA + IMPORTEEXENTA) * COTIZACION1 of ACCION 0 purchases to TOTALCOMPRA
            ' * COTIZACION1 of the COMPRAS rows joined to ACCION 2 purchases. STR(..., 20, 0)
            ' rounds to a whole number, so 1234.5 becomes '1235' after trimming. Returns enter
            ' neither figure. With no EMPRESA row for the company there is no TIPO 1 row; ORDER BY
            ' TIPO puts it first and leaves the TIPO 2 rows in no set order.
            cmd.CommandText = sql
            ' The strings are cast to DATETIME as given, with nothing appended, so a day-only
            ' string marks midnight at the start of that day for both ends of BETWEEN. How the
            ' server reads day and month order follows the session's language and DATEFORMAT
            ' settings. A null argument is sent as an empty string, which casts to the server's
            ' base date.
            cmd.Parameters.AddWithValue("@PFECHA1", If(Fecha1, ""))
            cmd.Parameters.AddWithValue("@PFECHA2", If(Fecha2, ""))
            ' ACCION 2 purchases are joined to COMPRAS, so a CONCOMPRAS row with several COMPRAS
            ' rows appears once per row. Their 10% columns are TOTALGRAVADA and TOTALIVA times
            ' COTIZACION1 passed to STR without trimming, so they arrive right-aligned in 20
            ' characters, and a NULL there gives NULL; only their 5% columns come from MAGICIVA.
            ' This part keeps C.TIPODOCUMENTO (1 when null) and maps no 'NDD' or 'AUC' codes.
            da = New SqlDataAdapter(cmd)
            ' For an ACCION 0 purchase, the 10% columns sum its MAGICIVA lines whose CODIVA has
            ' NUMIVA '10' for the company: base = IMPORTE / 1.1 and tax = base * 10 / 100, each
            ' times COTIZACION1; the 5% pair uses 1.05 and 5. An IMPORTE of 110000 at COTIZACION1
            ' 1 gives '100000' and '10000'; 105000 at 5% gives '100000' and '5000'. A purchase
            ' with no such lines gets 0. A comprobante 'NDD' is reported as TIPODOCUMENTO 2, and
            ' 'AUC' as 5 with timbrado '0'.
            da.Fill(dt)
            ' Closing here and again in Finally raises no error, because SqlConnection.Close may
            ' be called on a connection that is already closed.
            cnn.Close()
        Catch ex As Exception
            ' ex.ToString carries the exception type, message and stack trace, and MsgBox waits
            ' until the user dismisses it before the rethrow below runs.
            MsgBox(ex.ToString)
            ' Throw with no argument rethrows the same exception with its original stack trace, so
            ' the caller gets no table back.
            Throw
        Finally
            cnn.Close()
            ' Finally runs whether Fill succeeded or threw, so the connection reaches ser.Cerrar
            ' in both cases.
            ser.Cerrar(cnn)
        End Try
        ' Sales returns with ESTADO 0 of the company in the range are added as TIPO 2 rows with
        ' TIPODOCUMENTO 3, untouched by the two condition strings. The general client or an empty
        ' RUC gives RUC '44444401' and digit '7', and CLIENTEEXENTO 1 gives '77777701' and '0'. A
        ' line's base is PRECIOBRUTO * CANTIDADDEVUELTA less gross * PORCENTAJEIVA / (COHEFICIENTE
        ' * 100): with gross 22000, COHEFICIENTE 1.1 and 10%, tax is 2000 and base 20000, each
        ' times DV.COTIZACION1.
        Return dt
    End Function
#End Region
End Class
