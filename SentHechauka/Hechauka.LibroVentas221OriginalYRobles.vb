Imports System.Data.SqlClient

Partial Public Class Hechauka

    ''' <summary>
    ''' Builds and runs one T-SQL batch that returns the form 221 sales rows for company codempresa
    ''' between Fecha1 and Fecha2. The batch gives a TIPO 1 summary row from EMPRESA, then TIPO 2
    ''' rows for each non-annulled sale and for each purchase return in the range. Tiporeporte and
    ''' codempresa are concatenated into the text as numbers, while Fecha1, Fecha2 and importeminimo
    ''' travel as parameters. ComprobantesVentas is raw SQL text spliced into three sales filters,
    ''' so it must start with a connector such as AND. It may refer to the alias TC, because
    ''' TIPOCOMPROBANTE is joined as TC at each of those spots.
    ''' </summary>
    Function CargarLibroVentas221ZendenorOriginal_30032015(ByVal codempresa As Long, ByVal Tiporeporte As Integer, ByVal Fecha1 As String, ByVal Fecha2 As String, ByVal importeminimo As String, ByVal ComprobantesVentas As String) As DataTable


        Dim Comprobantes As String = ComprobantesVentas

        Comprobantes = Comprobantes.Replace("AND", "OR")
        Comprobantes = Comprobantes.Replace("NOT", " ")

        ' dt, cnn, sql, cmd and da are not declared in this method, so they live outside it and
        ' each call overwrites them; the returned table is the one created here.
        dt = New DataTable
        dt.Rows.Clear()

        cnn = New SqlClient.SqlConnection
        ' The query runs on the connection ser.Abrir returns, and the Finally block hands that
        ' same object back to ser.Cerrar.
        cnn = ser.Abrir
        ' The batch declares local variables, casts the text parameters to DATETIME and NUMERIC,
        ' and reads the general client code for the company from VENTASCONFIG before it unions
        ' three SELECTs. All three must keep the same number of columns in the same order with
        ' compatible types, because UNION ALL pairs them by position. If VENTASCONFIG has no row
        ' for the company, @CODCLIENTEGENERAL stays NULL and no comparison with it is true. If it
        ' has more than one row, the SET fails.
        sql = ""
        ' PERIODO is the year of @FECHA2 followed by its two-digit month: month 3 has length 1, so
        ' REPLICATE adds one '0' and the result ends in '03', while month 11 adds none. In the
        ' summary row the company RUC loses its last two characters and its final character
        ' becomes the digit, so '1234567-8' gives RUC '1234567' and digit '8'. SUBSTRING from 0
        ' with length 80 keeps at most 79 characters. CANTIDADREGISTROS adds the sales count to
        ' the count of returns in the range. The sales count needs a non-empty client RUC and also
        ' tests the general client and ComprobantesVentas together inside one pair of parentheses.
        sql = " DECLARE @TIPOREPORTE INTEGER " & vbCrLf & _
        " DECLARE @TIPOINFORMACION INTEGER " & vbCrLf & _
        " DECLARE @CODIGOFORMULARIO INTEGER " & vbCrLf & _
        " DECLARE @CODEMPRESA INTEGER " & vbCrLf & _
        " DECLARE @TRANSACCIONESMENORES NUMERIC(18,5) " & vbCrLf & _
        " DECLARE @FECHA1 DATETIME " & vbCrLf & _
        " DECLARE @FECHA2 DATETIME " & vbCrLf & _
        " DECLARE @CODCOMPROBANTEBOLETA NUMERIC(18) " & vbCrLf & _
        " DECLARE @CODCLIENTEGENERAL NUMERIC(18) " & vbCrLf & _
        " SET @FECHA1 = CAST(@PFECHA1 AS DATETIME) " & vbCrLf & _
        " SET @FECHA2 = CAST(@PFECHA2 AS DATETIME) " & vbCrLf & _
        " SET @TIPOREPORTE = " & Tiporeporte & " " & vbCrLf & _
        " SET @TIPOINFORMACION = 921 " & vbCrLf & _
        " SET @CODIGOFORMULARIO = 221 " & vbCrLf & _
        " SET @CODEMPRESA = " & codempresa & " " & vbCrLf & _
        " SET @TRANSACCIONESMENORES = CAST(@PIMPORTEMINIMO AS NUMERIC(18,5)) " & vbCrLf & _
        " SET @CODCOMPROBANTEBOLETA = (SELECT ISNULL(RANGOTICKET,0) FROM VENTASCONFIG WHERE CODEMPRESA = @CODEMPRESA) " & vbCrLf & _
        " SET @CODCLIENTEGENERAL = (SELECT ISNULL(CLIENTE,0) FROM VENTASCONFIG WHERE CODEMPRESA = @CODEMPRESA) " & vbCrLf & _
        " SELECT 1 AS TIPO, " & vbCrLf & _
        " RTRIM(LTRIM(CAST(YEAR(@FECHA2) AS VARCHAR(4)))) + REPLICATE('0', 2 - LEN(RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2))))) ) + RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2)))) AS PERIODO, " & vbCrLf & _
        " @TIPOREPORTE AS TIPOREPORTE, " & vbCrLf & _
        " @TIPOINFORMACION AS TIPOINFORMACION, " & vbCrLf & _
        " @CODIGOFORMULARIO  AS CODIGOFORMULARIO, " & vbCrLf & _
        " SUBSTRING(RTRIM(LTRIM(RUCCONTRIBUYENTE)),1,LEN(RTRIM(LTRIM(RUCCONTRIBUYENTE))) - 2)  AS RUC, " & vbCrLf & _
        " SUBSTRING(RUCCONTRIBUYENTE,LEN(RTRIM(LTRIM(RUCCONTRIBUYENTE))),1) AS DIGITOVERIFICADOR, " & vbCrLf & _
        " SUBSTRING(RTRIM(LTRIM(NOMCONTRIBUYENTE)),0,80) AS NOMBRE, " & vbCrLf & _
        " SUBSTRING(RTRIM(LTRIM(RUCREPRESENTANTE)),1,LEN(RTRIM(LTRIM(RUCREPRESENTANTE))) - 2) AS RUCREPRESENTANTELEGAL, " & vbCrLf & _
        " SUBSTRING(RUCREPRESENTANTE,LEN(RTRIM(LTRIM(RUCREPRESENTANTE))),1) AS DIGITOVERIFICADORLEGAL, " & vbCrLf & _
        " SUBSTRING(RTRIM(LTRIM(NOMREPRESENTANTE)),0,80) AS NOMBREREPRESENTANTELEGAL, " & vbCrLf & _
        " ISNULL((SELECT COUNT(*) FROM CONVENTAS CV INNER JOIN TIPOCOMPROBANTE TC ON CV.CODCOMPROBANTE = TC.CODCOMPROBANTE " & vbCrLf & _
        " INNER JOIN CLIENTES CC ON CV.CODCLIENTE = CC.CODCLIENTE " & vbCrLf & _
        " WHERE CV.ANULADO = 0 AND CC.RUC <> '' AND (CV.CODCLIENTE <> @CODCLIENTEGENERAL " & ComprobantesVentas & " )" & vbCrLf & _
        " AND CV.FECCOMPROBANTE BETWEEN @FECHA1 AND @FECHA2 AND CV.CODEMPRESA = @CODEMPRESA),0) " & vbCrLf & _
        " + " & vbCrLf & _
        " ISNULL((SELECT COUNT(*) FROM DEVOLUCIONCOMPRA WHERE FECHADEVOLUCION BETWEEN @FECHA1 AND @FECHA2 AND CODEMPRESA = @CODEMPRESA),0) " & vbCrLf & _
        " AS CANTIDADREGISTROS, " & vbCrLf & _
        " LTRIM(RTRIM(STR(ISNULL((SELECT SUM((IMPORTEGRABADA+IMPORTEEXENTA)*COTIZACION1)  " & vbCrLf & _
        " FROM CONVENTAS V INNER JOIN TIPOCOMPROBANTE TC ON TC.CODCOMPROBANTE = V.CODCOMPROBANTE " & vbCrLf & _
        " WHERE ANULADO = 0 AND FECCOMPROBANTE BETWEEN @FECHA1 AND @FECHA2 AND V.CODEMPRESA = @CODEMPRESA " & ComprobantesVentas & " ),0) " & vbCrLf & _
        " + " & vbCrLf & _
        " ISNULL((SELECT SUM((TOTALDEVOLUCION)* COTIZACION1)  " & vbCrLf & _
        " FROM DEVOLUCIONCOMPRA WHERE FECHADEVOLUCION BETWEEN @FECHA1 AND @FECHA2 AND CODEMPRESA = @CODEMPRESA),0),20,0))) " & vbCrLf & _
        " AS MONTOTOTAL, " & vbCrLf & _
        " 1 AS TIPOTRANSACCION, " & vbCrLf & _
        " 1 AS TIPODOCUMENTO, " & vbCrLf & _
        " '' AS NUMVENTA, " & vbCrLf & _
        " CONVERT(VARCHAR(10),@FECHA2,103) AS FECHAVENTA, " & vbCrLf & _
        " LTRIM(RTRIM(STR(0,18,0))) AS TOTALVENTA10, " & vbCrLf & _
        " LTRIM(RTRIM(STR(0,18,0))) AS TOTALIVA10, " & vbCrLf & _
        " LTRIM(RTRIM(STR(0,18,0))) AS TOTALVENTA5, " & vbCrLf & _
        " LTRIM(RTRIM(STR(0,18,0))) AS TOTALIVA5, " & vbCrLf & _
        " LTRIM(RTRIM(STR(0,18,0))) AS IMPORTEEXENTA, " & vbCrLf & _
        " '10' AS CONDICIONVENTA " & vbCrLf & _
        " FROM EMPRESA " & vbCrLf & _
        " WHERE CODEMPRESA = @CODEMPRESA " & vbCrLf & _
        " UNION ALL " & vbCrLf & _
        " SELECT 2 AS TIPO, " & vbCrLf & _
        " RTRIM(LTRIM(CAST(YEAR(@FECHA2) AS VARCHAR(4)))) + REPLICATE('0', 2 - LEN(RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2))))) ) + RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2)))) AS PERIODO, " & vbCrLf & _
        " @TIPOREPORTE AS TIPOREPORTE, " & vbCrLf & _
        " @TIPOINFORMACION AS TIPOINFORMACION, " & vbCrLf & _
        " @CODIGOFORMULARIO  AS CODIGOFORMULARIO, " & vbCrLf & _
        " CASE V.EXPORTACION " & vbCrLf & _
        " WHEN 1 THEN '88888801' " & vbCrLf & _
        " ELSE " & vbCrLf & _
        " CASE " & vbCrLf & _
        " WHEN V.CODCLIENTE = @CODCLIENTEGENERAL THEN '44444401' " & vbCrLf & _
        " WHEN LTRIM(RTRIM(CL.RUC)) = '' THEN '44444401' " & vbCrLf & _
        " ELSE " & vbCrLf & _
        " CASE CL.CLIENTEEXENTO " & vbCrLf & _
        " WHEN 1 THEN '77777701' " & vbCrLf & _
        " ELSE SUBSTRING(RTRIM(LTRIM(CL.RUC)),1,LEN(RTRIM(LTRIM(CL.RUC))) - 1) " & vbCrLf & _
        " END " & vbCrLf & _
        " END " & vbCrLf & _
        " END AS RUC, " & vbCrLf & _
        " CASE V.EXPORTACION " & vbCrLf & _
        " WHEN 1 THEN '5' " & vbCrLf & _
        " ELSE " & vbCrLf & _
        " CASE " & vbCrLf & _
        " WHEN V.CODCLIENTE = @CODCLIENTEGENERAL THEN '7' " & vbCrLf & _
        " WHEN LTRIM(RTRIM(CL.RUC)) = '' THEN '7' " & vbCrLf & _
        " ELSE " & vbCrLf & _
        " CASE CL.CLIENTEEXENTO " & vbCrLf & _
        " WHEN 1 THEN '0' " & vbCrLf & _
        " ELSE  REPLACE(SUBSTRING(CL.RUC,LEN(RTRIM(LTRIM(CL.RUC))),1),'-','') " & vbCrLf & _
        " END " & vbCrLf & _
        " END " & vbCrLf & _
        " END AS DIGITOVERIFICADOR, " & vbCrLf & _
        " CASE V.EXPORTACION " & vbCrLf & _
        " WHEN 1 THEN 'Clientes del Exterior' " & vbCrLf & _
        " ELSE " & vbCrLf & _
        " CASE " & vbCrLf & _
        " WHEN V.CODCLIENTE = @CODCLIENTEGENERAL THEN 'Importes Consolidados' " & vbCrLf & _
        " ELSE " & vbCrLf & _
        " CASE CL.CLIENTEEXENTO " & vbCrLf & _
        " WHEN 1 THEN 'Ventas a Agentes Diplomáticos' " & vbCrLf & _
        " ELSE SUBSTRING((LTRIM(RTRIM(CL.APELLIDO)) + ' ' + LTRIM(RTRIM(CL.NOMBRE))),0,80) " & vbCrLf & _
        " END " & vbCrLf & _
        " END " & vbCrLf & _
        " END AS NOMBRE, " & vbCrLf & _
        " '' AS RUCREPRESENTANTELEGAL, " & vbCrLf & _
        " '0' AS DIGITOVERIFICADORLEGAL, " & vbCrLf & _
        " '' AS NOMBREREPRESENTANTELEGAL, " & vbCrLf & _
        " 0 AS CANTIDADREGISTROS, " & vbCrLf & _
        " LTRIM(RTRIM(STR(0,20,0))) AS MONTOTOTAL, " & vbCrLf & _
        " ISNULL(V.TIPOTRANSACCION,1) AS TIPOTRANSACCION, " & vbCrLf & _
        " CASE " & vbCrLf & _
        " WHEN   V.CODCLIENTE = @CODCLIENTEGENERAL OR CL.RUC = '' THEN 0 " & vbCrLf & _
        " ELSE case ltrim(rtrim(TC.NUMTIPOCOMPRO)) when 'NDD' then 2 else  ISNULL(V.TIPODOCUMENTO,1) " & vbCrLf & _
        " end " & vbCrLf & _
        " END AS TIPODOCUMENTO, " & vbCrLf & _
        " /*CASE " & vbCrLf & _
        " WHEN V.CODCLIENTE = @CODCLIENTEGENERAL  THEN '0'  " & vbCrLf & _
        " ELSE dbo.fnNumeroFacturaVenta(V.CODCONVENTAS) " & vbCrLf & _
        " END*/ dbo.fnNumeroFacturaVenta(V.CODCONVENTAS)  AS NUMVENTA, " & vbCrLf & _
        "  " & vbCrLf & _
        " CONVERT(VARCHAR(10),V.FECCOMPROBANTE,103) AS FECHAVENTA, " & vbCrLf & _
        " ISNULL((SELECT LTRIM(RTRIM(STR(SUM(GRAVADAINF),20,0))) FROM IVA_VENTA IV WHERE IV.CODCONVENTAS = V.CODCONVENTAS AND IV.NUMIVA = '10'),0) AS TOTALVENTA10, " & vbCrLf & _
        " ISNULL((SELECT LTRIM(RTRIM(STR(SUM(IVAINF),20,0))) FROM IVA_VENTA IV WHERE IV.CODCONVENTAS = V.CODCONVENTAS AND IV.NUMIVA = '10'),0) AS TOTALIVA10, " & vbCrLf & _
        " ISNULL((SELECT LTRIM(RTRIM(STR(SUM(GRAVADAINF),20,0))) FROM IVA_VENTA IV WHERE IV.CODCONVENTAS = V.CODCONVENTAS AND IV.NUMIVA = '5'),0) AS TOTALVENTA5, " & vbCrLf & _
        " ISNULL((SELECT LTRIM(RTRIM(STR(SUM(IVAINF),20,0))) FROM IVA_VENTA IV WHERE IV.CODCONVENTAS = V.CODCONVENTAS AND IV.NUMIVA = '5'),0) AS TOTALIVA5, " & vbCrLf & _
        " LTRIM(RTRIM(STR(ISNULL(V.IMPORTEEXENTA*V.COTIZACION1,0),18,0))) AS IMPORTEEXENTA , " & vbCrLf & _
        " ISNULL(V.MODALIDADPAGO,'10') AS CONDICIONVENTA " & vbCrLf & _
        " FROM CLIENTES CL INNER JOIN CONVENTAS V ON CL.CODCLIENTE = V.CODCLIENTE " & vbCrLf & _
        " INNER JOIN TIPOCOMPROBANTE TC ON V.CODCOMPROBANTE = TC.CODCOMPROBANTE " & vbCrLf & _
        " WHERE V.ANULADO = 0 AND V.FECCOMPROBANTE BETWEEN @FECHA1 AND @FECHA2 AND V.CODEMPRESA = @CODEMPRESA " & ComprobantesVentas & " " & vbCrLf & _
        "/* DEVOLUCIONES DE COMPRAS */" & vbCrLf & _
        " UNION ALL " & vbCrLf & _
        " SELECT 2 AS TIPO, " & vbCrLf & _
        " RTRIM(LTRIM(CAST(YEAR(@FECHA2) AS VARCHAR(4)))) + REPLICATE('0', 2 - LEN(RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2))))) ) + RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2)))) AS PERIODO, " & vbCrLf & _
        " @TIPOREPORTE AS TIPOREPORTE, " & vbCrLf & _
        " @TIPOINFORMACION AS TIPOINFORMACION, " & vbCrLf & _
        " @CODIGOFORMULARIO  AS CODIGOFORMULARIO, " & vbCrLf & _
        " SUBSTRING(RTRIM(LTRIM(CL.RUC)),1,LEN(RTRIM(LTRIM(CL.RUC))) - 1)  AS RUC, " & vbCrLf & _
        " REPLACE(SUBSTRING(CL.RUC,LEN(RTRIM(LTRIM(CL.RUC))),1),'-','')  AS DIGITOVERIFICADOR, " & vbCrLf & _
        " SUBSTRING((LTRIM(RTRIM(CL.APELLIDO)) + ' ' + LTRIM(RTRIM(CL.NOMBRE))),0,80)  AS NOMBRE, " & vbCrLf & _
        " '' AS RUCREPRESENTANTELEGAL, " & vbCrLf & _
        " '0' AS DIGITOVERIFICADORLEGAL, " & vbCrLf & _
        " '' AS NOMBREREPRESENTANTELEGAL, " & vbCrLf & _
        " 0 AS CANTIDADREGISTROS, " & vbCrLf & _
        " LTRIM(RTRIM(STR(0,18,0))) AS MONTOTOTAL, " & vbCrLf & _
        " 1 AS TIPOTRANSACCION, " & vbCrLf & _
        " 3  AS TIPODOCUMENTO, " & vbCrLf & _
        " dbo.fnNumeroFacturaDevolucionCompra(DV.CODDEVOLUCION) AS NUMVENTA, " & vbCrLf & _
        " CONVERT(VARCHAR(10),DV.FECHADEVOLUCION,103) AS FECHACOMPRA, " & vbCrLf & _
        " LTRIM(RTRIM(STR((ISNULL((SELECT SUM((DVD.COSTOBRUTO * DVD.CANTIDADDEVUELTA) - (DVD.COSTOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE * I.PORCENTAJEIVA / 100)) " & vbCrLf & _
        " FROM DEVOLUCIONCOMPRADETALLE DVD " & vbCrLf & _
        " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbCrLf & _
        " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA AND I.CODEMPRESA = @CODEMPRESA " & vbCrLf & _
        " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 10), 0) * DV.COTIZACION1),20,0)))  AS TOTALCOMPRA10, " & vbCrLf & _
        " LTRIM(RTRIM(STR((ISNULL((SELECT SUM(DVD.COSTOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE * I.PORCENTAJEIVA / 100) " & vbCrLf & _
        " FROM DEVOLUCIONCOMPRADETALLE DVD " & vbCrLf & _
        " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbCrLf & _
        " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA AND I.CODEMPRESA = @CODEMPRESA " & vbCrLf & _
        " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 10), 0) * DV.COTIZACION1),20,0))) AS TOTALIVA10, " & vbCrLf & _
        " LTRIM(RTRIM(STR((ISNULL((SELECT SUM((DVD.COSTOBRUTO * DVD.CANTIDADDEVUELTA) - (DVD.COSTOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE * I.PORCENTAJEIVA / 100)) " & vbCrLf & _
        " FROM DEVOLUCIONCOMPRADETALLE DVD " & vbCrLf & _
        " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbCrLf & _
        " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA AND I.CODEMPRESA = @CODEMPRESA " & vbCrLf & _
        " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 5), 0) * DV.COTIZACION1),20,0))) AS TOTALCOMPRA5, " & vbCrLf & _
        " LTRIM(RTRIM(STR((ISNULL((SELECT SUM(DVD.COSTOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE * I.PORCENTAJEIVA / 100) " & vbCrLf & _
        " FROM DEVOLUCIONCOMPRADETALLE DVD " & vbCrLf & _
        " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbCrLf & _
        " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA AND I.CODEMPRESA = @CODEMPRESA " & vbCrLf & _
        " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 5), 0) * DV.COTIZACION1),20,0))) AS TOTALIVA5, " & vbCrLf & _
        " LTRIM(RTRIM(STR(ISNULL(DV.TOTALEXENTA * DV.COTIZACION1,0),20,0))) AS IMPORTEEXENTA, " & vbCrLf & _
        " '10' AS CONDICIONVENTA " & vbCrLf & _
        " FROM DEVOLUCIONCOMPRA DV " & vbCrLf & _
        " INNER JOIN SUCURSAL SU ON DV.CODSUCURSAL = SU.CODSUCURSAL " & vbCrLf & _
        " INNER JOIN PROVEEDOR CL ON DV.CODPROVEEDOR = CL.CODPROVEEDOR " & vbCrLf & _
        " INNER JOIN TIPOCOMPROBANTE TC ON DV.CODCOMPROBANTE = TC.CODCOMPROBANTE " & vbCrLf & _
        " INNER JOIN MONEDA M ON DV.CODMONEDA = M.CODMONEDA " & vbCrLf & _
        " WHERE DV.FECHADEVOLUCION BETWEEN @FECHA1 AND @FECHA2 " & vbCrLf & _
        " AND DV.CODEMPRESA = @CODEMPRESA " & vbCrLf & _
        " ORDER BY TIPO  " & vbCrLf

        Try
            ' In each sale row the RUC and check digit are chosen in order: EXPORTACION = 1 first,
            ' then the general client or a blank trimmed RUC, then CLIENTEEXENTO = 1, each giving
            ' a fixed literal. Only otherwise is the client RUC split, so '1234567-8' gives RUC
            ' '1234567-' (length minus one) and digit '8' after hyphens are removed. The name
            ' follows the same order without the blank-RUC test. TIPODOCUMENTO is 0 for the
            ' general client or an empty RUC, 2 when NUMTIPOCOMPRO trims to 'NDD', and otherwise
            ' the stored value or 1.
            cmd = New SqlClient.SqlCommand
            cmd.Connection = cnn
            cmd.CommandType = CommandType.Text
            ' CommandTimeout is in seconds, so the client waits a very long time before giving up
            ' on the batch.
            cmd.CommandTimeout = 150000
            ' Return rows always carry TIPODOCUMENTO 3. For a return line with COSTOBRUTO 11000,
            ' CANTIDADDEVUELTA 1, COHEFICIENTE 1.1 and PORCENTAJEIVA 10, the tax is 11000 / 1.1 *
            ' 10 / 100 = 1000 and the base is 11000 - 1000 = 10000. Each sum is then multiplied by
            ' the return's COTIZACION1, and only detail lines whose IVA is exactly 10 or 5 feed
            ' those columns.
            cmd.CommandText = sql
            ' The dates and the minimum amount go in as text and are cast inside the batch. A
            ' Nothing argument is sent as an empty string, and text the server cannot convert to
            ' DATETIME or NUMERIC(18,5) makes the whole batch fail.
            cmd.Parameters.AddWithValue("@PFECHA1", If(Fecha1, ""))
            cmd.Parameters.AddWithValue("@PFECHA2", If(Fecha2, ""))
            cmd.Parameters.AddWithValue("@PIMPORTEMINIMO", If(importeminimo, ""))
            da = New SqlClient.SqlDataAdapter(cmd)
            ' Fill names the table's columns after the first SELECT, so the return rows'
            ' FECHACOMPRA, TOTALCOMPRA10 and TOTALCOMPRA5 values land in FECHAVENTA, TOTALVENTA10
            ' and TOTALVENTA5. ORDER BY TIPO puts the summary row first and leaves the order among
            ' TIPO 2 rows unspecified. Amounts are text from STR, rounded to whole units, and STR
            ' returns asterisks when a value needs more digits than the given width.
            da.Fill(dt)
            ' Closing here and again in Finally does no harm, since Close on an already closed
            ' SqlConnection does nothing.
            cnn.Close()
        Catch ex As Exception
            ' The full exception text is shown in a message box, then Throw passes the same
            ' exception with its stack trace to the caller, so no table is returned on failure.
            MsgBox(ex.ToString)
            Throw
        Finally
            ' This runs on success and after an exception alike, so the connection goes back
            ' through ser.Cerrar in both cases.
            cnn.Close()
            ser.Cerrar(cnn)
        End Try

        ' The summary row is present whenever EMPRESA has a row for the company, even when the
        ' range holds no sales and no returns.
        Return dt

    End Function

#Region "Libro Ventas Roble"

    ''' <summary>
    ''' Builds the form 221 sales rows from another layout of the data. The general client is the
    ''' CLIENTES row whose NUMCLIENTE is '999' for the company, and per-rate amounts are derived
    ''' from MAGICIVA amounts instead of IVA_VENTA. The result has the same leading columns as the
    ''' method above, without purchase-return rows and without a caller-supplied filter.
    ''' </summary>
    Function CargarLibroVentas221Robles(ByVal codempresa As Long, ByVal Tiporeporte As Integer, ByVal Fecha1 As String, ByVal Fecha2 As String, ByVal importeminimo As String) As DataTable

        dt = New DataTable
        dt.Rows.Clear()

        cnn = New SqlClient.SqlConnection
        ' The same connection handling as above applies: the connection comes from ser.Abrir and
        ' is handed back through ser.Cerrar.
        cnn = ser.Abrir
        ' The summary row splits the company RUC as the first method does, but
        ' RUCREPRESENTANTELEGAL is only the first 14 characters of the trimmed value, because
        ' SUBSTRING from 0 with length 15 stops at position 14. CANTIDADREGISTROS is the number of
        ' non-annulled sales in the range not made to the general client, plus 1. MONTOTOTAL sums
        ' (IMPORTEGRABADA + IMPORTEEXENTA) * COTIZACION1 over the same range, and with no sales
        ' ISNULL turns the empty result into 0.
        sql = ""

        ' The pieces are joined without line breaks, so each keeps a leading space to keep tokens
        ' apart, and a -- comment added here would silence the rest of the batch. For sale rows
        ' the RUC falls back to 'Sin Ruc' when the trimmed client RUC is empty. CLIENTEEXENTO is
        ' read through ISNULL, so a NULL counts as 0, and the general client gets TIPODOCUMENTO 0
        ' and NUMVENTA '0'.
        sql = " DECLARE @TIPOREPORTE INTEGER " & _
        " DECLARE @TIPOINFORMACION INTEGER " & _
        " DECLARE @CODIGOFORMULARIO INTEGER " & _
        " DECLARE @CODEMPRESA INTEGER " & _
        " DECLARE @FECHA1 DATETIME " & _
        " DECLARE @FECHA2 DATETIME " & _
        " DECLARE @CODCLIENTEGENERAL NUMERIC(18) " & _
        " SET @FECHA1 = CAST(@PFECHA1 AS DATETIME) " & _
        " SET @FECHA2 = CAST(@PFECHA2 AS DATETIME) " & _
        " SET @TIPOREPORTE = " & Tiporeporte & " " & _
        " SET @TIPOINFORMACION = 921 " & _
        " SET @CODIGOFORMULARIO = 221 " & _
        " SET @CODEMPRESA = " & codempresa & " " & _
        " SET @CODCLIENTEGENERAL = (SELECT ISNULL(CODCLIENTE,0) FROM CLIENTES WHERE NUMCLIENTE = '999' AND CODEMPRESA = @CODEMPRESA) " & _
        " SELECT 1 AS TIPO, " & _
        " RTRIM(LTRIM(CAST(YEAR(@FECHA2) AS VARCHAR(4)))) + REPLICATE('0', 2 - LEN(RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2))))) ) + RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2)))) AS PERIODO, " & _
        " @TIPOREPORTE AS TIPOREPORTE, " & _
        " @TIPOINFORMACION AS TIPOINFORMACION, " & _
        " @CODIGOFORMULARIO  AS CODIGOFORMULARIO, " & _
        " SUBSTRING(RTRIM(LTRIM(RUCCONTRIBUYENTE)),1,LEN(RTRIM(LTRIM(RUCCONTRIBUYENTE))) - 2)  AS RUC, " & _
        " SUBSTRING(RUCCONTRIBUYENTE,LEN(RTRIM(LTRIM(RUCCONTRIBUYENTE))),1) AS DIGITOVERIFICADOR, " & _
        " SUBSTRING(RTRIM(LTRIM(NOMCONTRIBUYENTE)),0,80) AS NOMBRE, " & _
        " SUBSTRING(RTRIM(LTRIM(RUCREPRESENTANTE)),0,15) AS RUCREPRESENTANTELEGAL, " & _
        " SUBSTRING(RUCREPRESENTANTE,LEN(RTRIM(LTRIM(RUCREPRESENTANTE))),1) AS DIGITOVERIFICADORLEGAL, " & _
        " SUBSTRING(RTRIM(LTRIM(NOMREPRESENTANTE)),0,80) AS NOMBREREPRESENTANTELEGAL, " & _
        " ISNULL((SELECT COUNT(*) FROM CONVENTAS CV " & _
        " WHERE CV.ANULADO = 0 " & _
        " AND CV.CODCLIENTE <> @CODCLIENTEGENERAL " & _
        " AND CV.FECCOMPROBANTE BETWEEN @FECHA1 AND @FECHA2),0) + 1 AS CANTIDADREGISTROS, " & _
        " ISNULL((SELECT LTRIM(RTRIM(STR(SUM((IMPORTEGRABADA+IMPORTEEXENTA)*COTIZACION1),20,0))) FROM CONVENTAS WHERE ANULADO = 0 AND FECCOMPROBANTE BETWEEN @FECHA1 AND @FECHA2),0) AS MONTOTOTAL, " & _
        " 1 AS TIPOTRANSACCION, " & _
        " 1 AS TIPODOCUMENTO, " & _
        " '' AS NUMVENTA, " & _
        " CONVERT(VARCHAR(10),@FECHA2,103) AS FECHAVENTA, " & _
        " 0 AS TOTALVENTA10, " & _
        " 0 AS TOTALIVA10, " & _
        " 0 AS TOTALVENTA5, " & _
        " 0 AS TOTALIVA5, " & _
        " 0 AS IMPORTEEXENTA, " & _
        " '10' AS CONDICIONVENTA " & _
        " FROM EMPRESA " & _
        " WHERE CODEMPRESA = @CODEMPRESA " & _
        " UNION ALL " & _
        " SELECT 2 AS TIPO, " & _
        " RTRIM(LTRIM(CAST(YEAR(@FECHA2) AS VARCHAR(4)))) + REPLICATE('0', 2 - LEN(RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2))))) ) + RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2)))) AS PERIODO, " & _
        " @TIPOREPORTE AS TIPOREPORTE, " & _
        " @TIPOINFORMACION AS TIPOINFORMACION, " & _
        " @CODIGOFORMULARIO  AS CODIGOFORMULARIO, " & _
        " CASE V.EXPORTACION " & _
        " WHEN 1 THEN '88888801' " & _
        " ELSE " & _
        " CASE " & _
        " WHEN V.CODCLIENTE = @CODCLIENTEGENERAL THEN '44444401' " & _
        " ELSE " & _
        " CASE ISNULL(CL.CLIENTEEXENTO,0) " & _
        " WHEN 1 THEN '77777701' " & _
        " ELSE " & _
        " CASE " & _
        " WHEN LEN(LTRIM(RTRIM(CL.RUC))) > 0 THEN SUBSTRING(RTRIM(LTRIM(CL.RUC)),1,LEN(RTRIM(LTRIM(CL.RUC))) - 1) " & _
        " ELSE 'Sin Ruc' " & _
        " END " & _
        " END " & _
        " END " & _
        " END AS RUC, " & _
        " CASE V.EXPORTACION " & _
        " WHEN 1 THEN '5' " & _
        " ELSE " & _
        " CASE " & _
        " WHEN V.CODCLIENTE = @CODCLIENTEGENERAL THEN '7' " & _
        " ELSE " & _
        " CASE ISNULL(CL.CLIENTEEXENTO ,0) " & _
        " WHEN 1 THEN '0' " & _
        " ELSE " & _
        " REPLACE(SUBSTRING(CL.RUC,LEN(RTRIM(LTRIM(CL.RUC))),1),'-','') " & _
        " END " & _
        " END " & _
        " END AS DIGITOVERIFICADOR, " & _
        " CASE V.EXPORTACION " & _
        " WHEN 1 THEN 'Clientes del Exterior' " & _
        " ELSE " & _
        " CASE " & _
        " WHEN V.CODCLIENTE = @CODCLIENTEGENERAL THEN 'Importes Consolidados' " & _
        " ELSE " & _
        " CASE ISNULL(CL.CLIENTEEXENTO ,0) " & _
        " WHEN 1 THEN 'Ventas a Agentes Diplomáticos' " & _
        " ELSE SUBSTRING((LTRIM(RTRIM(CL.APELLIDO)) + ' ' + LTRIM(RTRIM(CL.NOMBRE))),0,80) " & _
        " END " & _
        " END " & _
        " END AS NOMBRE, " & _
        " '' AS RUCREPRESENTANTELEGAL, " & _
        " '0' AS DIGITOVERIFICADORLEGAL, " & _
        " '' AS NOMBREREPRESENTANTELEGAL, " & _
        " 0 AS CANTIDADREGISTROS, " & _
        " LTRIM(RTRIM(STR(0,20,0))) AS MONTOTOTAL, " & _
        " ISNULL(V.TIPOTRANSACCION,1) AS TIPOTRANSACCION, " & _
        " CASE " & _
        " WHEN V.CODCLIENTE = @CODCLIENTEGENERAL " & _
        " THEN 0 " & _
        " ELSE ISNULL(V.TIPODOCUMENTO,1) " & _
        " END AS TIPODOCUMENTO, " & _
        " CASE " & _
        " WHEN V.CODCLIENTE = @CODCLIENTEGENERAL  THEN '0' " & _
        " ELSE dbo.fnNumeroFacturaVenta(V.CODCONVENTAS) " & _
        " END AS NUMVENTA, " & _
        " CONVERT(VARCHAR(10),V.FECCOMPROBANTE,103) AS FECHAVENTA, " & _
        " ISNULL((SELECT LTRIM(RTRIM(STR(SUM((M.IMPORTE/1.1)*VV.COTIZACION1),20,0))) FROM MAGICIVA M, CONVENTAS VV " & _
        " WHERE M.CODCONVENTAS = VV.CODCONVENTAS AND VV.CODCONVENTAS = V.CODCONVENTAS " & _
        " AND M.CODIVA IN(SELECT CODIVA FROM IVA WHERE NUMIVA = '10' AND CODEMPRESA = @CODEMPRESA)),0) AS TOTALVENTA10, " & _
        " ISNULL((SELECT LTRIM(RTRIM(STR(SUM((((M.IMPORTE/1.1)*10)/100)*VV.COTIZACION1),20,0))) FROM MAGICIVA M, CONVENTAS VV " & _
        " WHERE M.CODCONVENTAS = VV.CODCONVENTAS AND VV.CODCONVENTAS = V.CODCONVENTAS " & _
        " AND M.CODIVA IN(SELECT CODIVA FROM IVA WHERE NUMIVA = '10' AND CODEMPRESA = @CODEMPRESA)),0) AS TOTALIVA10, " & _
        " ISNULL((SELECT LTRIM(RTRIM(STR(SUM((IMPORTE/1.05)*VV.COTIZACION1),20,0))) FROM MAGICIVA M, CONVENTAS VV " & _
        " WHERE M.CODCONVENTAS = VV.CODCONVENTAS " & _
        " AND VV.CODCONVENTAS = V.CODCONVENTAS " & _
        " AND M.CODIVA IN(SELECT CODIVA FROM IVA WHERE NUMIVA = '5' AND CODEMPRESA = @CODEMPRESA)),0) AS TOTALVENTA5, " & _
        " ISNULL((SELECT LTRIM(RTRIM(STR(SUM((((IMPORTE/1.05)*5)/100)*VV.COTIZACION1),18,0))) FROM MAGICIVA M, CONVENTAS VV " & _
        " WHERE M.CODCONVENTAS = VV.CODCONVENTAS " & _
        " AND VV.CODCONVENTAS = V.CODCONVENTAS " & _
        " AND M.CODIVA IN(SELECT CODIVA FROM IVA WHERE NUMIVA = '5' AND CODEMPRESA = @CODEMPRESA)),0) AS TOTALIVA5, " & _
        " LTRIM(RTRIM(STR(ISNULL(V.IMPORTEEXENTA*V.COTIZACION1,0),18,0))) AS IMPORTEEXENTA , " & _
        " ISNULL(V.MODALIDADPAGO,'10') AS CONDICIONVENTA " & _
        " FROM CLIENTES CL INNER JOIN CONVENTAS V ON CL.CODCLIENTE = V.CODCLIENTE " & _
        " WHERE V.ANULADO = 0 AND V.FECCOMPROBANTE BETWEEN @FECHA1 AND @FECHA2 " & _
        " ORDER BY TIPO "

        Try
            cmd = New SqlClient.SqlCommand
            cmd.Connection = cnn
            cmd.CommandType = CommandType.Text
            cmd.CommandTimeout = 150000
            ' Per-rate amounts treat MAGICIVA.IMPORTE as tax-included. A 10 % line of 11000 gives
            ' base 11000 / 1.1 = 10000 and tax 10000 * 10 / 100 = 1000, and a 5 % line of 10500
            ' gives base 10000 and tax 500, each multiplied by the sale's COTIZACION1. Rate rows
            ' are picked through IVA codes whose NUMIVA is '10' or '5' for the company.
            cmd.CommandText = sql
            ' Only the two dates are sent, because the batch declares no minimum-amount parameter.
            ' Both strings must cast to DATETIME on the server, and Nothing is sent as an empty
            ' string.
            cmd.Parameters.AddWithValue("@PFECHA1", If(Fecha1, ""))
            cmd.Parameters.AddWithValue("@PFECHA2", If(Fecha2, ""))
            da = New SqlClient.SqlDataAdapter(cmd)
            ' As above, columns take the first SELECT's aliases, and ORDER BY TIPO only guarantees
            ' that the summary row comes first.
            da.Fill(dt)
            cnn.Close()

        Catch ex As Exception
            ' Shows the error and rethrows it unchanged, so callers get the exception instead of a
            ' table.
            MsgBox(ex.ToString)
            Throw
        Finally
            ' Runs even after an exception, returning the connection through ser.Cerrar.
            cnn.Close()
            ser.Cerrar(cnn)
        End Try

        Return dt
    End Function

#End Region

End Class
