Imports System.Data.SqlClient
Imports System.math
Imports Funcion
Imports SentLibroCompra
Imports SentAsientos
Imports SentLibroVentas


Partial Public Class Generar

    ''' <summary>
    ''' Reverts the accounting entries generated from the multi-VAT sales book for one company,
    ''' limited to sales whose VENTAS row has ESTADO other than 5. A single T-SQL batch runs inside
    ''' one named transaction. It archives each matching entry, unlinks its CONVENTAS lines, deletes
    ''' its detail lines and emptied headers, and finally selects the numbers of the reverted
    ''' entries. The VB side then copies those numbers out and commits.
    ''' </summary>
    Public Function ReversionAsientosLibroVentasMIvaMCuentaPorFechaPorSucursalStock(ByVal UsuCodigo As Long, ByVal EmpCodigo As Long, ByVal condiciones As String) As String()
        Dim conexion As New SqlConnection
        Dim cms As SqlCommand
        Dim CANT As Long
        Dim sk As New SqlCommand
        Dim ArrDato(3) As String
        Dim vSql As String = ""
        Dim Conectar As New BD.ABD


        ' The shared cnn field holds the open connection; the transaction, the reader and the
        ' final Close all go through it.
        cnn = New SqlClient.SqlConnection
        cnn = Conectar.Abrir


        'TRAIGO LISTADO DE ASIENTOS
        vSql = ""
        Dim STR As String = ""
        ' Only the batch text is built here; the whole batch runs on the server in the single
        ' ExecuteReader call below.
        STR = " DECLARE @CODASIENTOELI NUMERIC(25), @CODMONEDA NUMERIC(9), @CODCENTRO NUMERIC(9) " & vbCrLf
        STR = STR & " DECLARE @CODSUCURSAL NUMERIC(9), @FECHAASIENTO DATETIME, @COTIZACION1 NUMERIC(18,5), @COTIZACION2 NUMERIC(18,5) " & vbCrLf
        STR = STR & " DECLARE @CODPLANCUENTA NUMERIC(9), @COMENTARIO CHAR(80) " & vbCrLf
        STR = STR & " DECLARE @CODASIENTO NUMERIC(25), @CODDETASIENTO NUMERIC(9), @IMPORTEH NUMERIC(18,5), @IMPORTED NUMERIC(18,5) " & vbCrLf
        STR = STR & " DECLARE @INICIO DATETIME, @FIN DATETIME, @NUMASIENTO NUMERIC(18) " & vbCrLf
        STR = STR & " DECLARE @CODEMPRESA NUMERIC(18), @CODUSUARIO  NUMERIC(9), @USUARIO NUMERIC(9) " & vbCrLf
        STR = STR & " DECLARE @MARCACIERRE INT, @GENERADO INT, @HISTORICO INT, @ELIMINADO INT, @FECGRA DATETIME, @FECHAINICIO DATETIME, @FECHAFIN DATETIME " & vbCrLf
        ' This table variable collects the NUMASIENTO of each entry reverted in the loop. Both the
        ' header delete and the final SELECT read from it.
        STR = STR & " DECLARE @TABLEASIENTO TABLE (NUMERO NUMERIC(25)) " & vbCrLf
        ' EmpCodigo and UsuCodigo are Long values concatenated as literals. UsuCodigo ends up in
        ' USUELIMINADO of each archive row.
        STR = STR & " SET @CODEMPRESA = " & EmpCodigo & " " & vbCrLf
        STR = STR & " SET @USUARIO = " & UsuCodigo & " " & vbCrLf
        ' The accounting period is read from CONPARAMETRO for the company, and both the cursor and
        ' the header delete are restricted to it.
        STR = STR & " SET @FECHAINICIO = (SELECT INICIO FROM CONPARAMETRO WHERE CODEMPRESA = @CODEMPRESA) " & vbCrLf
        STR = STR & " SET @FECHAFIN = (SELECT FIN FROM CONPARAMETRO WHERE CODEMPRESA = @CODEMPRESA) " & vbCrLf
        ' STATIC makes the cursor work on a snapshot taken when it opens. Setting
        ' CONVENTAS.CODASIENTO to NULL inside the loop therefore does not remove rows still
        ' waiting to be fetched.
        STR = STR & " DECLARE CURSORASIENTOS CURSOR STATIC FOR " & vbCrLf
        ' Grouping by A.CODASIENTO collapses the many CONVENTAS lines that point at one entry into
        ' a single cursor row. The MAX calls carry that entry's header columns through the group.
        STR = STR & "    SELECT MAX(A.CODASIENTO) AS CODASIENTO, MAX(A.CODMONEDA) AS CODMONEDA, " & vbCrLf
        STR = STR & "    MAX(A.CODUSUARIO) AS CODUSUARIO, " & vbCrLf
        STR = STR & "    MAX(A.CODCENTRO) AS CODCENTRO, MAX(A.CODSUCURSAL) AS CODSUCURSAL, " & vbCrLf
        STR = STR & "    MAX(A.NUMASIENTO) AS NUMASIENTO, MAX(A.FECHAASIENTO) AS FECHAASIENTO, " & vbCrLf
        STR = STR & "    MAX(A.COTIZACION2) AS COTIZACION2, MAX(A.COTIZACION1) AS COTIZACION1, " & vbCrLf
        STR = STR & "    MAX(A.MARCACIERRE) AS MARCACIERRE, MAX(A.GENERADO) AS GENERADO, MAX(A.HISTORICO) AS HISTORICO, " & vbCrLf
        STR = STR & "    MAX(A.FECGRA) AS FECGRA, MAX(A.ELIMINADO) AS ELIMINADO " & vbCrLf
        STR = STR & "    FROM CONVENTAS V " & vbCrLf
        STR = STR & "    INNER JOIN SUCURSAL S ON V.CODSUCURSAL = S.CODSUCURSAL " & vbCrLf
        STR = STR & "    INNER JOIN ASIENTOS A ON V.CODASIENTO = A.CODASIENTO " & vbCrLf
        ' condiciones is pasted straight after the company test, so it must be empty or start with
        ' AND. It may use the aliases V, S and A.
        STR = STR & "    WHERE V.CODEMPRESA = @CODEMPRESA  " & condiciones & " " & vbCrLf
        ' Lines with ACCION 1 or 2 or with ANULADO set are skipped, as are lines not linked to an
        ' entry and lines carrying a CODIVA.
        STR = STR & "    AND V.ACCION <> 2 AND V.ACCION <> 1  AND V.ANULADO = 0 " & vbCrLf
        STR = STR & "    AND V.CODASIENTO IS NOT NULL AND V.CODIVA IS NULL " & vbCrLf
        ' Both the entry date and the voucher date must fall inside the period, inclusive at both
        ' ends.
        STR = STR & "    AND A.FECHAASIENTO BETWEEN @FECHAINICIO AND @FECHAFIN " & vbCrLf
        STR = STR & "    AND V.FECCOMPROBANTE BETWEEN @FECHAINICIO AND @FECHAFIN " & vbCrLf
        ' This EXISTS is the only filter that differs from the Clientes variant, which requires
        ' ESTADO = 5 instead; the two methods split the sales by this status.
        STR = STR & "    AND EXISTS (SELECT CODVENTA FROM VENTAS WHERE ESTADO <> 5 AND CODVENTA = V.CODVENTA) " & vbCrLf
        STR = STR & "    GROUP BY A.CODASIENTO " & vbCrLf
        STR = STR & "    ORDER BY A.CODASIENTO " & vbCrLf
        ' Archive keys start one past the current maximum. With ASIENTOSELI's highest
        ' CODASIENTOELI at 40, three reverted entries get 41, 42 and 43; an empty table starts at
        ' 1.
        STR = STR & " SET @CODASIENTOELI = (SELECT ISNULL(MAX(CODASIENTOELI),0) + 1 FROM ASIENTOSELI) " & vbCrLf
        STR = STR & " OPEN CURSORASIENTOS " & vbCrLf
        STR = STR & " FETCH NEXT FROM CURSORASIENTOS INTO @CODASIENTO, @CODMONEDA, @CODUSUARIO, @CODCENTRO, " & vbCrLf
        STR = STR & " @CODSUCURSAL, @NUMASIENTO, @FECHAASIENTO, @COTIZACION1, @COTIZACION2, @MARCACIERRE, @GENERADO, @HISTORICO, @FECGRA, @ELIMINADO " & vbCrLf
        STR = STR & " WHILE @@FETCH_STATUS = 0 " & vbCrLf
        STR = STR & " BEGIN " & vbCrLf
        STR = STR & "    /*ASIENTOELI*/ " & vbCrLf
        ' The header is copied into ASIENTOSELI, stamped with the time of deletion and the
        ' deleting user, before anything is removed.
        STR = STR & "    INSERT INTO ASIENTOSELI (CODASIENTOELI, CODASIENTO, CODSUCURSAL, CODCENTRO, CODUSUARIO, CODEMPRESA, CODMONEDA, NUMASIENTO, " & vbCrLf
        STR = STR & "    FECHAASIENTO, COTIZACION1, COTIZACION2, MARCACIERRE, GENERADO, HISTORICO, FECGRA, FECELIMINADO, USUELIMINADO, ELIMINADO) " & vbCrLf
        STR = STR & "    VALUES (@CODASIENTOELI, @CODASIENTO, @CODSUCURSAL , @CODCENTRO, @CODUSUARIO, @CODEMPRESA, @CODMONEDA, @NUMASIENTO, " & vbCrLf
        STR = STR & "    @FECHAASIENTO, @COTIZACION1, @COTIZACION2,@MARCACIERRE,@GENERADO,@HISTORICO,@FECGRA, GETDATE(),@USUARIO,@ELIMINADO) " & vbCrLf
        STR = STR & "    /*CURSOR DETALLE*/ " & vbCrLf
        ' The detail lines are copied under the same archive key. The INSERT lists no columns, so
        ' DETASIENTOELI's column order must match this SELECT.
        STR = STR & "    INSERT INTO DETASIENTOELI " & vbCrLf
        STR = STR & "    SELECT D.CODDETASIENTO AS CODDETASIENTO,  @CODASIENTOELI, @CODASIENTO, " & vbCrLf
        STR = STR & "    D.CODPLANCUENTA AS CODPLANCUENTA, " & vbCrLf
        STR = STR & "    D.IMPORTED AS IMPORTED, " & vbCrLf
        STR = STR & "    D.IMPORTEH AS IMPORTEH, " & vbCrLf
        STR = STR & "    RTRIM(D.COMENTARIO) AS COMENTARIO " & vbCrLf
        STR = STR & "    FROM DETASIENTO D " & vbCrLf
        STR = STR & "    WHERE D.CODASIENTO = @CODASIENTO " & vbCrLf
        STR = STR & "    /*UPDATE DE CONVENTAS*/ " & vbCrLf
        ' Clearing CODASIENTO makes these sales lines match the CODASIENTO IS NULL filter of the
        ' book readers again.
        STR = STR & "    UPDATE CONVENTAS SET CODASIENTO = NULL " & vbCrLf
        STR = STR & "    WHERE CODASIENTO = @CODASIENTO " & vbCrLf
        STR = STR & "    /*ELIMINACION DE DETASIENTO*/ " & vbCrLf
        ' Only the detail lines are removed here; the header row is handled after the loop.
        STR = STR & "    DELETE FROM DETASIENTO WHERE CODASIENTO = @CODASIENTO " & vbCrLf
        STR = STR & "    /*DELETE FROM ASIENTOS WHERE CODASIENTO = @CODASIENTO */" & vbCrLf
        STR = STR & "    /*Insert en table*/ " & vbCrLf
        STR = STR & "    INSERT INTO @TABLEASIENTO(NUMERO) " & vbCrLf
        STR = STR & "    VALUES(@NUMASIENTO) " & vbCrLf
        ' Advances the archive key so the next fetched entry gets its own value.
        STR = STR & "    SET @CODASIENTOELI = @CODASIENTOELI + 1 " & vbCrLf
        STR = STR & "    FETCH NEXT FROM CURSORASIENTOS INTO @CODASIENTO, @CODMONEDA, @CODUSUARIO, @CODCENTRO, " & vbCrLf
        STR = STR & "    @CODSUCURSAL, @NUMASIENTO, @FECHAASIENTO, @COTIZACION1, @COTIZACION2, @MARCACIERRE, @GENERADO, @HISTORICO, @FECGRA, @ELIMINADO " & vbCrLf
        STR = STR & " END " & vbCrLf
        STR = STR & " CLOSE CURSORASIENTOS " & vbCrLf
        STR = STR & " DEALLOCATE CURSORASIENTOS " & vbCrLf
        ' Deletes headers that have no detail lines left, in this company and period, whose number
        ' was recorded in the loop. Matching against the recorded list is by NUMASIENTO, not
        ' CODASIENTO.
        STR = STR & " DELETE FROM ASIENTOS WHERE " & vbCrLf
        STR = STR & " CODASIENTO NOT IN " & vbCrLf
        STR = STR & " (SELECT CODASIENTO FROM DETASIENTO) " & vbCrLf
        STR = STR & " AND CODEMPRESA = @CODEMPRESA AND FECHAASIENTO BETWEEN @FECHAINICIO AND @FECHAFIN " & vbCrLf
        STR = STR & " AND NUMASIENTO IN (SELECT NUMERO FROM @TABLEASIENTO) " & vbCrLf
        ' Returns one row per reverted entry, each carrying the same total count. With three
        ' reverted entries, three rows come back with CANTIDAD 3; when nothing matched, no row
        ' comes back.
        STR = STR & " SELECT NUMERO, (SELECT COUNT(*) FROM @TABLEASIENTO) AS CANTIDAD FROM @TABLEASIENTO "
        Dim dato As Long
        Dim CUANTAS As Long
        Dim dtb As DataTable
        Dim Tran As SqlTransaction


        ' Every statement of the batch, including the cursor work, runs inside this transaction,
        ' so a rollback undoes the archives, unlinks and deletes together.
        Tran = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "RevertirAsiento")


        sk.Connection = cnn
        sk.Transaction = Tran

        sk.CommandText = STR
        ' SqlCommand.CommandTimeout is counted in seconds.
        sk.CommandTimeout = 300000
        Try
            ' If the batch fails at this call, the transaction is rolled back, the connection
            ' closed and the original exception rethrown.
            dr = sk.ExecuteReader
        Catch ex As Exception
            Try
                Tran.Rollback("RevertirAsiento")
            Finally
                cnn.Close()
            End Try
            Throw
        End Try
        ''UNA VEZ OBTENIO EL CURSOR DE LIBRO PROCEDA CON ESTA PROCESO
        Dim i As Long = 1
        Dim ultimoasiento As Long
        Dim cadena As String = ""
        Try
            ' Each returned number is written at indexes 1, 2, 3 and so on, in the row order of
            ' @TABLEASIENTO. CANT takes the total count, which is the same on every row.
            Do While dr.Read
                CANT = dr!CANTIDAD
                ultimoasiento = dr!NUMERO
                a(i) = dr!NUMERO
                i = i + 1
            Loop
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            dr.Close()
        End Try
        Try
            ' When nothing was reverted, CANT stays 0 and index 1 is set to 0, which marks the
            ' empty case in the returned array.
            If CANT = 0 Then
                a(1) = 0
            End If
            ' The commit comes after the reader has been closed, since SqlClient cannot commit on
            ' a connection that still has an open reader.
            Tran.Commit()
        Catch ex As Exception
            ' If the commit fails, the rollback runs and index 1 becomes -1.
            Try
                Tran.Rollback("RevertirAsiento")
                a(1) = -1
            Catch ex2 As SqlException
                ' When the rollback itself fails while the transaction still has its connection,
                ' the error is shown and the array returned at once. Otherwise execution goes on
                ' through Finally to the return below.
                If Not Tran.Connection Is Nothing Then
                    MsgBox(ex2.ToString)
                    a(1) = -1
                    Return a
                End If
            End Try
        Finally
            dr.Close()
            cnn.Close()
        End Try
        Return a
    End Function

    ''' <summary>
    ''' Uses the same batch and result handling as
    ''' ReversionAsientosLibroVentasMIvaMCuentaPorFechaPorSucursalStock, but is restricted to sales
    ''' whose VENTAS row has ESTADO equal to 5.
    ''' </summary>
    Public Function ReversionAsientosLibroVentasMIvaMCuentaPorFechaPorSucursalClientes(ByVal UsuCodigo As Long, ByVal EmpCodigo As Long, ByVal condiciones As String) As String()
        Dim conexion As New SqlConnection
        Dim cms As SqlCommand
        Dim CANT As Long
        Dim sk As New SqlCommand
        Dim ArrDato(3) As String
        Dim vSql As String = ""
        Dim Conectar As New BD.ABD


        cnn = New SqlClient.SqlConnection
        cnn = Conectar.Abrir


        'TRAIGO LISTADO DE ASIENTOS
        vSql = ""
        Dim STR As String = ""
        STR = " DECLARE @CODASIENTOELI NUMERIC(25), @CODMONEDA NUMERIC(9), @CODCENTRO NUMERIC(9) " & vbCrLf
        STR = STR & " DECLARE @CODSUCURSAL NUMERIC(9), @FECHAASIENTO DATETIME, @COTIZACION1 NUMERIC(18,5), @COTIZACION2 NUMERIC(18,5) " & vbCrLf
        STR = STR & " DECLARE @CODPLANCUENTA NUMERIC(9), @COMENTARIO CHAR(80) " & vbCrLf
        STR = STR & " DECLARE @CODASIENTO NUMERIC(25), @CODDETASIENTO NUMERIC(9), @IMPORTEH NUMERIC(18,5), @IMPORTED NUMERIC(18,5) " & vbCrLf
        STR = STR & " DECLARE @INICIO DATETIME, @FIN DATETIME, @NUMASIENTO NUMERIC(18) " & vbCrLf
        STR = STR & " DECLARE @CODEMPRESA NUMERIC(18), @CODUSUARIO  NUMERIC(9), @USUARIO NUMERIC(9) " & vbCrLf
        STR = STR & " DECLARE @MARCACIERRE INT, @GENERADO INT, @HISTORICO INT, @ELIMINADO INT, @FECGRA DATETIME, @FECHAINICIO DATETIME, @FECHAFIN DATETIME " & vbCrLf
        STR = STR & " DECLARE @TABLEASIENTO TABLE (NUMERO NUMERIC(25)) " & vbCrLf
        STR = STR & " SET @CODEMPRESA = " & EmpCodigo & " " & vbCrLf
        STR = STR & " SET @USUARIO = " & UsuCodigo & " " & vbCrLf
        STR = STR & " SET @FECHAINICIO = (SELECT INICIO FROM CONPARAMETRO WHERE CODEMPRESA = @CODEMPRESA) " & vbCrLf
        STR = STR & " SET @FECHAFIN = (SELECT FIN FROM CONPARAMETRO WHERE CODEMPRESA = @CODEMPRESA) " & vbCrLf
        STR = STR & " DECLARE CURSORASIENTOS CURSOR STATIC FOR " & vbCrLf
        STR = STR & "    SELECT MAX(A.CODASIENTO) AS CODASIENTO, MAX(A.CODMONEDA) AS CODMONEDA, " & vbCrLf
        STR = STR & "    MAX(A.CODUSUARIO) AS CODUSUARIO, " & vbCrLf
        STR = STR & "    MAX(A.CODCENTRO) AS CODCENTRO, MAX(A.CODSUCURSAL) AS CODSUCURSAL, " & vbCrLf
        STR = STR & "    MAX(A.NUMASIENTO) AS NUMASIENTO, MAX(A.FECHAASIENTO) AS FECHAASIENTO, " & vbCrLf
        STR = STR & "    MAX(A.COTIZACION2) AS COTIZACION2, MAX(A.COTIZACION1) AS COTIZACION1, " & vbCrLf
        STR = STR & "    MAX(A.MARCACIERRE) AS MARCACIERRE, MAX(A.GENERADO) AS GENERADO, MAX(A.HISTORICO) AS HISTORICO, " & vbCrLf
        STR = STR & "    MAX(A.FECGRA) AS FECGRA, MAX(A.ELIMINADO) AS ELIMINADO " & vbCrLf
        ' The comma-separated tables, joined by conditions in the WHERE clause, select the same
        ' rows as the INNER JOINs in the Stock variant.
        STR = STR & "    FROM CONVENTAS V, SUCURSAL S, ASIENTOS A " & vbCrLf
        STR = STR & "    WHERE V.CODSUCURSAL = S.CODSUCURSAL " & vbCrLf
        STR = STR & "    AND V.CODASIENTO = A.CODASIENTO " & vbCrLf
        STR = STR & "    AND V.CODEMPRESA = @CODEMPRESA  " & condiciones & " " & vbCrLf
        STR = STR & "    AND V.ACCION <> 2 AND V.ACCION <> 1  AND V.ANULADO = 0 " & vbCrLf
        STR = STR & "    AND V.CODASIENTO IS NOT NULL AND V.CODIVA IS NULL " & vbCrLf
        ' This is the one filter that differs from the Stock variant: ESTADO = 5 here instead of
        ' ESTADO <> 5.
        STR = STR & "    AND EXISTS (SELECT CODVENTA FROM VENTAS WHERE ESTADO = 5 AND CODVENTA = V.CODVENTA) " & vbCrLf
        STR = STR & "    AND A.FECHAASIENTO BETWEEN @FECHAINICIO AND @FECHAFIN " & vbCrLf
        STR = STR & "    AND V.FECCOMPROBANTE BETWEEN @FECHAINICIO AND @FECHAFIN " & vbCrLf
        STR = STR & "    GROUP BY A.CODASIENTO " & vbCrLf
        STR = STR & "    ORDER BY A.CODASIENTO " & vbCrLf
        ' As in the Stock variant, archive keys continue one past the current ASIENTOSELI maximum,
        ' or start at 1 on an empty table.
        STR = STR & " SET @CODASIENTOELI = (SELECT ISNULL(MAX(CODASIENTOELI),0) + 1 FROM ASIENTOSELI) " & vbCrLf
        STR = STR & " OPEN CURSORASIENTOS " & vbCrLf
        STR = STR & " FETCH NEXT FROM CURSORASIENTOS INTO @CODASIENTO, @CODMONEDA, @CODUSUARIO, @CODCENTRO, " & vbCrLf
        STR = STR & " @CODSUCURSAL, @NUMASIENTO, @FECHAASIENTO, @COTIZACION1, @COTIZACION2, @MARCACIERRE, @GENERADO, @HISTORICO, @FECGRA, @ELIMINADO " & vbCrLf
        STR = STR & " WHILE @@FETCH_STATUS = 0 " & vbCrLf
        STR = STR & " BEGIN " & vbCrLf
        STR = STR & "    /*ASIENTOELI*/ " & vbCrLf
        STR = STR & "    INSERT INTO ASIENTOSELI (CODASIENTOELI, CODASIENTO, CODSUCURSAL, CODCENTRO, CODUSUARIO, CODEMPRESA, CODMONEDA, NUMASIENTO, " & vbCrLf
        STR = STR & "    FECHAASIENTO, COTIZACION1, COTIZACION2, MARCACIERRE, GENERADO, HISTORICO, FECGRA, FECELIMINADO, USUELIMINADO, ELIMINADO) " & vbCrLf
        STR = STR & "    VALUES (@CODASIENTOELI, @CODASIENTO, @CODSUCURSAL , @CODCENTRO, @CODUSUARIO, @CODEMPRESA, @CODMONEDA, @NUMASIENTO, " & vbCrLf
        STR = STR & "    @FECHAASIENTO, @COTIZACION1, @COTIZACION2,@MARCACIERRE,@GENERADO,@HISTORICO,@FECGRA, GETDATE(),@USUARIO,@ELIMINADO) " & vbCrLf
        STR = STR & "    /*CURSOR DETALLE*/ " & vbCrLf
        STR = STR & "    INSERT INTO DETASIENTOELI " & vbCrLf
        STR = STR & "    SELECT D.CODDETASIENTO AS CODDETASIENTO,  @CODASIENTOELI, @CODASIENTO, " & vbCrLf
        STR = STR & "    D.CODPLANCUENTA AS CODPLANCUENTA, " & vbCrLf
        STR = STR & "    D.IMPORTED AS IMPORTED, " & vbCrLf
        STR = STR & "    D.IMPORTEH AS IMPORTEH, " & vbCrLf
        STR = STR & "    RTRIM(D.COMENTARIO) AS COMENTARIO " & vbCrLf
        STR = STR & "    FROM DETASIENTO D " & vbCrLf
        STR = STR & "    WHERE D.CODASIENTO = @CODASIENTO " & vbCrLf
        STR = STR & "    /*UPDATE DE CONVENTAS*/ " & vbCrLf
        STR = STR & "    UPDATE CONVENTAS SET CODASIENTO = NULL " & vbCrLf
        STR = STR & "    WHERE CODASIENTO = @CODASIENTO " & vbCrLf
        STR = STR & "    /*ELIMINACION DE DETASIENTO*/ " & vbCrLf
        STR = STR & "    DELETE FROM DETASIENTO WHERE CODASIENTO = @CODASIENTO " & vbCrLf
        STR = STR & "    /*DELETE FROM ASIENTOS WHERE CODASIENTO = @CODASIENTO */" & vbCrLf
        STR = STR & "    /*Insert en table*/ " & vbCrLf
        STR = STR & "    INSERT INTO @TABLEASIENTO(NUMERO) " & vbCrLf
        STR = STR & "    VALUES(@NUMASIENTO) " & vbCrLf
        STR = STR & "    SET @CODASIENTOELI = @CODASIENTOELI + 1 " & vbCrLf
        STR = STR & "    FETCH NEXT FROM CURSORASIENTOS INTO @CODASIENTO, @CODMONEDA, @CODUSUARIO, @CODCENTRO, " & vbCrLf
        STR = STR & "    @CODSUCURSAL, @NUMASIENTO, @FECHAASIENTO, @COTIZACION1, @COTIZACION2, @MARCACIERRE, @GENERADO, @HISTORICO, @FECGRA, @ELIMINADO " & vbCrLf
        STR = STR & " END " & vbCrLf
        STR = STR & " CLOSE CURSORASIENTOS " & vbCrLf
        STR = STR & " DEALLOCATE CURSORASIENTOS " & vbCrLf
        STR = STR & " DELETE FROM ASIENTOS WHERE " & vbCrLf
        STR = STR & " CODASIENTO NOT IN " & vbCrLf
        STR = STR & " (SELECT CODASIENTO FROM DETASIENTO) " & vbCrLf
        STR = STR & " AND CODEMPRESA = @CODEMPRESA AND FECHAASIENTO BETWEEN @FECHAINICIO AND @FECHAFIN " & vbCrLf
        STR = STR & " AND NUMASIENTO IN (SELECT NUMERO FROM @TABLEASIENTO) " & vbCrLf
        ' The result has the same shape as in the Stock variant: one row per reverted NUMASIENTO,
        ' with the total in CANTIDAD.
        STR = STR & " SELECT NUMERO, (SELECT COUNT(*) FROM @TABLEASIENTO) AS CANTIDAD FROM @TABLEASIENTO "
        Dim dato As Long
        Dim CUANTAS As Long
        Dim dtb As DataTable
        Dim Tran As SqlTransaction


        ' The whole batch, cursor included, runs in this named transaction, so one rollback undoes
        ' every archive, unlink and delete.
        Tran = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "RevertirAsiento")


        sk.Connection = cnn
        sk.Transaction = Tran

        sk.CommandText = STR
        sk.CommandTimeout = 300000
        Try
            dr = sk.ExecuteReader
        Catch ex As Exception
            Try
                Tran.Rollback("RevertirAsiento")
            Finally
                cnn.Close()
            End Try
            Throw
        End Try
        ''UNA VEZ OBTENIO EL CURSOR DE LIBRO PROCEDA CON ESTA PROCESO
        Dim i As Long = 1
        Dim ultimoasiento As Long
        Dim cadena As String = ""
        Try
            Do While dr.Read
                ' CANT takes the total count, the same on every row, while the numbers fill
                ' indexes 1, 2, 3 and so on in row order.
                CANT = dr!CANTIDAD
                ultimoasiento = dr!NUMERO
                a(i) = dr!NUMERO
                i = i + 1
            Loop
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            dr.Close()
        End Try
        Try
            ' With nothing reverted, CANT stays 0 and index 1 is set to 0 before the commit.
            If CANT = 0 Then
                a(1) = 0
            End If
            Tran.Commit()
        Catch ex As Exception
            Try
                Tran.Rollback("RevertirAsiento")
                a(1) = -1
            Catch ex2 As SqlException
                ' A failed rollback is shown and returned at once only while the transaction still
                ' has its connection; otherwise the method falls through to Finally and the
                ' return.
                If Not Tran.Connection Is Nothing Then
                    MsgBox(ex2.ToString)
                    a(1) = -1
                    Return a
                End If
            End Try
        Finally
            dr.Close()
            cnn.Close()
        End Try
        Return a
    End Function

End Class
