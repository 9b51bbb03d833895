' Runs consistency checks and stock maintenance against a SQL Server database through connections
' supplied by BD.ABD. The three VerificacionPrevia functions each fill a new DataTable with
' accounting entries whose debit and credit totals differ in a date range, and they differ only in
' which link table limits the entries. VerificacionGeneral recomputes stored stock per product and
' branch inside one transaction and reports 0 or 1. LeerMovimientos creates a temporary view of
' one branch's stock movements and hands back an open reader over it. Every method reassigns the
' shared fields (sql, cmd, da, dt, cnn, myTrans), so one instance must not run two of them at the
' same time.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Public Class Verificacion
    Dim sql As String
    ''' <summary>
    ''' Shared command object. VerificacionGeneral uses whatever instance is here at the time, while
    ''' the other methods replace it with a new one.
    ''' </summary>
    Dim cmd As New SqlCommand
    Dim dr As SqlDataReader
    Dim da As SqlDataAdapter
    ''' <summary>
    ''' Connection used by the first four methods. It is opened and closed within each call.
    ''' </summary>
    Dim cnn As SqlConnection
    ''' <summary>
    ''' Connection for LeerMovimientos, held apart from cnn because the reader returned by that
    ''' method keeps it open after the call ends.
    ''' </summary>
    Dim cnn2 As SqlConnection
    ''' <summary>
    ''' Supplies open connections through Abrir and releases them through Cerrar. Every method
    ''' depends on this pairing.
    ''' </summary>
    Dim ser As New BD.ABD
    Dim max As New Funcion.Funcion
    Dim sentFuncion As New Funcion.Funcion
    Dim sentFuncion2 As New Funcion.Cadenas
    Dim codA As Long
    Dim costo_promedio As Decimal
    Dim ds As DataSet

    ''' <summary>
    ''' Held as a field so the Catch block of VerificacionGeneral can roll back the transaction
    ''' begun before its Try.
    ''' </summary>
    Dim myTrans As SqlTransaction
    Dim sqlc As SqlConnection

    Dim strFecha As String
    Dim formato As New Globalization.CultureInfo("es-PY", True)

    Dim fecha, b As DateTime
    Dim cantidad, costo As Decimal
    Dim costopromedio As Decimal
    Dim dt As DataTable

    ''' <summary>
    ''' Replaces the ser and cmd objects that the field initializers already created, so each
    ''' instance starts with its own command.
    ''' </summary>
    Public Sub New()
        ser = New BD.ABD
        cmd = New SqlCommand
        sqlc = New SqlConnection
    End Sub

    ''' <summary>
    ''' Returns one row per accounting entry dated from desde to hasta, both bounds inclusive, whose
    ''' detail lines' IMPORTED sum differs from their IMPORTEH sum. Only entries joined to
    ''' MOVIASIENTO take part. Each row also carries the highest number of any linked collection,
    ''' payment, purchase return, sales return, debit, credit or payroll close, or 0 when there is
    ''' none. Example: detail debits 100 and 50 with a credit of 120 give SUMADEBE 150, SUMAHABER
    ''' 120 and DIFERENCIA -30.
    ''' </summary>
    Public Function VerificacionPrevia(ByVal codigo_empresa As Long, ByVal desde As String, ByVal hasta As String) As DataTable
        Dim codigoOk As String = "                   "
        Dim codigofOk As String = "ZZZZZZZZZZZZZZZZZZZ"
        dt = New DataTable
        dt.Rows.Clear()
        cnn = New SqlConnection
        ' Abrir runs before the Try, so a failure to open the connection reaches the caller as an
        ' exception instead of showing a message box.
        cnn = ser.Abrir()

        Try
            sql = ""

            ' Only @FECHADESDE and @FECHAHASTA feed the WHERE clause, so rows are filtered by date
            ' alone. SQL Server converts the two string parameters when it assigns them to
            ' DATETIME, so they must be in a format the session's date settings can read;
            ' otherwise the batch raises an error. The join to MOVIASIENTO repeats detail lines
            ' once per matching movement row, so with two such rows a debit of 150 is summed as
            ' 300. The HAVING clause keeps a group only when the two sums differ.
            sql = " DECLARE  @NUMSUCURSAL VARCHAR(10), " & _
                    " @DESVENDEDOR VARCHAR(60), " & _
                    " @FECHADESDE DATETIME, @FECHAHASTA DATETIME, " & _
                    " @CODUSUARIO NUMERIC(18), " & _
                    " @USUARIO NUMERIC(18), " & _
                    " @CODEMPRESA NUMERIC(18), " & _
                    " @CODSUCURSAL NUMERIC(18), " & _
                    " @CODVENDEDOR NUMERIC(18) " & _
                    " DECLARE @HASTA DATETIME, @DESPRODUCTO VARCHAR(25), @HASPRODUCTO VARCHAR(25), " & _
                    "               @DESSUCURSAL VARCHAR(5), @HASSUCURSAL VARCHAR(5), @empre numeric(9) " & _
                    "               SET @EMPRE  = " & codigo_empresa & "  " & _
                    "               SET @HASTA  = GETDATE()  " & _
                    "               SET @FECHADESDE = @PDESDE " & _
                    "               SET @FECHAHASTA = @PHASTA " & _
                    " select MAX(NUMASIENTO) AS NUMERO, MAX(COMENTARIO) AS DESCRIPCION, MAX(A.FECHAASIENTO) AS FECHAASIENTO," & _
                    "MAX(NUMASIENTO) AS CODIGO, " & _
                    " SUM(IMPORTED) AS SUMADEBE,SUM(importeh) AS SUMAHABER,SUM(importeh)-SUM(IMPORTED) AS DIFERENCIA," & _
                    "  ISNULL((SELECT max(CO.NUMCOMPROBANTE) FROM MOVIASIENTOMOVI MA INNER JOIN COBRANZAS CO ON CO.CODCOBRANZA = MA.CODCOBRANZA WHERE CODASIENTO = MAX(CV.CODASIENTO)),0) as cobro," & _
                    "  ISNULL((SELECT max(CO.NUMCOMPROBANTE) FROM MOVIASIENTOMOVI  MA INNER JOIN PAGANZAS CO ON CO.CODPAGANZAS = MA.CODPAGANZAS WHERE CODASIENTO = MAX(CV.CODASIENTO)),0) as pago," & _
                    "  ISNULL((SELECT max(CO.NUMDEVOLUCION) FROM MOVIASIENTOMOVI  MA INNER JOIN DEVOLUCIONCOMPRA CO ON CO.CODDEVOLUCION = MA.CODDEVOLUCION WHERE CODASIENTO = MAX(CV.CODASIENTO)),0) as DEVOLUCIONCOMPRA," & _
                    "  ISNULL((SELECT max(CO.NUMDEVOLUCION) FROM MOVIASIENTOMOVI  MA INNER JOIN DEVOLUCION CO ON CO.CODDEVOLUCION = MA.CODDEVOLUCION WHERE CODASIENTO = MAX(CV.CODASIENTO)),0) as DEVOLUCIONVENTA," & _
                    "  ISNULL((SELECT max(CO.NUMBOLETA) FROM MOVIASIENTOMOVI  MA INNER JOIN DEBITOS CO ON CO.CODDEBITO = MA.CODDEBITO WHERE CODASIENTO = MAX(CV.CODASIENTO)),0) as CHEQUE," & _
                    "  ISNULL((SELECT max(CO.NUMDEPOSITO) FROM MOVIASIENTOMOVI  MA INNER JOIN CREDITOS CO ON CO.CODCREDITO = MA.CODCREDITO WHERE CODASIENTO = MAX(CV.CODASIENTO)),0) as DEPOSITO," & _
                    "  ISNULL((SELECT max(CODCIERRESUELDO) FROM MOVIASIENTOMOVI WHERE CODASIENTO = MAX(CV.CODASIENTO)),0) as SUELDO" & _
                    " from detASIENTO d inner join ASIENTOS a on a.CODASIENTO = d.codasiento" & _
                    " inner join MOVIASIENTO CV on CV.CODASIENTOCONTA = A.codasiento" & _
                    " where a.FECHAASIENTO>=@fechadesde and a.FECHAASIENTO<=@fechahasta" & _
                    " group by d.CODASIENTO " & _
                    "         having(SUM(IMPORTED) <> SUM(importeh)) AND " & _
                    "  (SUM(IMPORTED)-SUM(importeh)>=0 OR " & _
                    "  SUM(IMPORTEH)-SUM(importeD)>=0)"

            cmd = New SqlCommand
            cmd.Connection = cnn
            cmd.CommandType = CommandType.Text
           ' The timeout is in seconds, so 150000 allows about 41.7 hours before the command is
           ' cancelled.
           cmd.CommandTimeout = 150000
            cmd.CommandText = sql
            ' A Nothing argument is replaced so that each parameter always carries a string value
            ' for SQL to convert.
            cmd.Parameters.AddWithValue("@PDESDE", If(desde, ""))
            cmd.Parameters.AddWithValue("@PHASTA", If(hasta, ""))
            da = New SqlDataAdapter(cmd)
            ' The DECLARE and SET statements return no rows, so only the final SELECT fills dt.
            ' Its columns take the names of the aliases (NUMERO, SUMADEBE, DIFERENCIA and so on).
            da.Fill(dt)
            cnn.Close()

        Catch ex As Exception
            ' On error the full exception text is shown and dt is still returned, possibly empty.
            ' A caller therefore cannot tell a failed query from a range with no unbalanced
            ' entries.
            MsgBox(ex.ToString())
        Finally
            cnn.Close()
            ' Runs on both the success and the error path, after the connection has already been
            ' closed.
            ser.Cerrar(cnn)
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Same check as VerificacionPrevia, but only for entries linked through CONVENTAS to a row in
    ''' VENTAS, and without the document-number columns. Several CONVENTAS rows for one entry
    ''' multiply its summed lines in the same way.
    ''' </summary>
    Public Function VerificacionPreviaVentas(ByVal codigo_empresa As Long, ByVal desde As String, ByVal hasta As String) As DataTable

        Dim codigoOk As String = "                   "
        Dim codigofOk As String = "ZZZZZZZZZZZZZZZZZZZ"
        dt = New DataTable
        dt.Rows.Clear()

        cnn = New SqlConnection
        cnn = ser.Abrir()

        Try
            sql = ""

            ' The date range and HAVING rules match VerificacionPrevia. The join chain ASIENTOS,
            ' CONVENTAS, VENTAS is the only difference.
            sql = " DECLARE  @NUMSUCURSAL VARCHAR(10), " & _
                    " @DESVENDEDOR VARCHAR(60), " & _
                    " @FECHADESDE DATETIME, @FECHAHASTA DATETIME, " & _
                    " @CODUSUARIO NUMERIC(18), " & _
                    " @USUARIO NUMERIC(18), " & _
                    " @CODEMPRESA NUMERIC(18), " & _
                    " @CODSUCURSAL NUMERIC(18), " & _
                    " @CODVENDEDOR NUMERIC(18) " & _
                    " DECLARE @HASTA DATETIME, @DESPRODUCTO VARCHAR(25), @HASPRODUCTO VARCHAR(25), " & _
                    "               @DESSUCURSAL VARCHAR(5), @HASSUCURSAL VARCHAR(5), @empre numeric(9) " & _
                    "               SET @EMPRE  = " & codigo_empresa & "  " & _
                    "               SET @HASTA  = GETDATE()  " & _
                    "               SET @FECHADESDE = @PDESDE " & _
                    "               SET @FECHAHASTA = @PHASTA " & _
                    " select MAX(NUMASIENTO) AS NUMERO, MAX(COMENTARIO) AS DESCRIPCION, MAX(A.FECHAASIENTO) AS FECHAASIENTO," & _
                    "MAX(NUMASIENTO) AS CODIGO, " & _
                    " SUM(IMPORTED) AS SUMADEBE,SUM(importeh) AS SUMAHABER,SUM(importeh)-SUM(IMPORTED) AS DIFERENCIA " & _
                    " from detASIENTO d inner join ASIENTOS a on a.CODASIENTO = d.codasiento" & _
                    " inner join CONVENTAS CV on CV.CODASIENTO = A.codasiento" & _
                    " inner join VENTAS V on V.CODVENTA = CV.CODVENTA" & _
                    " where a.FECHAASIENTO>=@fechadesde and a.FECHAASIENTO<=@fechahasta" & _
                    " group by d.CODASIENTO " & _
                    "         having(SUM(IMPORTED) <> SUM(importeh)) AND " & _
                    "  (SUM(IMPORTED)-SUM(importeh)>=0 OR " & _
                    "  SUM(IMPORTEH)-SUM(importeD)>=0)"


            cmd = New SqlCommand
            cmd.Connection = cnn
            cmd.CommandType = CommandType.Text
            ' 150000 seconds, about 41.7 hours.
            cmd.CommandTimeout = 150000
            cmd.CommandText = sql
            cmd.Parameters.AddWithValue("@PDESDE", If(desde, ""))
            cmd.Parameters.AddWithValue("@PHASTA", If(hasta, ""))
            da = New SqlDataAdapter(cmd)
            da.Fill(dt)
            cnn.Close()

        Catch ex As Exception
            ' Errors are shown to the user and the table is returned as it stands.
            MsgBox(ex.ToString())
        Finally
            cnn.Close()
            ser.Cerrar(cnn)

        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Same check as VerificacionPreviaVentas, restricted to entries linked through CONCOMPRAS to a
    ''' row in COMPRAS.
    ''' </summary>
    Public Function VerificacionPreviaCompras(ByVal codigo_empresa As Long, ByVal desde As String, ByVal hasta As String) As DataTable
        Dim codigoOk As String = "                   "
        Dim codigofOk As String = "ZZZZZZZZZZZZZZZZZZZ"
        dt = New DataTable
        dt.Rows.Clear()

        cnn = New SqlConnection
        cnn = ser.Abrir()

        Try
            sql = ""

            ' The date range and HAVING rules match the other two checks. The join chain ASIENTOS,
            ' CONCOMPRAS, COMPRAS is the only difference.
            sql = " DECLARE  @NUMSUCURSAL VARCHAR(10), " & _
                    " @DESVENDEDOR VARCHAR(60), " & _
                    " @FECHADESDE DATETIME, @FECHAHASTA DATETIME, " & _
                    " @CODUSUARIO NUMERIC(18), " & _
                    " @USUARIO NUMERIC(18), " & _
                    " @CODEMPRESA NUMERIC(18), " & _
                    " @CODSUCURSAL NUMERIC(18), " & _
                    " @CODVENDEDOR NUMERIC(18) " & _
                    " DECLARE @HASTA DATETIME, @DESPRODUCTO VARCHAR(25), @HASPRODUCTO VARCHAR(25), " & _
                    "               @DESSUCURSAL VARCHAR(5), @HASSUCURSAL VARCHAR(5), @empre numeric(9) " & _
                    "               SET @EMPRE  = " & codigo_empresa & "  " & _
                    "               SET @HASTA  = GETDATE()  " & _
                    "               SET @FECHADESDE = @PDESDE " & _
                    "               SET @FECHAHASTA = @PHASTA " & _
                    " select MAX(NUMASIENTO) AS NUMERO, MAX(COMENTARIO) AS DESCRIPCION, MAX(A.FECHAASIENTO) AS FECHAASIENTO," & _
                    "MAX(NUMASIENTO) AS CODIGO, " & _
                    " SUM(IMPORTED) AS SUMADEBE,SUM(importeh) AS SUMAHABER,SUM(importeh)-SUM(IMPORTED) AS DIFERENCIA " & _
                    " from detASIENTO d inner join ASIENTOS a on a.CODASIENTO = d.codasiento" & _
                    " inner join CONCOMPRAS CV on CV.CODASIENTO = A.codasiento" & _
                    " inner join COMPRAS V on V.CODCOMPRA = CV.CODCOMPRA" & _
                    " where a.FECHAASIENTO>=@fechadesde and a.FECHAASIENTO<=@fechahasta" & _
                    " group by d.CODASIENTO " & _
                    "         having(SUM(IMPORTED) <> SUM(importeh)) AND " & _
                    "  (SUM(IMPORTED)-SUM(importeh)>=0 OR " & _
                    "  SUM(IMPORTEH)-SUM(importeD)>=0)"

            cmd = New SqlCommand
            cmd.Connection = cnn
            cmd.CommandType = CommandType.Text
           cmd.CommandTimeout = 150000
            cmd.CommandText = sql
            cmd.Parameters.AddWithValue("@PDESDE", If(desde, ""))
            cmd.Parameters.AddWithValue("@PHASTA", If(hasta, ""))
            da = New SqlDataAdapter(cmd)
            da.Fill(dt)
            cnn.Close()

        Catch ex As Exception
            ' Errors are shown to the user and the table is returned as it stands.
            MsgBox(ex.ToString())
        Finally
            cnn.Close()
            ser.Cerrar(cnn)
        End Try

        Return dt

    End Function


    ''' <summary>
    ''' Recomputes PRODUCTOSUCURSAL.CANTIDAD from the movement tables for every branch picked by
    ''' Condicion, limited to one product when codigo is not blank. Returns 0 after commit and 1
    ''' after any error. Condicion is pasted directly after FROM SUCURSAL and is followed by AND
    ''' CODEMPRESA, so it must begin with WHERE. Example: "WHERE NUMSUCURSAL = '01'" with company 5
    ''' yields "... WHERE NUMSUCURSAL = '01' AND CODEMPRESA = 5".
    ''' </summary>
    Public Function VerificacionGeneral(ByVal codigo_empresa As Long, ByVal Condicion As String, ByVal codigo As String) As Long
        cnn = New SqlConnection
        cnn = ser.Abrir()
        ' The transaction begins before the Try, so a failure in Abrir or BeginTransaction reaches
        ' the caller directly. The name given here is the one passed to Rollback below.
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "InsertarVerificacion")
        ' Reuses the shared cmd, which may still hold parameters from an earlier call on this
        ' instance. That is why Parameters.Clear runs before the new ones are added.
        cmd.Connection = cnn
        cmd.Transaction = myTrans


        Dim codigoOk As String = "                   "
        Dim codigofOk As String = "ZZZZZZZZZZZZZZZZZZZ"
        ' codigo must not be Nothing, because Trim runs outside the Try. A non-blank code becomes
        ' both bounds, so BETWEEN matches only that CODIGOBARRA. Otherwise the bounds stay at 19
        ' spaces and 19 Z characters, and the barcode range is whatever sorts between them under
        ' the column's collation.
        If codigo.Trim.Length > 0 Then
            codigoOk = codigo
            codigofOk = codigo
        End If
        Try
            sql = ""

            ' A STATIC cursor copies the chosen branch numbers first, so the updates cannot
            ' disturb the loop. In each pass both branch bounds are set to the current branch.
            ' T-SQL variables are scoped to the whole batch, so declaring them inside the loop is
            ' allowed, and their values are set again on each pass. New quantity = purchases with
            ' null estado - sales with estado 0 or 9 + type 1 adjustments - type 0 adjustments +
            ' customer returns with null estado - supplier returns - transfers out + transfers in
            ' + production receipts - raw material used in orders, each counted up to now.
            sql = " DECLARE  @NUMSUCURSAL VARCHAR(10), " & _
                   " @codigo VARCHAR(25), " & _
                   " @DESVENDEDOR VARCHAR(60), " & _
                   " @FECHA DATETIME, " & _
                   " @CODUSUARIO NUMERIC(18), " & _
                   " @USUARIO NUMERIC(18), " & _
                   " @CODEMPRESA NUMERIC(18), " & _
                   " @CODSUCURSAL NUMERIC(18), " & _
                   " @CODVENDEDOR NUMERIC(18) " & _
                   " DECLARE CURSOR_LOCO CURSOR STATIC FOR " & _
                   " select NUMSUCURSAL from SUCURSAL " & Condicion & " AND CODEMPRESA = " & codigo_empresa & " " & _
                   " OPEN CURSOR_LOCO " & _
                   " FETCH NEXT FROM CURSOR_LOCO INTO @NUMSUCURSAL " & _
                   " WHILE @@FETCH_STATUS  = 0 " & _
                   " BEGIN " & _
                   " DECLARE @HASTA DATETIME, @DESPRODUCTO VARCHAR(25), @HASPRODUCTO VARCHAR(25), " & _
                   "               @DESSUCURSAL VARCHAR(5), @HASSUCURSAL VARCHAR(5), @empre numeric(9) " & _
                   "               SET @EMPRE  = " & codigo_empresa & "  " & _
                   "               SET @HASTA  = GETDATE()  " & _
                   "               SET @DESPRODUCTO = @PDESPRODUCTO " & _
                   "               SET @HASPRODUCTO = @PHASPRODUCTO " & _
                   "               SET @DESSUCURSAL = @NUMSUCURSAL " & _
                   "               SET @HASSUCURSAL = @NUMSUCURSAL " & _
                   " 		UPDATE PRODUCTOSUCURSAL SET CANTIDAD = " & _
                   "               (isnull((select sum(CD.CANTIDADCOMPRA) from COMPRASDETALLE cd, COMPRAS C where C.estado IS NULL AND C.codempresa = @empre and C.codcompra = cd.codcompra" & _
                   " AND p.codproducto = cd.codproducto AND P.CODPRODUCTO = PS.CODPRODUCTO AND PS.CODSUCURSAL = C.CODSUCURSAL " & _
                   " AND CAST(CONVERT(CHAR(10), C.FECHACOMPRA, 103) AS DATETIME) <= (CAST(@HASTA AS DATETIME))), 0) " & _
                   " 	      -isnull((select sum(VD.CANTIDADVENTA) from VENTASDETALLE Vd, VENTAS V where (v.estado = 0 or v.estado = 9) and V.codempresa = @empre and V.codventa = Vd.codventa" & _
                   " AND p.codproducto = vd.codproducto AND P.CODPRODUCTO = PS.CODPRODUCTO AND PS.CODSUCURSAL = v.CODSUCURSAL " & _
                   "  AND CAST(CONVERT(CHAR(10), v.fechaventa,103) AS DATETIME) <= (CAST(@HASTA AS DATETIME))), 0)" & _
                   "                +isnull((select sum(AD.CANTIDADAJUSTE) from AJUSTEDETALLE Ad, AJUSTE A where A.TIPOAJUSTE = 1 and A.codempresa = @empre" & _
                   " and A.codajuste = Ad.codajuste AND p.codproducto = ad.codproducto AND P.CODPRODUCTO = PS.CODPRODUCTO AND PS.CODSUCURSAL = a.CODSUCURSAL " & _
                   " AND CAST(CONVERT(CHAR(10), a.fechaajuste,103) AS DATETIME) <= (CAST(@HASTA AS DATETIME))), 0) " & _
                   "                -isnull((select sum(AD.CANTIDADAJUSTE) from AJUSTEDETALLE Ad, AJUSTE A where A.TIPOAJUSTE = 0 and A.codempresa = @empre" & _
                   " and A.codajuste = Ad.codajuste AND p.codproducto = ad.codproducto AND P.CODPRODUCTO = PS.CODPRODUCTO AND PS.CODSUCURSAL = a.CODSUCURSAL " & _
                   " AND CAST(CONVERT(CHAR(10), a.fechaajuste,103) AS DATETIME) <= (CAST(@HASTA AS DATETIME))), 0) " & _
                   "                +isnull((select sum(DD.CANTIDADDEVUELTA) from DEVOLUCIONDETALLE Dd, DEVOLUCION D where D.codempresa = @empre and D.coddevolucion = dd.coddevolucion" & _
                   " AND p.codproducto = dd.codproducto AND P.CODPRODUCTO = PS.CODPRODUCTO AND PS.CODSUCURSAL = D.CODSUCURSAL  " & _
                   " AND D.ESTADO IS NULL AND CAST(CONVERT(CHAR(10), D.fechadevolucion, 103) AS DATETIME) <= (CAST(@HASTA AS DATETIME))), 0) " & _
                   "                -isnull((select sum(DD.CANTIDADDEVUELTA) from DEVOLUCIONCOMPRASDETALLE Dd, DEVOLUCIONCOMPRAS D where D.codempresa = @empre and D.coddevolucion = dd.coddevolucion" & _
                   " AND p.codproducto = dd.codproducto AND P.CODPRODUCTO = PS.CODPRODUCTO AND PS.CODSUCURSAL = D.CODSUCURSAL " & _
                   " AND CAST(CONVERT(CHAR(10), D.fechadevolucion, 103) AS DATETIME) <= (CAST(@HASTA AS DATETIME))), 0) " & _
                   " 	      -isnull((SELECT SUM(TD.CANTIDADTRANFERENCIA) FROM TRANSFERENCIASDETALLE TD, TRANFERENCIA T where  T.codempresa = @empre" & _
                   " and T.CODTRANSFERENCIA = TD.CODTRANSFERENCIA AND p.codproducto = Td.codproducto AND P.CODPRODUCTO = PS.CODPRODUCTO AND PS.CODSUCURSAL = T.CODSUCURSAL " & _
                   " AND CAST(CONVERT(CHAR(10), T.FECHATRANSFERENCIA, 103) AS DATETIME) <= (CAST(@HASTA AS DATETIME))), 0) " & _
                   "                +isnull((SELECT SUM(TD.CANTIDADTRANFERENCIA) FROM TRANSFERENCIASDETALLE TD, TRANFERENCIA T where T.codempresa = @empre" & _
                   " and T.CODTRANSFERENCIA = TD.CODTRANSFERENCIA AND p.codproducto = Td.codproducto AND P.CODPRODUCTO = PS.CODPRODUCTO AND PS.CODSUCURSAL = T.SUCURSALDESTINO " & _
                   " AND CAST(CONVERT(CHAR(10), T.FECHATRANSFERENCIA, 103) AS DATETIME) <= (CAST(@HASTA AS DATETIME))), 0))  " & _
                   " +isnull((select sum(CD.CANTIDAD) from PRODUCCIONINGRESOPRODUCTODET cd, PRODUCCIONINGRESOPRODUCTO C where C.codempresa = @empre and C.codingresoproter = cd.codingresoproter" & _
                   " AND p.codproducto = cd.CODPRODUCTO AND P.CODPRODUCTO = PS.CODPRODUCTO AND PS.CODSUCURSAL = C.CODSUCURSAL " & _
                   " AND CAST(CONVERT(CHAR(10), C.FECHACOMPROBANTE, 103) AS DATETIME) <= (CAST(@HASTA AS DATETIME))), 0)  " & _
                   " -isnull((select sum(VD.CANTIDAD) from ORDENPRODUCCIONDETMPRIMA Vd, ORDENPRODUCCIONCABECERA V where V.codempresa = @empre and V.CODORDENPRODUCCION = Vd.CODORDENPRODUCCION" & _
                   " AND p.codproducto = vd.codproducto AND P.CODPRODUCTO = PS.CODPRODUCTO AND PS.CODSUCURSAL = V.CODSUCURSAL" & _
                   "  AND CAST(CONVERT(CHAR(10), v.FECHAOP,103) AS DATETIME) <= (CAST(@HASTA AS DATETIME))), 0) " & _
                   "    FROM PRODUCTOSUCURSAL PS, SUCURSAL S, PRODUCTOS P " & _
                   "                WHERE PS.CODSUCURSAL = S.CODSUCURSAL AND " & _
                   "                P.CODPRODUCTO = PS.CODPRODUCTO AND P.CODEMPRESA = @EMPRE " & _
                   "                AND S.NUMSUCURSAL BETWEEN @DESSUCURSAL AND @HASSUCURSAL AND P.CODIGOBARRA BETWEEN @DESPRODUCTO AND @HASPRODUCTO  " & _
                   " 	       AND PS.CANTIDAD<>" & _
                   "               isnull((select sum(CD.CANTIDADCOMPRA) from COMPRASDETALLE cd, COMPRAS C where C.estado IS NULL AND C.codempresa = @empre and C.codcompra = cd.codcompra" & _
                   " AND p.codproducto = cd.codproducto AND P.CODPRODUCTO = PS.CODPRODUCTO AND PS.CODSUCURSAL = C.CODSUCURSAL " & _
                   " AND CAST(CONVERT(CHAR(10), C.FECHACOMPRA, 103) AS DATETIME) <= (CAST(@HASTA AS DATETIME))), 0) " & _
                   " 	       -isnull((select sum(VD.CANTIDADVENTA) from VENTASDETALLE Vd, VENTAS V where (v.estado = 0 or v.estado = 9) and V.codempresa = @empre" & _
                   " and V.codventa = Vd.codventa AND p.codproducto = vd.codproducto AND P.CODPRODUCTO = PS.CODPRODUCTO AND PS.CODSUCURSAL = v.CODSUCURSAL " & _
                   " AND CAST(CONVERT(CHAR(10), v.fechaventa,103) AS DATETIME) <= (CAST(@HASTA AS DATETIME))), 0) " & _
                   "                 +isnull((select sum(AD.CANTIDADAJUSTE) from AJUSTEDETALLE Ad, AJUSTE A where A.TIPOAJUSTE = 1 and A.codempresa = @empre" & _
                   " and A.codajuste = Ad.codajuste AND p.codproducto = ad.codproducto AND P.CODPRODUCTO = PS.CODPRODUCTO AND PS.CODSUCURSAL = a.CODSUCURSAL " & _
                   " AND CAST(CONVERT(CHAR(10), a.fechaajuste,103) AS DATETIME) <= (CAST(@HASTA AS DATETIME))), 0) " & _
                   "                 -isnull((select sum(AD.CANTIDADAJUSTE) from AJUSTEDETALLE Ad, AJUSTE A where A.TIPOAJUSTE = 0 and A.codempresa = @empre" & _
                   " and A.codajuste = Ad.codajuste AND p.codproducto = ad.codproducto AND P.CODPRODUCTO = PS.CODPRODUCTO AND PS.CODSUCURSAL = a.CODSUCURSAL " & _
                   " AND CAST(CONVERT(CHAR(10), a.fechaajuste,103) AS DATETIME) <= (CAST(@HASTA AS DATETIME))), 0) " & _
                   "                 +isnull((select sum(DD.CANTIDADDEVUELTA) from DEVOLUCIONDETALLE Dd, DEVOLUCION D where  D.codempresa = @empre" & _
                   " and D.coddevolucion = dd.coddevolucion AND p.codproducto = dd.codproducto AND P.CODPRODUCTO = PS.CODPRODUCTO AND PS.CODSUCURSAL = D.CODSUCURSAL  " & _
                   " AND D.ESTADO IS NULL AND CAST(CONVERT(CHAR(10), D.fechadevolucion, 103) AS DATETIME) <= (CAST(@HASTA AS DATETIME))), 0) " & _
                   " 	       -isnull((select sum(DD.CANTIDADDEVUELTA) from DEVOLUCIONCOMPRASDETALLE Dd, DEVOLUCIONCOMPRAS D where D.codempresa = @empre" & _
                   " and D.coddevolucion = dd.coddevolucion AND p.codproducto = dd.codproducto AND P.CODPRODUCTO = PS.CODPRODUCTO AND PS.CODSUCURSAL = D.CODSUCURSAL " & _
                   " AND CAST(CONVERT(CHAR(10), D.fechadevolucion, 103) AS DATETIME) <= (CAST(@HASTA AS DATETIME))), 0) " & _
                   " 	       -isnull((SELECT SUM(TD.CANTIDADTRANFERENCIA) FROM TRANSFERENCIASDETALLE TD, TRANFERENCIA T where  T.codempresa = @empre" & _
                   " and T.CODTRANSFERENCIA = TD.CODTRANSFERENCIA AND p.codproducto = Td.codproducto AND P.CODPRODUCTO = PS.CODPRODUCTO AND PS.CODSUCURSAL = T.CODSUCURSAL " & _
                   " AND CAST(CONVERT(CHAR(10), T.FECHATRANSFERENCIA, 103) AS DATETIME) <= (CAST(@HASTA AS DATETIME))), 0) " & _
                   " 	       +isnull((SELECT SUM(TD.CANTIDADTRANFERENCIA) FROM TRANSFERENCIASDETALLE TD, TRANFERENCIA T where  T.codempresa = @empre" & _
                   " and T.CODTRANSFERENCIA = TD.CODTRANSFERENCIA AND p.codproducto = Td.codproducto AND P.CODPRODUCTO = PS.CODPRODUCTO AND PS.CODSUCURSAL = T.SUCURSALDESTINO " & _
                   " AND CAST(CONVERT(CHAR(10), T.FECHATRANSFERENCIA, 103) AS DATETIME) <= (CAST(@HASTA AS DATETIME))), 0)  " & _
                   " +isnull((select sum(CD.CANTIDAD) from PRODUCCIONINGRESOPRODUCTODET cd, PRODUCCIONINGRESOPRODUCTO C where C.codempresa = @empre and C.codingresoproter = cd.codingresoproter " & _
                   "  	AND p.codproducto = cd.codproducto AND P.CODPRODUCTO = PS.CODPRODUCTO AND PS.CODSUCURSAL = C.CODSUCURSAL  " & _
                   " AND CAST(CONVERT(CHAR(10), C.FECHACOMPROBANTE, 103) AS DATETIME) <= (CAST(@HASTA AS DATETIME))), 0)  " & _
                   " -isnull((select sum(VD.CANTIDAD) from ORDENPRODUCCIONDETMPRIMA Vd, ORDENPRODUCCIONCABECERA V where V.codempresa = @empre" & _
                   " and V.CODORDENPRODUCCION = Vd.CODORDENPRODUCCION  	AND p.codproducto = vd.codproducto AND P.CODPRODUCTO = PS.CODPRODUCTO AND PS.CODSUCURSAL = V.CODSUCURSAL  " & _
                   " AND CAST(CONVERT(CHAR(10), v.FECHAOP,103) AS DATETIME) <= (CAST(@HASTA AS DATETIME))), 0) " & _
                   "  " & _
                   "    " & _
                   "  FETCH NEXT FROM CURSOR_LOCO INTO @NUMSUCURSAL  " & _
                   " END " & _
                   " CLOSE CURSOR_LOCO " & _
                   " DEALLOCATE CURSOR_LOCO "

            cmd.CommandText = sql
            ' Clears parameters left on the shared command so the two below are not added twice.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@PDESPRODUCTO", If(codigoOk, ""))
            cmd.Parameters.AddWithValue("@PHASPRODUCTO", If(codigofOk, ""))
            ' 300000 seconds, about 83.3 hours, since the batch recomputes every product of every
            ' selected branch.
            cmd.CommandTimeout = 300000
            ' One call runs the cursor loop for all selected branches, and the commit makes all
            ' branch updates permanent together. Finally still releases the connection after the
            ' Return.
            cmd.ExecuteNonQuery()
            myTrans.Commit()
            Return 0
        Catch ex As Exception
            ' The message is shown before the rollback, while the transaction is still open on the
            ' connection.
            MsgBox(ex.ToString())
            ' A failing rollback is absorbed here: a SqlException, or the InvalidOperationException
            ' raised when the server has already ended the transaction. Either way the result is 1.
            Try
                ' Undoes the updates from every branch processed before the error, because all of
                ' them ran in this one transaction.
                myTrans.Rollback("InsertarVerificacion")
            Catch ex2 As Exception
                If myTrans.Connection IsNot Nothing Then

                    Return 1

                End If
            End Try
            Return 1

        Finally
            ' Runs after both the commit and the rollback paths, so the connection is handed back
            ' in either case.
            ser.Cerrar(cnn)

        End Try

    End Function

    ''' <summary>
    ''' Builds a movement list for one branch and returns it as an open SqlDataReader ordered by
    ''' day. Closing the reader closes the connection, so the caller must close it. TIPOMOVIMIENTO
    ''' is 0 for sales and outgoing transfers and 1 for purchases, customer returns and incoming
    ''' transfers; adjustments carry TIPOAJUSTE, which matches VerificacionGeneral, where 1 adds
    ''' stock and 0 removes it. Unlike that recount, no estado filter applies, and the product code
    ''' is not among the returned columns.
    ''' </summary>
    Public Function LeerMovimientos(ByVal codigo_empresa As Long, ByVal codigo_sucursal As Integer) As SqlDataReader
        ser = New BD.ABD
        ' Opened before the Try, so a failure to open reaches the caller without the Catch below
        ' running.
        cnn2 = ser.Abrir()
        Try
            sql = ""

            ' The view is created in the database itself, not per connection. If a call fails
            ' after this CREATE succeeds but before the DROP below runs, the view remains and the
            ' next call fails because the name FICHAARTICULO already exists.
            sql = "CREATE VIEW FICHAARTICULO AS " & _
                    " SELECT T.DESCOMPROBANTE AS DESCOMPROBANTE, V.NUMVENTA AS NUMMOVIMIENTO, V.FECHAVENTA AS FECHAMOVIMIENTO, " & _
                    " VD.CODPRODUCTO, VD.CANTIDADVENTA AS CANTIDADMOVIMIENTO, 0 AS TIPOMOVIMIENTO, 'VENTA' AS TIPOMOV " & _
                    " FROM VENTAS V, VENTASDETALLE VD, TIPOCOMPROBANTE T  " & _
                    " WHERE V.CODSUCURSAL = " & codigo_sucursal & " AND V.CODEMPRESA = " & codigo_empresa & "  AND V.CODVENTA = VD.CODVENTA  " & _
                    " AND V.CODCOMPROBANTE = T.CODCOMPROBANTE  " & _
                    " UNION ALL " & _
                    " SELECT T.DESCOMPROBANTE AS DESCOMPROBANTE, C.NUMCOMPRA AS NUMMOVIMIENTO, C.FECHACOMPRA AS FECHAMOVIMIENTO, " & _
                    " CD.CODPRODUCTO, CD.CANTIDADCOMPRA AS CANTIDADMOVIMIENTO, 1 AS TIPOMOVIMIENTO, 'COMPRA' AS TIPOMOV " & _
                    " FROM COMPRAS C, COMPRASDETALLE CD, TIPOCOMPROBANTE T  " & _
                    " WHERE C.CODSUCURSAL = " & codigo_sucursal & " AND C.CODEMPRESA = " & codigo_empresa & "  AND C.CODCOMPRA = CD.CODCOMPRA" & _
                    " AND C.CODCOMPROBANTE = T. CODCOMPROBANTE  " & _
                    " UNION ALL " & _
                    " SELECT T.DESCOMPROBANTE AS DESCOMPROBANTE, D.NUMDEVOLUCION AS NUMMOVIMIENTO, D.FECHADEVOLUCION AS FECHAMOVIMIENTO, " & _
                    " DD.CODPRODUCTO, DD.CANTIDADDEVUELTA AS CANTIDADMOVIMIENTO, 1 AS TIPOMOVIMIENTO, 'DEVOLUCION' AS TIPOMOV " & _
                    " FROM DEVOLUCION D, DEVOLUCIONDETALLE DD, TIPOCOMPROBANTE T  " & _
                    " WHERE D.CODSUCURSAL = " & codigo_sucursal & " AND D.CODEMPRESA = " & codigo_empresa & "  AND D.CODDEVOLUCION = DD.CODDEVOLUCION" & _
                    " AND D.CODCOMPROBANTE = T. CODCOMPROBANTE  " & _
                    " UNION ALL " & _
                    " SELECT T.DESCOMPROBANTE AS DESCOMPROBANTE, A.NUMAJUSTE AS  NUMMOVIMIENTO, " & _
                    " A.FECHAAJUSTE AS FECHAMOVIMIENTO, " & _
                    " AD.CODPRODUCTO, AD.CANTIDADAJUSTE AS CANTIDADMOVIMIENTO, A.TIPOAJUSTE AS TIPOMOVIMIENTO, 'AJUSTE' AS TIPOMOV " & _
                    " FROM AJUSTE A, AJUSTEDETALLE AD, TIPOCOMPROBANTE T  " & _
                    " WHERE A.CODSUCURSAL = " & codigo_sucursal & " AND A.CODEMPRESA = " & codigo_empresa & "  AND A.CODAJUSTE = AD.CODAJUSTE  " & _
                    " AND A.CODCOMPROBANTE = T.CODCOMPROBANTE  " & _
                    " UNION ALL " & _
                    " SELECT T.DESCOMPROBANTE AS DESCOMPROBANTE, TRA.NUMTRANSFERENCIA AS " & _
                    " NUMMOVIMIENTO, TRA.FECHATRANSFERENCIA AS FECHAMOVIMIENTO, " & _
                    " TRAD.CODPRODUCTO, TRAD.CANTIDADTRANFERENCIA AS CANTIDADMOVIMIENTO, 0 AS TIPOMOVIMIENTO, 'TRANSFER' AS TIPOMOV " & _
                    " FROM TRANFERENCIA TRA, TRANSFERENCIASDETALLE TRAD, TIPOCOMPROBANTE T  " & _
                    " WHERE  TRA.CODSUCURSAL = " & codigo_sucursal & " AND " & _
                    " TRA.CODEMPRESA = " & codigo_empresa & "  AND TRA.CODTRANSFERENCIA = TRAD.CODTRANSFERENCIA  " & _
                    " AND TRA.CODCOMPROBANTE = T.CODCOMPROBANTE  " & _
                    " UNION ALL " & _
                    " SELECT T.DESCOMPROBANTE AS DESCOMPROBANTE, TRA.NUMTRANSFERENCIA AS " & _
                    " NUMMOVIMIENTO, TRA.FECHATRANSFERENCIA AS FECHAMOVIMIENTO, " & _
                    " TRAD.CODPRODUCTO, TRAD.CANTIDADTRANFERENCIA AS CANTIDADMOVIMIENTO, 1 AS TIPOMOVIMIENTO, 'TRANSFER' AS TIPOMOV " & _
                    " FROM TRANFERENCIA TRA, TRANSFERENCIASDETALLE TRAD, TIPOCOMPROBANTE T  " & _
                    " WHERE TRA.SUCURSALDESTINO = " & codigo_sucursal & " AND TRA.CODEMPRESA = " & codigo_empresa & "  AND TRA.CODTRANSFERENCIA = TRAD.CODTRANSFERENCIA  " & _
                    " AND TRA.CODCOMPROBANTE = T.CODCOMPROBANTE  "

            ' The SELECT and the DROP VIEW travel in one batch, with the DROP after the SELECT.
            ' The date-to-text-and-back conversion drops the time, so ordering is by day only and
            ' rows from the same day come in no fixed order. RTRIM strips the trailing padding of
            ' fixed-width values.
            Dim s As String = " SELECT CONVERT(DATETIME, (CONVERT(VARCHAR(10),FECHAMOVIMIENTO,103))) AS FECHAMOVIMIENTO, RTRIM(NUMMOVIMIENTO) AS NUMMOVIMIENTO, " & _
                                " RTRIM(DESCOMPROBANTE) AS COMPROBANTE, CANTIDADMOVIMIENTO AS CANTIDAD, TIPOMOVIMIENTO, TIPOMOV  " & _
                                " FROM FICHAARTICULO ORDER BY CONVERT(DATETIME, (CONVERT(VARCHAR(10),FECHAMOVIMIENTO,103))) " & _
                                " IF EXISTS (SELECT TABLE_NAME FROM INFORMATION_SCHEMA.VIEWS  " & _
                                " WHERE TABLE_NAME = 'FICHAARTICULO') " & _
                                " DROP VIEW FICHAARTICULO "


            ' CREATE VIEW must be the only statement in its batch, so it runs as its own command
            ' before the query that reads the view.
            cmd = New SqlCommand(sql, cnn2)
            cmd.ExecuteNonQuery()

            cmd = New SqlCommand(s, cnn2)

            ' CloseConnection ties cnn2 to the reader's lifetime, so cnn2 stays open after this
            ' method returns until the caller closes the reader.
            dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            Return dr
        Catch
            ' Unlike the other methods, errors here are not shown to the user. The connection is
            ' closed and the exception is rethrown to the caller.
            cnn2.Close()
            Throw
        End Try
    End Function

End Class
