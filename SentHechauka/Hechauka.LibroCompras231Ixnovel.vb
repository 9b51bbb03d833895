Partial Public Class Hechauka


#Region "Inicializar Varaibles e Instancias"

#End Region

#Region "Generar Archivo TXT - Formulario 231"


    ''' <summary>
    ''' Builds the rows for form 231 of the given company and period. Fecha1 and Fecha2 are day
    ''' strings that SQL Server must be able to cast to DATETIME once a time is appended. The period
    ''' code comes from Fecha2 only. codempresa and Tiporeporte are written into the SQL text as
    ''' numbers.
    ''' </summary>
    Public Function CargarLibroCompras231Ixnovel(ByVal codempresa As Int64, _
                                           ByVal Tiporeporte As Int32, _
                                           ByVal Fecha1 As String, ByVal Fecha2 As String) As DataTable


        ' dt is a class field, and a new table on each call keeps rows from an earlier call out of
        ' the result.
        dt = New DataTable
        dt.Rows.Clear()
        cnn = New SqlClient.SqlConnection
        ' The batch runs on the connection ser.Abrir returns, which the Finally block hands to
        ' ser.Cerrar. cnn, sql, cmd and da are class members like dt, so two overlapping calls on
        ' one instance would share them.
        cnn = ser.Abrir()
        sql = ""

        ' Four SELECTs joined by UNION ALL and sorted by TIPO make the result: a TIPO 1 row from
        ' EMPRESA whose count and amount are zero, then TIPO 2 rows for retentions, for purchases
        ' with a CODCOMPRA and for purchases without one. The header RUC drops its last two
        ' characters, while the detail RUCs drop one. TIPOOPERACION is 0 in the header and 1 for
        ' retentions; for purchases it is 3 when the supplier's RETENCION is not 0, otherwise
        ' C.TIPOOPERACION, or 2 when that is null. The fixed codes 931 and 231 fill
        ' TIPOINFORMACION and CODIGOFORMULARIO.
        sql = _
             " DECLARE @TIPOREPORTE INTEGER " & _
             " DECLARE @TIPOINFORMACION INTEGER " & _
             " DECLARE @CODIGOFORMULARIO INTEGER " & _
             " DECLARE @CODEMPRESA INTEGER " & _
             " DECLARE @FECHA1 DATETIME " & _
             " DECLARE @FECHA2 DATETIME " & _
             " SET @FECHA1 = CAST(@PFECHA1 + ' 00:00:00.000' AS DATETIME) " & _
             " SET @FECHA2 = CAST(@PFECHA2 + ' 23:59:59.000' AS DATETIME) " & _
             " SET @TIPOREPORTE = " & Tiporeporte & " " & _
             " SET @TIPOINFORMACION = 931 " & _
             " SET @CODIGOFORMULARIO = 231 " & _
             " SET @CODEMPRESA = " & codempresa & " " & _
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
             " 0 AS CANTIDADREGISTROS, " & _
             " LTRIM(RTRIM(STR(0,18,0))) AS MONTOTOTAL, " & _
             " 0 AS TIPOOPERACION, " & _
             " CONVERT(VARCHAR(10),@FECHA2,103) AS FECHACOMPRA, " & _
             " '' AS NUMCOMPRA, " & _
             " '' AS NUMRETEN, " & _
             " '' AS FECHARETEN, " & _
             " 0 AS BASERENTA, " & _
             " 0 AS BASEIVA, " & _
             " 0 AS VALORRENTA, " & _
             " 0 AS VALORIVA " & _
             " FROM EMPRESA " & _
             " WHERE CODEMPRESA = @CODEMPRESA " & _
             " UNION ALL " & _
             " SELECT 2 AS TIPO, " & _
             " RTRIM(LTRIM(CAST(YEAR(@FECHA2) AS VARCHAR(4)))) + REPLICATE('0', 2 - LEN(RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2))))) ) + RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2)))) AS PERIODO, " & _
             " @TIPOREPORTE AS TIPOREPORTE, " & _
             " @TIPOINFORMACION AS TIPOINFORMACION, " & _
             " @CODIGOFORMULARIO  AS CODIGOFORMULARIO, " & _
             " SUBSTRING(RTRIM(LTRIM(PR.RUC)),1,LEN(RTRIM(LTRIM(PR.RUC))) - 1) AS RUC, " & _
             " REPLACE(SUBSTRING(PR.RUC,LEN(RTRIM(LTRIM(PR.RUC))),1),'-','')  AS DIGITOVERIFICADOR, " & _
             " SUBSTRING((LTRIM(RTRIM(PR.APELLIDO)) + ' ' + LTRIM(RTRIM(PR.NOMBRE))),0,80) AS NOMBRE, " & _
             " '' AS RUCREPRESENTANTELEGAL, " & _
             " '0' AS DIGITOVERIFICADORLEGAL, " & _
             " '' AS NOMBREREPRESENTANTELEGAL, " & _
             " 0 AS CANTIDADREGISTROS, " & _
             " LTRIM(RTRIM(STR(0,18,0))) AS MONTOTOTAL, " & _
             " 1 AS TIPOOPERACION, " & _
             " ISNULL((SELECT CONVERT(VARCHAR(10),MAX(C.FECHACOMPRA) ,103) " & _
             " FROM COMPRAS C " & _
             " WHERE C.CODCOMPRA IN(SELECT MAX(C.CODCOMPRA) " & _
             " FROM COMPRAS C, PAGORETENFACTURA PRF " & _
             " WHERE C.CODCOMPRA = PRF.CODCOMPRA " & _
             " AND PRF.CODRETEN = R.CODRETEN)),'') AS FECHACOMPRA, " & _
             " dbo.fnNumeroFacturaCompraReten(R.CODRETEN) AS NUMRETENCION, " & _
             " dbo.fnNumeroRetencion(R.CODRETEN) AS NUMRETENCION, " & _
             " CONVERT(VARCHAR(10),R.FECHA,103) AS FECHARETEN, " & _
             " CASE  " & _
             " WHEN ISNULL(R.VALORRENTA,0) > 0 THEN CAST(LTRIM(RTRIM(STR(ISNULL(R.MONTORENTA,0),20,0))) AS BIGINT) " & _
             " ELSE 0 " & _
             " END AS BASERENTA, " & _
             " CASE " & _
             " WHEN ISNULL(R.VALORIVA,0) > 0 THEN CAST(LTRIM(RTRIM(STR(ISNULL(R.BASE,0),20,0))) AS BIGINT) " & _
             " ELSE 0 " & _
             " END AS BASEIVA, " & _
             " CAST(LTRIM(RTRIM(STR((ISNULL(R.VALORRENTA,0) + ISNULL(R.VALORRENTA2,0)),20,0))) AS BIGINT) " & _
             " AS  VALORRENTA, " & _
             " CAST(LTRIM(RTRIM(STR(ISNULL(R.IMPORTE,0),20,0))) AS BIGINT) AS  VALORIVA " & _
             " FROM PROVEEDOR PR INNER JOIN PAGORETENCION R ON PR.CODPROVEEDOR = R.CODPROVEEDOR " & _
             " WHERE ISNULL(R.ESTADO,0) = 0 AND R.FECHA BETWEEN @FECHA1 AND @FECHA2 " & _
             " AND (SELECT COUNT(RF.CODRETEN) FROM PAGORETENFACTURA RF WHERE " & _
             " RF.CODRETEN = R.CODRETEN) <> 0 " & _
             " UNION ALL " & _
             " SELECT 2 AS TIPO, " & _
             " RTRIM(LTRIM(CAST(YEAR(@FECHA2) AS VARCHAR(4)))) + REPLICATE('0', 2 - LEN(RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2))))) ) + RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2)))) AS PERIODO, " & _
             " @TIPOREPORTE AS TIPOREPORTE, " & _
             " @TIPOINFORMACION AS TIPOINFORMACION, " & _
             " @CODIGOFORMULARIO  AS CODIGOFORMULARIO, " & _
             " CASE C.TIPODOCUMENTO " & _
             " WHEN 4 THEN '99999901' " & _
             " ELSE SUBSTRING(RTRIM(LTRIM(PR.RUC)),1,LEN(RTRIM(LTRIM(PR.RUC))) - 1) " & _
             " END AS RUC, " & _
             " CASE C.TIPODOCUMENTO " & _
             " WHEN 4 THEN '0' " & _
             " ELSE REPLACE(SUBSTRING(PR.RUC,LEN(RTRIM(LTRIM(PR.RUC))),1),'-','') " & _
             " END AS DIGITOVERIFICADOR, " & _
             " CASE C.TIPODOCUMENTO " & _
             " WHEN 4 THEN 'Proveedores del Exterior' " & _
             " ELSE SUBSTRING((LTRIM(RTRIM(PR.APELLIDO)) + ' ' + LTRIM(RTRIM(PR.NOMBRE))),0,80) " & _
             " END AS NOMBRE, " & _
             " '' AS RUCREPRESENTANTELEGAL, " & _
             " '0' AS DIGITOVERIFICADORLEGAL, " & _
             " '' AS NOMBREREPRESENTANTELEGAL, " & _
             " 0 AS CANTIDADREGISTROS, " & _
             " LTRIM(RTRIM(STR(0,18,0))) AS MONTOTOTAL, " & _
             " CASE PR.RETENCION " & _
             " WHEN 0 THEN ISNULL(C.TIPOOPERACION,2) " & _
             " ELSE 3 " & _
             " END AS TIPOOPERACION, " & _
             " ISNULL((SELECT CONVERT(VARCHAR(10),MAX(CC.FECHACOMPRA),103) FROM COMPRAS CC WHERE CC.CODCOMPRA = C.CODCOMPRA),'') AS FECHACOMPRA, " & _
             " dbo.fnNumeroFacturaCompra(C.CODCOMPRA) AS NUMCOMPRA, " & _
             " '0' AS NUMRETENCION, " & _
             " '' AS FECHARETEN, " & _
             " 0 AS BASERENTA, " & _
             " 0 AS BASEIVA, " & _
             " 0 AS  VALORRENTA, " & _
             " 0 AS  VALORIVA " & _
             " FROM PROVEEDOR PR INNER JOIN CONCOMPRAS C ON PR.CODPROVEEDOR = C.CODPROVEEDOR " & _
             " WHERE C.CODCOMPRA IS NOT NULL AND (ISNULL(C.TIPOOPERACION,0) = 2 OR ISNULL(C.TIPOOPERACION,0) = 3) " & _
             " AND C.CODCOMPRA NOT IN(SELECT CODCOMPRA FROM PAGORETENFACTURA) " & _
             " AND C.FECCOMPROBANTE BETWEEN @FECHA1 AND @FECHA2 " & _
             " UNION ALL " & _
             " SELECT 2 AS TIPO, " & _
             " RTRIM(LTRIM(CAST(YEAR(@FECHA2) AS VARCHAR(4)))) + REPLICATE('0', 2 - LEN(RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2))))) ) + RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2)))) AS PERIODO, " & _
             " @TIPOREPORTE AS TIPOREPORTE, " & _
             " @TIPOINFORMACION AS TIPOINFORMACION, " & _
             " @CODIGOFORMULARIO  AS CODIGOFORMULARIO, " & _
             " CASE C.TIPODOCUMENTO " & _
             " WHEN 4 THEN '99999901' " & _
             " ELSE SUBSTRING(RTRIM(LTRIM(PR.RUC)),1,LEN(RTRIM(LTRIM(PR.RUC))) - 1) " & _
             " END AS RUC, " & _
             " CASE C.TIPODOCUMENTO " & _
             " WHEN 4 THEN '0' " & _
             " ELSE REPLACE(SUBSTRING(PR.RUC,LEN(RTRIM(LTRIM(PR.RUC))),1),'-','') " & _
             " END AS DIGITOVERIFICADOR, " & _
             " CASE C.TIPODOCUMENTO " & _
             " WHEN 4 THEN 'Proveedores del Exterior' " & _
             " ELSE SUBSTRING((LTRIM(RTRIM(PR.APELLIDO)) + ' ' + LTRIM(RTRIM(PR.NOMBRE))),0,80) " & _
             " END AS NOMBRE, " & _
             " '' AS RUCREPRESENTANTELEGAL, " & _
             " '0' AS DIGITOVERIFICADORLEGAL, " & _
             " '' AS NOMBREREPRESENTANTELEGAL, " & _
             " 0 AS CANTIDADREGISTROS, " & _
             " LTRIM(RTRIM(STR(0,18,0))) AS MONTOTOTAL, " & _
             " CASE PR.RETENCION " & _
             " WHEN 0 THEN ISNULL(C.TIPOOPERACION,2) " & _
             " ELSE 3 " & _
             " END AS TIPOOPERACION, " & _
             " CONVERT(VARCHAR(10),C.FECCOMPROBANTE,103) AS FECHACOMPRA, " & _
             " dbo.fnNumeroFactura(C.CODCONCOMPRA) AS NUMCOMPRA, " & _
             " '0' AS NUMRETENCION, " & _
             " '' AS FECHARETEN, " & _
             " 0 AS BASERENTA, " & _
             " 0 AS BASEIVA, " & _
             " 0 AS  VALORRENTA, " & _
             " 0 AS  VALORIVA " & _
             " FROM PROVEEDOR PR INNER JOIN CONCOMPRAS C ON PR.CODPROVEEDOR = C.CODPROVEEDOR " & _
             " WHERE C.CODCOMPRA IS NULL AND (ISNULL(C.TIPOOPERACION,0) = 2 OR ISNULL(C.TIPOOPERACION,0) = 3) " & _
             " AND NOT EXISTS(SELECT 1 FROM PAGORETENFACTURA PRF WHERE PRF.CODCOMPRA = C.CODCOMPRA) " & _
             " AND C.FECCOMPROBANTE BETWEEN @FECHA1 AND @FECHA2 " & _
             " ORDER BY TIPO "

        ' A retention row comes only from a PAGORETENCION row with ESTADO 0 or null, dated in the
        ' range and linked to at least one PAGORETENFACTURA row. Its FECHACOMPRA is the date, as
        ' dd/mm/yyyy, of the linked COMPRAS row with the highest CODCOMPRA, or '' if there is
        ' none. BASERENTA is MONTORENTA only when VALORRENTA is above 0, BASEIVA is BASE only when
        ' VALORIVA is above 0, and VALORRENTA adds VALORRENTA2. STR(..., 20, 0) rounds before the
        ' BIGINT cast, so 1500.6 becomes 1501.
        Try
            cmd = New SqlClient.SqlCommand
            cmd.Connection = cnn
            cmd.CommandType = CommandType.Text
            ' CommandTimeout is in seconds, so 150000 allows about 41 hours.
            cmd.CommandTimeout = 150000
            ' A UNION ALL takes its column names from the first SELECT and matches the later parts
            ' by position, so in the retention part the first NUMRETENCION fills NUMCOMPRA and the
            ' second fills NUMRETEN.
            cmd.CommandText = sql
            ' Dates are sent as strings, and the server widens them to cover the whole of the
            ' first and last day. A null argument is replaced by an empty string so the parameter
            ' is always added with a value.
            cmd.Parameters.AddWithValue("@PFECHA1", If(Fecha1, String.Empty))
            cmd.Parameters.AddWithValue("@PFECHA2", If(Fecha2, String.Empty))
            da = New SqlClient.SqlDataAdapter(cmd)
            ' Purchase rows need TIPOOPERACION 2 or 3 and FECCOMPROBANTE in the range. With a
            ' CODCOMPRA, a purchase already listed in PAGORETENFACTURA is left out and its date
            ' comes from COMPRAS. Without one, C.CODCOMPRA is NULL, so the NOT EXISTS test finds
            ' no match and keeps every such row, dated by FECCOMPROBANTE. TIPODOCUMENTO 4 gives
            ' the fixed RUC '99999901', digit '0' and name 'Proveedores del Exterior'.
            da.Fill(dt)
            ' SqlConnection.Close may be called again on a closed connection, so the second close
            ' in Finally raises no error.
            cnn.Close()
        Catch ex As Exception
            ' Errors are shown to the user and then passed on to the caller, so a failure is not
            ' returned as an empty or partly filled table.
            MsgBox(ex.ToString)
            ' Throw with no argument keeps the original exception and its stack trace.
            Throw
        Finally
            cnn.Close()
            ' This runs on success and on error, so the connection always goes back through
            ' ser.Cerrar.
            ser.Cerrar(cnn)
        End Try

        ' The table holds the columns of the first SELECT, from TIPO and PERIODO through VALORIVA.
        ' PERIODO is the year of Fecha2 followed by its month padded to two digits, so month 7
        ' ends in '07'.
        Return dt

    End Function

#End Region

End Class
