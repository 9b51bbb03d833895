Partial Public Class Hechauka

    ''' <summary>
    ''' Returns one table for form 221 covering company codempresa between Fecha1 and Fecha2.
    ''' Tiporeporte and codempresa are written into the SQL text, so only their numeric values reach
    ''' the query.
    ''' </summary>
    Public Function CargarLibroVentas221Zendenor(ByVal codempresa As Long, ByVal Tiporeporte As Integer, ByVal Fecha1 As String, ByVal Fecha2 As String, ByVal importeminimo As String, ByVal ComprobantesVentas As String) As DataTable

        Dim cptosVentasCaracterEspecial As String = ComprobantesVentas

        cptosVentasCaracterEspecial = cptosVentasCaracterEspecial.Replace("AND", "OR")

        cptosVentasCaracterEspecial = cptosVentasCaracterEspecial.Replace("NOT", " ")

        ' Every sales subquery below filters on this fixed clause, whatever value the caller
        ' passed. Because it starts with AND, it is appended directly after other conditions.
        ComprobantesVentas = " AND TC.OTROS = 0 "


        ' A fresh table is built on every call, so rows from a previous call are not carried into
        ' the result.
        dt = New DataTable
        dt.Rows.Clear()

        ' cnn, cmd, da and sql, like dt, are not declared here, so they live outside the method
        ' and every call overwrites them.
        cnn = New SqlClient.SqlConnection
        ' The connection used for the query is the one ser.Abrir returns.
        cnn = ser.Abrir

        ' The batch unions a TIPO 1 summary row from EMPRESA, TIPO 2 rows for each non-annulled
        ' sale in the range, and TIPO 2 rows for each purchase return whose voucher type has OTROS
        ' = 0. UNION ALL matches columns by position, so CONDICION, CANTCUOTAS and NROTIMBRADO are
        ' appended to all three SELECTs, and any new column must go into each one in the same
        ' place. If VENTASCONFIG has no row for the company, @CODCLIENTEGENERAL stays NULL and no
        ' comparison with it is true.
        sql = ""
        ' PERIODO is the four-digit year of @FECHA2 plus its month padded to two digits, so month
        ' 3 ends in '03' and month 11 in '11'. The company RUC drops its last two characters and
        ' its final character becomes the digit, so '1234567-8' yields '1234567' and '8'.
        ' CANTIDADREGISTROS adds two counts: sales with a non-empty client RUC that are not to the
        ' general client and whose voucher type has OTROS = 0, and returns whose voucher type has
        ' OTROS = 0. MONTOTOTAL sums both sides converted with COTIZACION1.
        sql = " DECLARE @TIPOREPORTE INTEGER " & vbCrLf _
            & " DECLARE @TIPOINFORMACION INTEGER " & vbCrLf _
            & " DECLARE @CODIGOFORMULARIO INTEGER " & vbCrLf _
            & " DECLARE @CODEMPRESA INTEGER " & vbCrLf _
            & " DECLARE @TRANSACCIONESMENORES NUMERIC(18,5) " & vbCrLf _
            & " DECLARE @FECHA1 DATETIME " & vbCrLf _
            & " DECLARE @FECHA2 DATETIME " & vbCrLf _
            & " DECLARE @CODCOMPROBANTEBOLETA NUMERIC(18) " & vbCrLf _
            & " DECLARE @CODCLIENTEGENERAL NUMERIC(18) " & vbCrLf _
            & " SET @FECHA1 = CAST(@PFECHA1 AS DATETIME) " & vbCrLf _
            & " SET @FECHA2 = CAST(@PFECHA2 AS DATETIME) " & vbCrLf _
            & " SET @TIPOREPORTE = " & Tiporeporte & " " & vbCrLf _
            & " SET @TIPOINFORMACION = 921 " & vbCrLf _
            & " SET @CODIGOFORMULARIO = 221 " & vbCrLf _
            & " SET @CODEMPRESA = " & codempresa & " " & vbCrLf _
            & " SET @TRANSACCIONESMENORES = CAST(@PIMPORTEMINIMO AS NUMERIC(18,5)) " & vbCrLf _
            & " SET @CODCOMPROBANTEBOLETA = (SELECT ISNULL(RANGOTICKET,0) FROM VENTASCONFIG WHERE CODEMPRESA = @CODEMPRESA) " & vbCrLf _
            & " SET @CODCLIENTEGENERAL = (SELECT ISNULL(CLIENTE,0) FROM VENTASCONFIG WHERE CODEMPRESA = @CODEMPRESA) " & vbCrLf _
            & " SELECT 1 AS TIPO, " & vbCrLf _
            & " RTRIM(LTRIM(CAST(YEAR(@FECHA2) AS VARCHAR(4)))) + REPLICATE('0', 2 - LEN(RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2))))) ) + RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2)))) AS PERIODO, " & vbCrLf _
            & " @TIPOREPORTE AS TIPOREPORTE, " & vbCrLf _
            & " @TIPOINFORMACION AS TIPOINFORMACION, " & vbCrLf _
            & " @CODIGOFORMULARIO  AS CODIGOFORMULARIO, " & vbCrLf _
            & " SUBSTRING(RTRIM(LTRIM(RUCCONTRIBUYENTE)),1,LEN(RTRIM(LTRIM(RUCCONTRIBUYENTE))) - 2)  AS RUC, " & vbCrLf _
            & " SUBSTRING(RUCCONTRIBUYENTE,LEN(RTRIM(LTRIM(RUCCONTRIBUYENTE))),1) AS DIGITOVERIFICADOR, " & vbCrLf _
            & " SUBSTRING(RTRIM(LTRIM(NOMCONTRIBUYENTE)),0,80) AS NOMBRE, " & vbCrLf _
            & " SUBSTRING(RTRIM(LTRIM(RUCREPRESENTANTE)),1,LEN(RTRIM(LTRIM(RUCREPRESENTANTE))) - 2) AS RUCREPRESENTANTELEGAL, " & vbCrLf _
            & " SUBSTRING(RUCREPRESENTANTE,LEN(RTRIM(LTRIM(RUCREPRESENTANTE))),1) AS DIGITOVERIFICADORLEGAL, " & vbCrLf _
            & " SUBSTRING(RTRIM(LTRIM(NOMREPRESENTANTE)),0,80) AS NOMBREREPRESENTANTELEGAL, " & vbCrLf _
            & " ISNULL((SELECT COUNT(*) FROM CONVENTAS CV INNER JOIN TIPOCOMPROBANTE TC ON CV.CODCOMPROBANTE = TC.CODCOMPROBANTE " & vbCrLf _
            & " INNER JOIN CLIENTES CC ON CV.CODCLIENTE = CC.CODCLIENTE " & vbCrLf _
            & " WHERE CV.ANULADO = 0 AND CC.RUC <> '' AND (CV.CODCLIENTE <> @CODCLIENTEGENERAL " & ComprobantesVentas & " )" & vbCrLf _
            & " AND CV.FECCOMPROBANTE BETWEEN @FECHA1 AND @FECHA2 AND CV.CODEMPRESA = @CODEMPRESA),0) " & vbCrLf _
            & " + " & vbCrLf _
            & " ISNULL((SELECT COUNT(*) FROM DEVOLUCIONCOMPRA DV INNER JOIN TIPOCOMPROBANTE TC ON DV.CODCOMPROBANTE = TC.CODCOMPROBANTE WHERE DV.FECHADEVOLUCION BETWEEN @FECHA1 AND @FECHA2 AND DV.CODEMPRESA = @CODEMPRESA AND TC.OTROS=0),0) " & vbCrLf _
            & " AS CANTIDADREGISTROS, " & vbCrLf _
            & " LTRIM(RTRIM(STR(ISNULL((SELECT SUM((IMPORTEGRABADA+IMPORTEEXENTA)*COTIZACION1)  " & vbCrLf _
            & " FROM CONVENTAS V INNER JOIN TIPOCOMPROBANTE TC ON TC.CODCOMPROBANTE = V.CODCOMPROBANTE " & vbCrLf _
            & " WHERE ANULADO = 0 AND FECCOMPROBANTE BETWEEN @FECHA1 AND @FECHA2 AND V.CODEMPRESA = @CODEMPRESA " & ComprobantesVentas & " ),0) " & vbCrLf _
            & " + " & vbCrLf _
            & " ISNULL((SELECT SUM((DV.TOTALDEVOLUCION)* DV.COTIZACION1)  " & vbCrLf _
            & " FROM DEVOLUCIONCOMPRA DV INNER JOIN TIPOCOMPROBANTE TC ON DV.CODCOMPROBANTE = TC.CODCOMPROBANTE WHERE DV.FECHADEVOLUCION BETWEEN @FECHA1 AND @FECHA2 AND DV.CODEMPRESA = @CODEMPRESA AND TC.OTROS=0),0),20,0))) " & vbCrLf _
            & " AS MONTOTOTAL, " & vbCrLf _
            & " 1 AS TIPOTRANSACCION, " & vbCrLf _
            & " 1 AS TIPODOCUMENTO, " & vbCrLf _
            & " '' AS NUMVENTA, " & vbCrLf _
            & " CONVERT(VARCHAR(10),@FECHA2,103) AS FECHAVENTA, " & vbCrLf _
            & " LTRIM(RTRIM(STR(0,18,0))) AS TOTALVENTA10, " & vbCrLf _
            & " LTRIM(RTRIM(STR(0,18,0))) AS TOTALIVA10, " & vbCrLf _
            & " LTRIM(RTRIM(STR(0,18,0))) AS TOTALVENTA5, " & vbCrLf _
            & " LTRIM(RTRIM(STR(0,18,0))) AS TOTALIVA5, " & vbCrLf _
            & " LTRIM(RTRIM(STR(0,18,0))) AS IMPORTEEXENTA, " & vbCrLf _
            & " '10' AS CONDICIONVENTA " & vbCrLf _
            & ",0 AS CONDICION, 0 AS CANTCUOTAS, '' AS NROTIMBRADO " & vbCrLf _
            & " FROM EMPRESA " & vbCrLf _
            & " WHERE CODEMPRESA = @CODEMPRESA " & vbCrLf _
            & " UNION ALL " & vbCrLf _
            & " SELECT 2 AS TIPO, " & vbCrLf _
            & " RTRIM(LTRIM(CAST(YEAR(@FECHA2) AS VARCHAR(4)))) + REPLICATE('0', 2 - LEN(RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2))))) ) + RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2)))) AS PERIODO, " & vbCrLf _
            & " @TIPOREPORTE AS TIPOREPORTE, " & vbCrLf _
            & " @TIPOINFORMACION AS TIPOINFORMACION, " & vbCrLf _
            & " @CODIGOFORMULARIO  AS CODIGOFORMULARIO, " & vbCrLf _
            & " CASE V.EXPORTACION " & vbCrLf _
            & " WHEN 1 THEN '88888801' " & vbCrLf _
            & " ELSE " & vbCrLf _
            & " CASE " & vbCrLf _
            & " WHEN V.CODCLIENTE = @CODCLIENTEGENERAL THEN '44444401' " & vbCrLf _
            & " WHEN LTRIM(RTRIM(CL.RUC)) = '' THEN '44444401' " & vbCrLf _
            & " ELSE " & vbCrLf _
            & " CASE CL.CLIENTEEXENTO " & vbCrLf _
            & " WHEN 1 THEN '77777701' " & vbCrLf _
            & " ELSE SUBSTRING(RTRIM(LTRIM(CL.RUC)),1,LEN(RTRIM(LTRIM(CL.RUC))) - 1) " & vbCrLf _
            & " END " & vbCrLf _
            & " END " & vbCrLf _
            & " END AS RUC, " & vbCrLf _
            & " CASE V.EXPORTACION " & vbCrLf _
            & " WHEN 1 THEN '5' " & vbCrLf _
            & " ELSE " & vbCrLf _
            & " CASE " & vbCrLf _
            & " WHEN V.CODCLIENTE = @CODCLIENTEGENERAL THEN '7' " & vbCrLf _
            & " WHEN LTRIM(RTRIM(CL.RUC)) = '' THEN '7' " & vbCrLf _
            & " ELSE " & vbCrLf _
            & " CASE CL.CLIENTEEXENTO " & vbCrLf _
            & " WHEN 1 THEN '0' " & vbCrLf _
            & " ELSE  REPLACE(SUBSTRING(CL.RUC,LEN(RTRIM(LTRIM(CL.RUC))),1),'-','') " & vbCrLf _
            & " END " & vbCrLf _
            & " END " & vbCrLf _
            & " END AS DIGITOVERIFICADOR, " & vbCrLf _
            & " CASE V.EXPORTACION " & vbCrLf _
            & " WHEN 1 THEN 'Clientes del Exterior' " & vbCrLf _
            & " ELSE " & vbCrLf _
            & " CASE " & vbCrLf _
            & " WHEN V.CODCLIENTE = @CODCLIENTEGENERAL THEN 'Importes Consolidados' " & vbCrLf _
            & " ELSE " & vbCrLf _
            & " CASE CL.CLIENTEEXENTO " & vbCrLf _
            & " WHEN 1 THEN 'Ventas a Agentes Diplomáticos' " & vbCrLf _
            & " ELSE SUBSTRING((LTRIM(RTRIM(CL.APELLIDO)) + ' ' + LTRIM(RTRIM(CL.NOMBRE))),0,80) " & vbCrLf _
            & " END " & vbCrLf _
            & " END " & vbCrLf _
            & " END AS NOMBRE, " & vbCrLf _
            & " '' AS RUCREPRESENTANTELEGAL, " & vbCrLf _
            & " '0' AS DIGITOVERIFICADORLEGAL, " & vbCrLf _
            & " '' AS NOMBREREPRESENTANTELEGAL, " & vbCrLf _
            & " 0 AS CANTIDADREGISTROS, " & vbCrLf _
            & " LTRIM(RTRIM(STR(0,20,0))) AS MONTOTOTAL, " & vbCrLf _
            & " ISNULL(V.TIPOTRANSACCION,1) AS TIPOTRANSACCION, " & vbCrLf _
            & " CASE " & vbCrLf _
            & " WHEN   V.CODCLIENTE = @CODCLIENTEGENERAL OR CL.RUC = '' or cl.RUC = '44444401-7' THEN 0 " & vbCrLf _
            & " ELSE case ltrim(rtrim(TC.NUMTIPOCOMPRO)) when 'NDD' then 2 else  ISNULL(V.TIPODOCUMENTO,1) " & vbCrLf _
            & " end " & vbCrLf _
            & " END AS TIPODOCUMENTO, " & vbCrLf _
            & " /*CASE " & vbCrLf _
            & " WHEN V.CODCLIENTE = @CODCLIENTEGENERAL  THEN '0'  " & vbCrLf _
            & " ELSE dbo.fnNumeroFacturaVenta(V.CODCONVENTAS) " & vbCrLf _
            & " END*/ dbo.fnNumeroFacturaVenta(V.CODCONVENTAS)  AS NUMVENTA, " & vbCrLf _
            & "  " & vbCrLf _
            & " CONVERT(VARCHAR(10),V.FECCOMPROBANTE,103) AS FECHAVENTA, " & vbCrLf _
            & " ISNULL((SELECT LTRIM(RTRIM(STR(SUM(GRAVADAINF),20,0))) FROM IVA_VENTA IV WHERE IV.CODCONVENTAS = V.CODCONVENTAS AND IV.NUMIVA = '10'),0) AS TOTALVENTA10, " & vbCrLf _
            & " ISNULL((SELECT LTRIM(RTRIM(STR(SUM(IVAINF),20,0))) FROM IVA_VENTA IV WHERE IV.CODCONVENTAS = V.CODCONVENTAS AND IV.NUMIVA = '10'),0) AS TOTALIVA10, " & vbCrLf _
            & " ISNULL((SELECT LTRIM(RTRIM(STR(SUM(GRAVADAINF),20,0))) FROM IVA_VENTA IV WHERE IV.CODCONVENTAS = V.CODCONVENTAS AND IV.NUMIVA = '5'),0) AS TOTALVENTA5, " & vbCrLf _
            & " ISNULL((SELECT LTRIM(RTRIM(STR(SUM(IVAINF),20,0))) FROM IVA_VENTA IV WHERE IV.CODCONVENTAS = V.CODCONVENTAS AND IV.NUMIVA = '5'),0) AS TOTALIVA5, " & vbCrLf _
            & " LTRIM(RTRIM(STR(ISNULL(V.IMPORTEEXENTA*V.COTIZACION1,0),18,0))) AS IMPORTEEXENTA , " & vbCrLf _
            & " ISNULL(V.MODALIDADPAGO,'10') AS CONDICIONVENTA " & vbCrLf _
            & ", CASE VE.MODALIDADPAGO WHEN 0 THEN 1 WHEN 1 THEN 2 END AS CONDICION " & vbCrLf _
            & ", (SELECT COUNT(FC.CODVENTA) FROM FACTURACOBRAR FC WHERE FC.CODVENTA = V.CODVENTA) AS CANTCUOTAS " & vbCrLf _
            & ", ISNULL(VE.TIMBRADO,'') AS NROTIMBRADO " & vbCrLf _
            & " FROM CLIENTES CL INNER JOIN CONVENTAS V ON CL.CODCLIENTE = V.CODCLIENTE " & vbCrLf _
            & " INNER JOIN TIPOCOMPROBANTE TC ON V.CODCOMPROBANTE = TC.CODCOMPROBANTE " & vbCrLf _
            & " INNER JOIN VENTAS VE ON VE.CODVENTA = V.CODVENTA " & vbCrLf _
            & " WHERE V.ANULADO = 0 AND V.FECCOMPROBANTE BETWEEN @FECHA1 AND @FECHA2 AND V.CODEMPRESA = @CODEMPRESA " & ComprobantesVentas & " " & vbCrLf _
            & "/* DEVOLUCIONES DE COMPRAS */" & vbCrLf _
            & " UNION ALL " & vbCrLf _
            & " SELECT 2 AS TIPO, " & vbCrLf _
            & " RTRIM(LTRIM(CAST(YEAR(@FECHA2) AS VARCHAR(4)))) + REPLICATE('0', 2 - LEN(RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2))))) ) + RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2)))) AS PERIODO, " & vbCrLf _
            & " @TIPOREPORTE AS TIPOREPORTE, " & vbCrLf _
            & " @TIPOINFORMACION AS TIPOINFORMACION, " & vbCrLf _
            & " @CODIGOFORMULARIO  AS CODIGOFORMULARIO, " & vbCrLf _
            & " SUBSTRING(RTRIM(LTRIM(CL.RUC)),1,LEN(RTRIM(LTRIM(CL.RUC))) - 1)  AS RUC, " & vbCrLf _
            & " REPLACE(SUBSTRING(CL.RUC,LEN(RTRIM(LTRIM(CL.RUC))),1),'-','')  AS DIGITOVERIFICADOR, " & vbCrLf _
            & " SUBSTRING((LTRIM(RTRIM(CL.APELLIDO)) + ' ' + LTRIM(RTRIM(CL.NOMBRE))),0,80)  AS NOMBRE, " & vbCrLf _
            & " '' AS RUCREPRESENTANTELEGAL, " & vbCrLf _
            & " '0' AS DIGITOVERIFICADORLEGAL, " & vbCrLf _
            & " '' AS NOMBREREPRESENTANTELEGAL, " & vbCrLf _
            & " 0 AS CANTIDADREGISTROS, " & vbCrLf _
            & " LTRIM(RTRIM(STR(0,18,0))) AS MONTOTOTAL, " & vbCrLf _
            & " 1 AS TIPOTRANSACCION, " & vbCrLf _
            & " 3  AS TIPODOCUMENTO, " & vbCrLf _
            & " dbo.fnNumeroFacturaDevolucionCompra(DV.CODDEVOLUCION) AS NUMVENTA, " & vbCrLf _
            & " CONVERT(VARCHAR(10),DV.FECHADEVOLUCION,103) AS FECHACOMPRA, " & vbCrLf _
            & " LTRIM(RTRIM(STR((ISNULL((SELECT SUM((DVD.COSTOBRUTO * DVD.CANTIDADDEVUELTA) - (DVD.COSTOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE * I.PORCENTAJEIVA / 100)) " & vbCrLf _
            & " FROM DEVOLUCIONCOMPRADETALLE DVD " & vbCrLf _
            & " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbCrLf _
            & " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA AND I.CODEMPRESA = @CODEMPRESA " & vbCrLf _
            & " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 10), 0) * DV.COTIZACION1),20,0)))  AS TOTALCOMPRA10, " & vbCrLf _
            & " LTRIM(RTRIM(STR((ISNULL((SELECT SUM(DVD.COSTOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE * I.PORCENTAJEIVA / 100) " & vbCrLf _
            & " FROM DEVOLUCIONCOMPRADETALLE DVD " & vbCrLf _
            & " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbCrLf _
            & " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA AND I.CODEMPRESA = @CODEMPRESA " & vbCrLf _
            & " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 10), 0) * DV.COTIZACION1),20,0))) AS TOTALIVA10, " & vbCrLf _
            & " LTRIM(RTRIM(STR((ISNULL((SELECT SUM((DVD.COSTOBRUTO * DVD.CANTIDADDEVUELTA) - (DVD.COSTOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE * I.PORCENTAJEIVA / 100)) " & vbCrLf _
            & " FROM DEVOLUCIONCOMPRADETALLE DVD " & vbCrLf _
            & " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbCrLf _
            & " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA AND I.CODEMPRESA = @CODEMPRESA " & vbCrLf _
            & " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 5), 0) * DV.COTIZACION1),20,0))) AS TOTALCOMPRA5, " & vbCrLf _
            & " LTRIM(RTRIM(STR((ISNULL((SELECT SUM(DVD.COSTOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE * I.PORCENTAJEIVA / 100) " & vbCrLf _
            & " FROM DEVOLUCIONCOMPRADETALLE DVD " & vbCrLf _
            & " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbCrLf _
            & " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA AND I.CODEMPRESA = @CODEMPRESA " & vbCrLf _
            & " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 5), 0) * DV.COTIZACION1),20,0))) AS TOTALIVA5, " & vbCrLf _
            & " LTRIM(RTRIM(STR(ISNULL(DV.TOTALEXENTA * DV.COTIZACION1,0),20,0))) AS IMPORTEEXENTA, " & vbCrLf _
            & " '10' AS CONDICIONVENTA " & vbCrLf _
            & " ,1 AS CONDICION, 0 AS CANTCUOTAS, ISNULL(DV.NROTIMBRADO,'') AS NROTIMBRADO " & vbCrLf _
            & " FROM DEVOLUCIONCOMPRA DV " & vbCrLf _
            & " INNER JOIN SUCURSAL SU ON DV.CODSUCURSAL = SU.CODSUCURSAL " & vbCrLf _
            & " INNER JOIN PROVEEDOR CL ON DV.CODPROVEEDOR = CL.CODPROVEEDOR " & vbCrLf _
            & " INNER JOIN TIPOCOMPROBANTE TC ON DV.CODCOMPROBANTE = TC.CODCOMPROBANTE " & vbCrLf _
            & " INNER JOIN MONEDA M ON DV.CODMONEDA = M.CODMONEDA " & vbCrLf _
            & " WHERE DV.FECHADEVOLUCION BETWEEN @FECHA1 AND @FECHA2 " & vbCrLf _
            & " AND DV.CODEMPRESA = @CODEMPRESA   AND TC.OTROS=0 " & vbCrLf _
            & " ORDER BY TIPO  " & vbCrLf

        ' In each sale row the RUC and check digit are picked in order: EXPORTACION = 1 first,
        ' then the general client or a blank trimmed RUC, then CLIENTEEXENTO = 1, each giving a
        ' fixed literal. Otherwise the client RUC is split, so '1234567-8' gives RUC '1234567-'
        ' (length minus one) and digit '8' after hyphens are removed. The name follows the same
        ' order without the blank-RUC test, and SUBSTRING from 0 with length 80 keeps at most 79
        ' characters.
        Try
            ' The fixed OTROS clause held in ComprobantesVentas was spliced into three places:
            ' inside the parentheses of the sales count, after the WHERE of the sales total, and
            ' after the WHERE of the sale rows. Each of those spots joins TIPOCOMPROBANTE as TC,
            ' which the clause needs.
            cmd = New SqlClient.SqlCommand
            ' Per-rate sale amounts come from the sale's IVA_VENTA rows with NUMIVA '10' or '5'.
            ' ISNULL turns a sale with no such rows into 0, and the exempt amount is IMPORTEEXENTA
            ' times COTIZACION1.
            cmd.Connection = cnn
            ' Invoice numbers come from dbo.fnNumeroFacturaVenta for every sale row,
            ' general-client rows included, and from dbo.fnNumeroFacturaDevolucionCompra for
            ' returns. Dates are written as dd/mm/yyyy through CONVERT style 103, and BETWEEN
            ' includes both end values.
            cmd.CommandType = CommandType.Text
            ' The timeout is in seconds and set very high because the query runs a correlated
            ' subquery per invoice and per return line.
            cmd.CommandTimeout = 150000
            ' TIPODOCUMENTO is 0 for the general client, an empty RUC or a RUC stored as
            ' '44444401-7', 2 when NUMTIPOCOMPRO trims to 'NDD', and otherwise the sale's own
            ' value or 1. CONDICION maps VENTAS.MODALIDADPAGO 0 to 1 and 1 to 2 and is NULL for
            ' any other value. CANTCUOTAS counts the FACTURACOBRAR rows of the sale. The inner
            ' join to VENTAS drops any sale without a matching VENTAS row.
            cmd.CommandText = sql
            ' Dates and the minimum amount are sent as text and cast inside the batch. A string
            ' the server cannot convert under its date or number rules makes the whole query fail.
            cmd.Parameters.Add("@PFECHA1", SqlDbType.VarChar).Value = If(Fecha1, "")
            cmd.Parameters.Add("@PFECHA2", SqlDbType.VarChar).Value = If(Fecha2, "")
            cmd.Parameters.Add("@PIMPORTEMINIMO", SqlDbType.VarChar).Value = If(importeminimo, "")
            ' Return rows always carry TIPODOCUMENTO 3, CONDICION 1 and CANTCUOTAS 0. For a line
            ' with COSTOBRUTO 11000, CANTIDADDEVUELTA 1, COHEFICIENTE 1.1 and PORCENTAJEIVA 10,
            ' the tax is 11000 / 1.1 * 10 / 100 = 1000 and the base is 11000 - 1000 = 10000. Each
            ' sum is multiplied by the return's COTIZACION1, and only lines whose IVA is exactly
            ' 10 or 5 feed those columns.
            da = New SqlClient.SqlDataAdapter(cmd)
            ' Fill takes column names from the first SELECT, so the return rows' FECHACOMPRA,
            ' TOTALCOMPRA10 and TOTALCOMPRA5 appear under FECHAVENTA, TOTALVENTA10 and
            ' TOTALVENTA5. ORDER BY TIPO puts the summary row first and leaves the order of TIPO 2
            ' rows unspecified. Amounts arrive as text produced by STR, rounded to whole units,
            ' with asterisks if a value outgrows the given width.
            da.Fill(dt)
            ' Close is repeated in Finally, and a second Close on a closed SqlConnection does
            ' nothing.
            cnn.Close()
        Catch ex As Exception
            ' On any failure the error is shown to the user and then passed on to the caller, so no
            ' empty or partial table is returned.
            MsgBox(ex.ToString)
            ' Throw without an argument keeps the original exception and its stack trace.
            Throw
        Finally
            ' This runs on success and on failure, so the connection is closed and handed back to
            ' ser even after an exception.
            cnn.Close()
            ser.Cerrar(cnn)
        End Try

        ' The summary row is present whenever EMPRESA has a row for the company, even when the
        ' range holds no sales or returns.
        Return dt

    End Function


End Class
