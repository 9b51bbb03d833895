Imports System.Data.SqlClient
Imports System
Imports System.Globalization.CultureInfo

Partial Public Class Hechauka

#Region "Libro Compras 231"

    ''' <summary>
    ''' Returns purchase-ledger rows for one company and date range. A TIPO 1 header row comes from
    ''' EMPRESA, followed by TIPO 2 rows for withholdings and for purchases. Fecha1 and Fecha2 are
    ''' date strings that SQL Server reads under the session's date format.
    ''' </summary>
    Public Function CargarLibroCompras231Molinos(ByVal codempresa As Long, ByVal Tiporeporte As Integer, ByVal Fecha1 As String, ByVal Fecha2 As String) As DataTable
        ' dt, cnn, cmd, da and sql are fields of the class, not locals. Each call overwrites them,
        ' so two calls on one Hechauka instance must not run at the same time. A new DataTable is
        ' made for each call, so a table returned by an earlier call keeps its rows when this one
        ' is filled.
        dt = New DataTable
        dt.Rows.Clear()
        cnn = New SqlClient.SqlConnection
        ' The connection comes from ser.Abrir and goes back through ser.Cerrar in Finally, so
        ' those two calls must stay paired. ser.Abrir runs before the Try, so an exception from it
        ' skips the message box and the Finally and goes straight to the caller.
        cnn = ser.Abrir
        ' Tiporeporte and codempresa are written into the batch text as digits, while the two
        ' dates travel as parameters. @CODEMPRESA is declared INTEGER, so a codempresa outside the
        ' Int32 range makes the SET fail with an arithmetic overflow. PERIODO is the year of
        ' @FECHA2 followed by its month padded to two digits. For month 3, REPLICATE('0', 2 -
        ' LEN('3')) adds one '0' and gives YYYY03, while month 11 adds none. SUBSTRING(x, 0, 80)
        ' starts before the first character, so it keeps at most 79 characters of each name.
        sql = ""
        ' UNION ALL takes column names and types from its first branch, the header SELECT. The
        ' retention number column is therefore NUMRETEN, even though later branches alias it
        ' NUMRETENCION. Every branch must keep the same column count and order.
        sql = " DECLARE @TIPOREPORTE INTEGER " & vbCrLf & _
              " DECLARE @TIPOINFORMACION INTEGER " & vbCrLf & _
              " DECLARE @CODIGOFORMULARIO INTEGER " & vbCrLf & _
              " DECLARE @CODEMPRESA INTEGER " & vbCrLf & _
              " DECLARE @FECHA1 DATETIME " & vbCrLf & _
              " DECLARE @FECHA2 DATETIME " & vbCrLf & _
              " SET @FECHA1 = CAST(@PFECHA1 + ' 00:00:00.000' AS DATETIME) " & vbCrLf & _
              " SET @FECHA2 = CAST(@PFECHA2 + ' 23:59:59.000' AS DATETIME) " & vbCrLf & _
              " SET @TIPOREPORTE = " & Tiporeporte & " " & vbCrLf & _
              " SET @TIPOINFORMACION = 931 " & vbCrLf & _
              " SET @CODIGOFORMULARIO = 231 " & vbCrLf & _
              " SET @CODEMPRESA = " & codempresa & " " & vbCrLf & _
              " SELECT 1 AS TIPO, " & vbCrLf & _
              " RTRIM(LTRIM(CAST(YEAR(@FECHA2) AS VARCHAR(4)))) + REPLICATE('0', 2 - LEN(RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2))))) ) + RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2)))) AS PERIODO, " & vbCrLf & _
              " @TIPOREPORTE AS TIPOREPORTE, " & vbCrLf & _
              " @TIPOINFORMACION AS TIPOINFORMACION, " & vbCrLf & _
              " @CODIGOFORMULARIO  AS CODIGOFORMULARIO, " & vbCrLf & _
              " SUBSTRING(RTRIM(LTRIM(RUCCONTRIBUYENTE)),1,LEN(RTRIM(LTRIM(RUCCONTRIBUYENTE))) - 2)  AS RUC, " & vbCrLf & _
              " SUBSTRING(RUCCONTRIBUYENTE,LEN(RTRIM(LTRIM(RUCCONTRIBUYENTE))),1) AS DIGITOVERIFICADOR, " & vbCrLf & _
              " SUBSTRING(RTRIM(LTRIM(NOMCONTRIBUYENTE)),0,80) AS NOMBRE, " & vbCrLf & _
              " SUBSTRING(RTRIM(LTRIM(RUCREPRESENTANTE)),1,LEN(RTRIM(LTRIM(RUCREPRESENTANTE))) - 2)  AS RUCREPRESENTANTELEGAL, " & vbCrLf & _
              " SUBSTRING(RUCREPRESENTANTE,LEN(RTRIM(LTRIM(RUCREPRESENTANTE))),1) AS DIGITOVERIFICADORLEGAL, " & vbCrLf & _
              " SUBSTRING(RTRIM(LTRIM(NOMREPRESENTANTE)),0,80) AS NOMBREREPRESENTANTELEGAL, " & vbCrLf & _
              " 0 AS CANTIDADREGISTROS, " & vbCrLf & _
              " LTRIM(RTRIM(STR(0,18,0))) AS MONTOTOTAL, " & vbCrLf & _
              " 0 AS TIPOOPERACION, " & vbCrLf & _
              " CONVERT(VARCHAR(10),@FECHA2,103) AS FECHACOMPRA, " & vbCrLf & _
              " '' AS NUMCOMPRA, " & vbCrLf & _
              " '' AS NUMRETEN, " & vbCrLf & _
              " '' AS FECHARETEN, " & vbCrLf & _
              "  LTRIM(RTRIM(STR(0,18,0))) AS BASERENTA, " & vbCrLf & _
              "  LTRIM(RTRIM(STR(0,18,0))) AS BASEIVA, " & vbCrLf & _
              "  LTRIM(RTRIM(STR(0,18,0))) AS VALORRENTA, " & vbCrLf & _
              "  LTRIM(RTRIM(STR(0,18,0))) AS VALORIVA " & vbCrLf & _
              " ,'' AS NROTIMBRADO " & _
              " FROM EMPRESA " & vbCrLf & _
              " WHERE CODEMPRESA = @CODEMPRESA " & vbCrLf & _
              " UNION ALL " & vbCrLf & _
              " SELECT 2 AS TIPO, " & vbCrLf & _
              " RTRIM(LTRIM(CAST(YEAR(@FECHA2) AS VARCHAR(4)))) + REPLICATE('0', 2 - LEN(RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2))))) ) + RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2)))) AS PERIODO, " & vbCrLf & _
              " @TIPOREPORTE AS TIPOREPORTE, " & vbCrLf & _
              " @TIPOINFORMACION AS TIPOINFORMACION, " & vbCrLf & _
              " @CODIGOFORMULARIO  AS CODIGOFORMULARIO, " & vbCrLf & _
              " SUBSTRING(RTRIM(LTRIM(PR.RUC)),1,LEN(RTRIM(LTRIM(PR.RUC))) - 1) AS RUC, " & vbCrLf & _
              " REPLACE(SUBSTRING(PR.RUC,LEN(RTRIM(LTRIM(PR.RUC))),1),'-','')  AS DIGITOVERIFICADOR, " & vbCrLf & _
              " SUBSTRING((LTRIM(RTRIM(PR.APELLIDO)) + ' ' + LTRIM(RTRIM(PR.NOMBRE))),0,80) AS NOMBRE, " & vbCrLf & _
              " '' AS RUCREPRESENTANTELEGAL, " & vbCrLf & _
              " '0' AS DIGITOVERIFICADORLEGAL, " & vbCrLf & _
              " '' AS NOMBREREPRESENTANTELEGAL, " & vbCrLf & _
              " 0 AS CANTIDADREGISTROS, " & vbCrLf & _
              " LTRIM(RTRIM(STR(0,18,0))) AS MONTOTOTAL, " & vbCrLf & _
              " 1 AS TIPOOPERACION, " & vbCrLf & _
              " ISNULL((SELECT CONVERT(VARCHAR(10),MAX(C.FECHACOMPRA) ,103) " & vbCrLf & _
              " FROM COMPRAS C " & vbCrLf & _
              " WHERE C.CODCOMPRA IN(SELECT MAX(C.CODCOMPRA) " & vbCrLf & _
              " FROM COMPRAS C, PAGORETENFACTURA PRF " & vbCrLf & _
              " WHERE C.CODCOMPRA = PRF.CODCOMPRA " & vbCrLf & _
              " AND PRF.CODRETEN = R.CODRETEN)),'') AS FECHACOMPRA, " & vbCrLf & _
              " dbo.fnNumeroFacturaCompraReten(R.CODRETEN) AS NUMCOMPRA, " & vbCrLf & _
              " dbo.fnNumeroRetencion(R.CODRETEN) AS NUMRETENCION, " & vbCrLf & _
              " CONVERT(VARCHAR(10),R.FECHA,103) AS FECHARETEN, " & vbCrLf & _
              " CASE " & vbCrLf & _
              " WHEN ISNULL(R.VALORRENTA,0) > 0 THEN LTRIM(RTRIM(STR(ISNULL(ROUND(R.MONTORENTA * R.COTIZACION1,0),0),20,0))) " & vbCrLf & _
              " ELSE LTRIM(RTRIM(STR(0,18,0))) " & vbCrLf & _
              " END AS BASERENTA, " & vbCrLf & _
              " CASE " & vbCrLf & _
              " WHEN ISNULL(R.VALORIVA,0) > 0 THEN LTRIM(RTRIM(STR(ISNULL(ROUND(R.BASE * R.COTIZACION1,0),0),21,0))) " & vbCrLf & _
              " ELSE LTRIM(RTRIM(STR(0,18,0))) " & vbCrLf & _
              " END AS BASEIVA, " & vbCrLf & _
              " LTRIM(RTRIM(STR((ISNULL(ROUND(R.VALORRENTA * R.COTIZACION1,0),0) + ISNULL(ROUND(R.VALORRENTA2 * R.COTIZACION1,0),0)),20,0)))  AS  VALORRENTA, " & vbCrLf & _
              " LTRIM(RTRIM(STR(ISNULL(ROUND(R.MONTOIVA * R.COTIZACION1,0),0),20,0))) AS  VALORIVA " & vbCrLf & _
              ", ISNULL(R.NROTIMBRADO,'') AS NROTIMBRADO " & _
              " FROM PROVEEDOR PR INNER JOIN PAGORETENCION R ON PR.CODPROVEEDOR = R.CODPROVEEDOR " & vbCrLf & _
              " WHERE ISNULL(R.ESTADO,0) = 0 AND R.FECHA BETWEEN @FECHA1 AND @FECHA2 " & vbCrLf & _
              " AND (SELECT COUNT(RF.CODRETEN) FROM PAGORETENFACTURA RF WHERE  RF.CODRETEN = R.CODRETEN) <> 0 " & vbCrLf & _
              " UNION ALL " & vbCrLf & _
              " SELECT 2 AS TIPO, " & vbCrLf & _
              " RTRIM(LTRIM(CAST(YEAR(@FECHA2) AS VARCHAR(4)))) + REPLICATE('0', 2 - LEN(RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2))))) ) + RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2)))) AS PERIODO, " & vbCrLf & _
              " @TIPOREPORTE AS TIPOREPORTE, " & vbCrLf & _
              " @TIPOINFORMACION AS TIPOINFORMACION, " & vbCrLf & _
              " @CODIGOFORMULARIO  AS CODIGOFORMULARIO, " & vbCrLf & _
              " CASE C.TIPODOCUMENTO " & vbCrLf & _
              " WHEN 4 THEN '99999901' " & vbCrLf & _
              " ELSE SUBSTRING(RTRIM(LTRIM(PR.RUC)),1,LEN(RTRIM(LTRIM(PR.RUC))) - 1) " & vbCrLf & _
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
              " CASE PR.EXENTO " & vbCrLf & _
              " WHEN 0 THEN ISNULL(C.TIPOOPERACION,2) " & vbCrLf & _
              " ELSE 3 " & vbCrLf & _
              " END AS TIPOOPERACION, " & vbCrLf & _
              " ISNULL((SELECT CONVERT(VARCHAR(10),MAX(CC.FECHACOMPRA),103) FROM COMPRAS CC WHERE CC.CODCOMPRA = C.CODCOMPRA),'') AS FECHACOMPRA, " & vbCrLf & _
              " dbo.fnNumeroFacturaCompra(C.CODCOMPRA) AS NUMCOMPRA, " & vbCrLf & _
              " '0' AS NUMRETENCION, " & vbCrLf & _
              " '' AS FECHARETEN, " & vbCrLf & _
              " LTRIM(RTRIM(STR(0,18,0))) AS BASERENTA, " & vbCrLf & _
              " LTRIM(RTRIM(STR(0,18,0))) AS BASEIVA, " & vbCrLf & _
              " LTRIM(RTRIM(STR(0,18,0))) AS  VALORRENTA, " & vbCrLf & _
              " LTRIM(RTRIM(STR(0,18,0))) AS  VALORIVA " & vbCrLf & _
              ",'' AS NROTIMBRADO " & _
              " FROM PROVEEDOR PR INNER JOIN CONCOMPRAS C ON PR.CODPROVEEDOR = C.CODPROVEEDOR " & vbCrLf & _
              " WHERE C.CODCOMPRA IS NOT NULL AND (ISNULL(C.TIPOOPERACION,0) = 2 OR ISNULL(C.TIPOOPERACION,0) = 3) " & vbCrLf & _
              " AND C.CODCOMPRA NOT IN(SELECT CODCOMPRA FROM PAGORETENFACTURA) " & vbCrLf & _
              " AND C.FECCOMPROBANTE BETWEEN @FECHA1 AND @FECHA2 " & vbCrLf & _
              " UNION ALL " & vbCrLf & _
              " SELECT 2 AS TIPO, " & vbCrLf & _
              " RTRIM(LTRIM(CAST(YEAR(@FECHA2) AS VARCHAR(4)))) + REPLICATE('0', 2 - LEN(RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2))))) ) + RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2)))) AS PERIODO, " & vbCrLf & _
              " @TIPOREPORTE AS TIPOREPORTE, " & vbCrLf & _
              " @TIPOINFORMACION AS TIPOINFORMACION, " & vbCrLf & _
              " @CODIGOFORMULARIO  AS CODIGOFORMULARIO, " & vbCrLf & _
              " CASE C.TIPODOCUMENTO " & vbCrLf & _
              " WHEN 4 THEN '99999901' " & vbCrLf & _
              " ELSE SUBSTRING(RTRIM(LTRIM(PR.RUC)),1,LEN(RTRIM(LTRIM(PR.RUC))) - 1) " & vbCrLf & _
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
              " CASE PR.EXENTO " & vbCrLf & _
              " WHEN 0 THEN ISNULL(C.TIPOOPERACION,2) " & vbCrLf & _
              " ELSE 3 " & vbCrLf & _
              " END AS TIPOOPERACION, " & vbCrLf & _
              " CONVERT(VARCHAR(10),C.FECCOMPROBANTE,103) AS FECHACOMPRA, " & vbCrLf & _
              " dbo.fnNumeroFactura(C.CODCONCOMPRA) AS NUMCOMPRA, " & vbCrLf & _
              " '0' AS NUMRETENCION, " & vbCrLf & _
              " '' AS FECHARETEN, " & vbCrLf & _
              " LTRIM(RTRIM(STR(0,18,0))) AS BASERENTA, " & vbCrLf & _
              " LTRIM(RTRIM(STR(0,18,0))) AS BASEIVA, " & vbCrLf & _
              " LTRIM(RTRIM(STR(0,18,0))) AS  VALORRENTA, " & vbCrLf & _
              " LTRIM(RTRIM(STR(0,18,0))) AS  VALORIVA " & vbCrLf & _
              ",'' AS NROTIMBRADO " & _
              " FROM PROVEEDOR PR INNER JOIN CONCOMPRAS C ON PR.CODPROVEEDOR = C.CODPROVEEDOR " & vbCrLf & _
              " WHERE C.CODCOMPRA IS NULL AND (ISNULL(C.TIPOOPERACION,0) = 2 OR ISNULL(C.TIPOOPERACION,0) = 3) " & vbCrLf & _
              " AND NOT EXISTS(SELECT 1 FROM PAGORETENFACTURA PRF WHERE PRF.CODCOMPRA = C.CODCOMPRA) " & vbCrLf & _
              " AND C.FECCOMPROBANTE BETWEEN @FECHA1 AND @FECHA2 " & vbCrLf & _
              " ORDER BY TIPO " & vbCrLf

        ' The withholding branch lists PAGORETENCION rows whose ESTADO is 0 or NULL, whose FECHA
        ' lies between @FECHA1 and @FECHA2 inclusive, and that have at least one PAGORETENFACTURA
        ' row. PAGORETENFACTURA is read only in subqueries, not joined, so a withholding linked to
        ' several invoices still yields one row. Its FECHACOMPRA is the date, as dd/mm/yyyy (style
        ' 103), of the linked purchase with the highest CODCOMPRA, or '' when no COMPRAS row
        ' matches. TIPOOPERACION is fixed at 1 here, while the header carries 0.
        Try
            ' Withholding amounts are multiplied by COTIZACION1, rounded to whole units and turned
            ' into text by STR with no decimals. BASERENTA is filled only when VALORRENTA is above
            ' 0, and BASEIVA only when VALORIVA is above 0; otherwise both are '0'. VALORRENTA
            ' rounds each part before adding: 10.4 and 20.4 at rate 1 give 10 + 20 = 30, not the
            ' 31 that rounding 30.8 would give. A NULL factor turns its part into 0 through
            ' ISNULL. STR yields asterisks for a value wider than its length, here 20 or 21
            ' characters.
            cmd = New SqlCommand
            ' In the header row, RUC is the trimmed RUCCONTRIBUYENTE without its last two
            ' characters, and DIGITOVERIFICADOR is its last character. A value such as 1234567-8
            ' with no leading spaces therefore splits into 1234567 and 8, and the representative's
            ' RUC is split the same way. Supplier rows drop only the last character and strip a
            ' '-' from the digit, so a stored 12345678 gives 1234567 and 8. There is one header
            ' row for each EMPRESA row matching @CODEMPRESA.
            cmd.Connection = cnn
            ' The two purchase branches read CONCOMPRAS rows whose TIPOOPERACION is 2 or 3 and
            ' whose FECCOMPROBANTE is in range. A row with TIPODOCUMENTO 4 gets the fixed RUC
            ' '99999901', digit '0' and name 'Proveedores del Exterior' instead of the supplier's
            ' own data. TIPOOPERACION is copied from the purchase when PR.EXENTO is 0. Any other
            ' EXENTO, NULL included, gives 3, since a NULL matches no WHEN of a simple CASE. The
            ' ISNULL default of 2 never applies, because the WHERE already excludes a NULL
            ' TIPOOPERACION.
            cmd.CommandType = CommandType.Text
            ' CommandTimeout is in seconds, so 150000 allows about 41.7 hours (150000 / 3600).
            cmd.CommandTimeout = 150000
            ' The first purchase branch takes rows whose CODCOMPRA appears in no PAGORETENFACTURA
            ' row, so a purchase linked to a withholding can appear only through the withholding
            ' branch. Its FECHACOMPRA comes from COMPRAS, or is '' when there is none. NOT IN
            ' against a subquery yields no rows once any PAGORETENFACTURA.CODCOMPRA is NULL, so
            ' that column must stay non-null for these rows to appear. The second branch takes
            ' rows with no CODCOMPRA and dates them from FECCOMPROBANTE. Purchase rows carry '0'
            ' as retention number and zeros in all four amount columns.
            cmd.CommandText = sql
            ' Only the two date strings travel as parameters. A parameter whose value is Nothing
            ' counts as not supplied and the command fails, so Nothing is sent as an empty string
            ' instead.
            cmd.Parameters.AddWithValue("@PFECHA1", If(Fecha1, ""))
            ' The batch appends a time to each string before the CAST, so Fecha1 and Fecha2 must
            ' hold a date alone. Text that already carries a time would end up with two times and
            ' fail to convert, and that error would reach the Catch below. AddWithValue sends each
            ' String as nvarchar, so the time text is joined on the server.
            cmd.Parameters.AddWithValue("@PFECHA2", If(Fecha2, ""))
            ' SqlDataAdapter.Fill opens the connection itself when it is closed and closes it
            ' again afterwards, so the fill works whether or not ser.Abrir returns an open
            ' connection.
            da = New SqlDataAdapter(cmd)
            ' The table's columns are built from the result set, with names from the header SELECT
            ' and types resolved across the UNION. ORDER BY TIPO puts the header row first, but
            ' the TIPO 2 rows have no defined order among themselves, so a consumer that needs a
            ' fixed order must sort them. Every row carries 0 in CANTIDADREGISTROS and '0' in
            ' MONTOTOTAL, so counts and totals have to be worked out from the rows.
            da.Fill(dt)
            ' Closing here and again in Finally is allowed, since SqlConnection.Close does nothing
            ' on a closed connection.
            cnn.Close()

        Catch ex As Exception
            ' Errors are shown in a message box and then rethrown, so this needs an interactive
            ' session, and the caller gets the exception instead of dt.
            MsgBox(ex.ToString)
            ' Throw without an argument keeps the original stack trace, and the Finally below
            ' still runs before the exception leaves the method.
            Throw

        Finally
            cnn.Close()
            ' Finally runs after both success and failure, so each call hands the connection to
            ' ser.Cerrar once. cnn still refers to that connection afterwards, until the next call
            ' replaces it.
            ser.Cerrar(cnn)

        End Try
        ' A result without a TIPO 1 row means no EMPRESA row matched
        ' codempresa.
        Return dt

    End Function

    ''' <summary>
    ''' Returns the same rows as CargarLibroCompras231Molinos but without the NROTIMBRADO column, so
    ''' consumers that read NROTIMBRADO must call the other method.
    ''' </summary>
    Public Function CargarLibroCompras231MolinosOriginal_31032015(ByVal codempresa As Long, ByVal Tiporeporte As Integer, ByVal Fecha1 As String, ByVal Fecha2 As String) As DataTable
        ' This batch yields 22 columns against 23 in CargarLibroCompras231Molinos. Every column up
        ' to VALORIVA sits in the same position in both, so code that reads by position works with
        ' either, while code that reads NROTIMBRADO works only with the other. This method writes
        ' the same class fields, so it must not run at once with the other method on one instance
        ' either.
        dt = New DataTable
        dt.Rows.Clear()
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir
        ' For a representative RUC stored as 1234567-8, this header gives RUCREPRESENTANTELEGAL
        ' 1234567-8 while CargarLibroCompras231Molinos gives 1234567. DIGITOVERIFICADORLEGAL is 8
        ' in both.
        sql = ""
        ' Here the representative RUC is SUBSTRING(..., 0, 15), its first 14 characters with
        ' hyphen and digit kept when short enough, while the other method drops the last two
        ' characters. The column names still come from this header, so NUMRETEN applies here too.
        ' The rest of the batch matches CargarLibroCompras231Molinos.
        sql = " DECLARE @TIPOREPORTE INTEGER " & vbCrLf & _
              " DECLARE @TIPOINFORMACION INTEGER " & vbCrLf & _
              " DECLARE @CODIGOFORMULARIO INTEGER " & vbCrLf & _
              " DECLARE @CODEMPRESA INTEGER " & vbCrLf & _
              " DECLARE @FECHA1 DATETIME " & vbCrLf & _
              " DECLARE @FECHA2 DATETIME " & vbCrLf & _
              " SET @FECHA1 = CAST(@PFECHA1 + ' 00:00:00.000' AS DATETIME) " & vbCrLf & _
              " SET @FECHA2 = CAST(@PFECHA2 + ' 23:59:59.000' AS DATETIME) " & vbCrLf & _
              " SET @TIPOREPORTE = " & Tiporeporte & " " & vbCrLf & _
              " SET @TIPOINFORMACION = 931 " & vbCrLf & _
              " SET @CODIGOFORMULARIO = 231 " & vbCrLf & _
              " SET @CODEMPRESA = " & codempresa & " " & vbCrLf & _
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
              " 0 AS CANTIDADREGISTROS, " & vbCrLf & _
              " LTRIM(RTRIM(STR(0,18,0))) AS MONTOTOTAL, " & vbCrLf & _
              " 0 AS TIPOOPERACION, " & vbCrLf & _
              " CONVERT(VARCHAR(10),@FECHA2,103) AS FECHACOMPRA, " & vbCrLf & _
              " '' AS NUMCOMPRA, " & vbCrLf & _
              " '' AS NUMRETEN, " & vbCrLf & _
              " '' AS FECHARETEN, " & vbCrLf & _
              "  LTRIM(RTRIM(STR(0,18,0))) AS BASERENTA, " & vbCrLf & _
              "  LTRIM(RTRIM(STR(0,18,0))) AS BASEIVA, " & vbCrLf & _
              "  LTRIM(RTRIM(STR(0,18,0))) AS VALORRENTA, " & vbCrLf & _
              "  LTRIM(RTRIM(STR(0,18,0))) AS VALORIVA " & vbCrLf & _
              " FROM EMPRESA " & vbCrLf & _
              " WHERE CODEMPRESA = @CODEMPRESA " & vbCrLf & _
              " UNION ALL " & vbCrLf & _
              " SELECT 2 AS TIPO, " & vbCrLf & _
              " RTRIM(LTRIM(CAST(YEAR(@FECHA2) AS VARCHAR(4)))) + REPLICATE('0', 2 - LEN(RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2))))) ) + RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2)))) AS PERIODO, " & vbCrLf & _
              " @TIPOREPORTE AS TIPOREPORTE, " & vbCrLf & _
              " @TIPOINFORMACION AS TIPOINFORMACION, " & vbCrLf & _
              " @CODIGOFORMULARIO  AS CODIGOFORMULARIO, " & vbCrLf & _
              " SUBSTRING(RTRIM(LTRIM(PR.RUC)),1,LEN(RTRIM(LTRIM(PR.RUC))) - 1) AS RUC, " & vbCrLf & _
              " REPLACE(SUBSTRING(PR.RUC,LEN(RTRIM(LTRIM(PR.RUC))),1),'-','')  AS DIGITOVERIFICADOR, " & vbCrLf & _
              " SUBSTRING((LTRIM(RTRIM(PR.APELLIDO)) + ' ' + LTRIM(RTRIM(PR.NOMBRE))),0,80) AS NOMBRE, " & vbCrLf & _
              " '' AS RUCREPRESENTANTELEGAL, " & vbCrLf & _
              " '0' AS DIGITOVERIFICADORLEGAL, " & vbCrLf & _
              " '' AS NOMBREREPRESENTANTELEGAL, " & vbCrLf & _
              " 0 AS CANTIDADREGISTROS, " & vbCrLf & _
              " LTRIM(RTRIM(STR(0,18,0))) AS MONTOTOTAL, " & vbCrLf & _
              " 1 AS TIPOOPERACION, " & vbCrLf & _
              " ISNULL((SELECT CONVERT(VARCHAR(10),MAX(C.FECHACOMPRA) ,103) " & vbCrLf & _
              " FROM COMPRAS C " & vbCrLf & _
              " WHERE C.CODCOMPRA IN(SELECT MAX(C.CODCOMPRA) " & vbCrLf & _
              " FROM COMPRAS C, PAGORETENFACTURA PRF " & vbCrLf & _
              " WHERE C.CODCOMPRA = PRF.CODCOMPRA " & vbCrLf & _
              " AND PRF.CODRETEN = R.CODRETEN)),'') AS FECHACOMPRA, " & vbCrLf & _
              " dbo.fnNumeroFacturaCompraReten(R.CODRETEN) AS NUMCOMPRA, " & vbCrLf & _
              " dbo.fnNumeroRetencion(R.CODRETEN) AS NUMRETENCION, " & vbCrLf & _
              " CONVERT(VARCHAR(10),R.FECHA,103) AS FECHARETEN, " & vbCrLf & _
              " CASE " & vbCrLf & _
              " WHEN ISNULL(R.VALORRENTA,0) > 0 THEN LTRIM(RTRIM(STR(ISNULL(ROUND(R.MONTORENTA * R.COTIZACION1,0),0),20,0))) " & vbCrLf & _
              " ELSE LTRIM(RTRIM(STR(0,18,0))) " & vbCrLf & _
              " END AS BASERENTA, " & vbCrLf & _
              " CASE " & vbCrLf & _
              " WHEN ISNULL(R.VALORIVA,0) > 0 THEN LTRIM(RTRIM(STR(ISNULL(ROUND(R.BASE * R.COTIZACION1,0),0),21,0))) " & vbCrLf & _
              " ELSE LTRIM(RTRIM(STR(0,18,0))) " & vbCrLf & _
              " END AS BASEIVA, " & vbCrLf & _
              " LTRIM(RTRIM(STR((ISNULL(ROUND(R.VALORRENTA * R.COTIZACION1,0),0) + ISNULL(ROUND(R.VALORRENTA2 * R.COTIZACION1,0),0)),20,0)))  AS  VALORRENTA, " & vbCrLf & _
              " LTRIM(RTRIM(STR(ISNULL(ROUND(R.MONTOIVA * R.COTIZACION1,0),0),20,0))) AS  VALORIVA " & vbCrLf & _
              " FROM PROVEEDOR PR INNER JOIN PAGORETENCION R ON PR.CODPROVEEDOR = R.CODPROVEEDOR " & vbCrLf & _
              " WHERE ISNULL(R.ESTADO,0) = 0 AND R.FECHA BETWEEN @FECHA1 AND @FECHA2 " & vbCrLf & _
              " AND (SELECT COUNT(RF.CODRETEN) FROM PAGORETENFACTURA RF WHERE  RF.CODRETEN = R.CODRETEN) <> 0 " & vbCrLf & _
              " UNION ALL " & vbCrLf & _
              " SELECT 2 AS TIPO, " & vbCrLf & _
              " RTRIM(LTRIM(CAST(YEAR(@FECHA2) AS VARCHAR(4)))) + REPLICATE('0', 2 - LEN(RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2))))) ) + RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2)))) AS PERIODO, " & vbCrLf & _
              " @TIPOREPORTE AS TIPOREPORTE, " & vbCrLf & _
              " @TIPOINFORMACION AS TIPOINFORMACION, " & vbCrLf & _
              " @CODIGOFORMULARIO  AS CODIGOFORMULARIO, " & vbCrLf & _
              " CASE C.TIPODOCUMENTO " & vbCrLf & _
              " WHEN 4 THEN '99999901' " & vbCrLf & _
              " ELSE SUBSTRING(RTRIM(LTRIM(PR.RUC)),1,LEN(RTRIM(LTRIM(PR.RUC))) - 1) " & vbCrLf & _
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
              " CASE PR.EXENTO " & vbCrLf & _
              " WHEN 0 THEN ISNULL(C.TIPOOPERACION,2) " & vbCrLf & _
              " ELSE 3 " & vbCrLf & _
              " END AS TIPOOPERACION, " & vbCrLf & _
              " ISNULL((SELECT CONVERT(VARCHAR(10),MAX(CC.FECHACOMPRA),103) FROM COMPRAS CC WHERE CC.CODCOMPRA = C.CODCOMPRA),'') AS FECHACOMPRA, " & vbCrLf & _
              " dbo.fnNumeroFacturaCompra(C.CODCOMPRA) AS NUMCOMPRA, " & vbCrLf & _
              " '0' AS NUMRETENCION, " & vbCrLf & _
              " '' AS FECHARETEN, " & vbCrLf & _
              " LTRIM(RTRIM(STR(0,18,0))) AS BASERENTA, " & vbCrLf & _
              " LTRIM(RTRIM(STR(0,18,0))) AS BASEIVA, " & vbCrLf & _
              " LTRIM(RTRIM(STR(0,18,0))) AS  VALORRENTA, " & vbCrLf & _
              " LTRIM(RTRIM(STR(0,18,0))) AS  VALORIVA " & vbCrLf & _
              " FROM PROVEEDOR PR INNER JOIN CONCOMPRAS C ON PR.CODPROVEEDOR = C.CODPROVEEDOR " & vbCrLf & _
              " WHERE C.CODCOMPRA IS NOT NULL AND (ISNULL(C.TIPOOPERACION,0) = 2 OR ISNULL(C.TIPOOPERACION,0) = 3) " & vbCrLf & _
              " AND C.CODCOMPRA NOT IN(SELECT CODCOMPRA FROM PAGORETENFACTURA) " & vbCrLf & _
              " AND C.FECCOMPROBANTE BETWEEN @FECHA1 AND @FECHA2 " & vbCrLf & _
              " UNION ALL " & vbCrLf & _
              " SELECT 2 AS TIPO, " & vbCrLf & _
              " RTRIM(LTRIM(CAST(YEAR(@FECHA2) AS VARCHAR(4)))) + REPLICATE('0', 2 - LEN(RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2))))) ) + RTRIM(LTRIM(CAST(MONTH(@FECHA2) AS VARCHAR(2)))) AS PERIODO, " & vbCrLf & _
              " @TIPOREPORTE AS TIPOREPORTE, " & vbCrLf & _
              " @TIPOINFORMACION AS TIPOINFORMACION, " & vbCrLf & _
              " @CODIGOFORMULARIO  AS CODIGOFORMULARIO, " & vbCrLf & _
              " CASE C.TIPODOCUMENTO " & vbCrLf & _
              " WHEN 4 THEN '99999901' " & vbCrLf & _
              " ELSE SUBSTRING(RTRIM(LTRIM(PR.RUC)),1,LEN(RTRIM(LTRIM(PR.RUC))) - 1) " & vbCrLf & _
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
              " CASE PR.EXENTO " & vbCrLf & _
              " WHEN 0 THEN ISNULL(C.TIPOOPERACION,2) " & vbCrLf & _
              " ELSE 3 " & vbCrLf & _
              " END AS TIPOOPERACION, " & vbCrLf & _
              " CONVERT(VARCHAR(10),C.FECCOMPROBANTE,103) AS FECHACOMPRA, " & vbCrLf & _
              " dbo.fnNumeroFactura(C.CODCONCOMPRA) AS NUMCOMPRA, " & vbCrLf & _
              " '0' AS NUMRETENCION, " & vbCrLf & _
              " '' AS FECHARETEN, " & vbCrLf & _
              " LTRIM(RTRIM(STR(0,18,0))) AS BASERENTA, " & vbCrLf & _
              " LTRIM(RTRIM(STR(0,18,0))) AS BASEIVA, " & vbCrLf & _
              " LTRIM(RTRIM(STR(0,18,0))) AS  VALORRENTA, " & vbCrLf & _
              " LTRIM(RTRIM(STR(0,18,0))) AS  VALORIVA " & vbCrLf & _
              " FROM PROVEEDOR PR INNER JOIN CONCOMPRAS C ON PR.CODPROVEEDOR = C.CODPROVEEDOR " & vbCrLf & _
              " WHERE C.CODCOMPRA IS NULL AND (ISNULL(C.TIPOOPERACION,0) = 2 OR ISNULL(C.TIPOOPERACION,0) = 3) " & vbCrLf & _
              " AND NOT EXISTS(SELECT 1 FROM PAGORETENFACTURA PRF WHERE PRF.CODCOMPRA = C.CODCOMPRA) " & vbCrLf & _
              " AND C.FECCOMPROBANTE BETWEEN @FECHA1 AND @FECHA2 " & vbCrLf & _
              " ORDER BY TIPO " & vbCrLf

        ' Execution, timeout and error handling are the same as in CargarLibroCompras231Molinos,
        ' including the message box and the rethrow after a failure.
        Try
            cmd = New SqlCommand
            cmd.Connection = cnn
            cmd.CommandType = CommandType.Text
            cmd.CommandTimeout = 150000
            cmd.CommandText = sql
            cmd.Parameters.AddWithValue("@PFECHA1", If(Fecha1, ""))
            cmd.Parameters.AddWithValue("@PFECHA2", If(Fecha2, ""))
            da = New SqlDataAdapter(cmd)
            da.Fill(dt)
            cnn.Close()

        Catch ex As Exception
            MsgBox(ex.ToString)
            Throw

        Finally
            cnn.Close()
            ser.Cerrar(cnn)

        End Try
        ' The caller receives the same table the dt field points to. A later call of either method
        ' assigns a new table to dt and leaves this one unchanged.
        Return dt

    End Function

#End Region

End Class
