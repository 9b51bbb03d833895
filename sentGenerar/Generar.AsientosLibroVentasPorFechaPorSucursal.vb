Imports Microsoft.VisualBasic
Imports System
Imports System.Data.SqlClient
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Math
Partial Public Class Generar

#Region "VARIABLES LOCALES"
#End Region

#Region "Asientos del Libro de Ventas Por Fecha y Sucursal Moneda Extranjera"

    ''' <summary>
    ''' Turns the company's unposted sales of the accounting period into journal entries by running
    ''' one T-SQL batch inside a transaction, and the second function undoes that posting.
    ''' Generation creates one entry per voucher date and branch, stamped with today's
    ''' principal-currency sale rates. It books debit, credit and VAT amounts per account, links the
    ''' sales to their entry and returns the first and last entry numbers. Reversion archives the
    ''' linked entries and their details, unlinks the sales, deletes the details and the emptied
    ''' headers, and returns the archived numbers. Both functions open the class-level connection
    ''' themselves, use the class-level reader and close the connection on exit.
    ''' </summary>
    Public Function GenerarAsientosLibroVentasMIvaMCuentaPorFechaPorSucursal(ByVal UsuCodigo As Long, ByVal EmpCodigo As Long, ByVal SucCodigo As Long, ByVal Codigo_Centro_De_Costos As Long, ByVal candecimal As Integer, ByVal condiciones As String, ByVal codMonedaPrincipal As Long) As String()

        ' AsientoInicio and AsientoFin receive the first and last NUMASIENTO written by the batch.
        ' When no group is processed, the batch returns AsientoFin as 0 from its SET @ASIENTOFIN =
        ' 0 default.
        Dim AsientoInicio As Long
        Dim AsientoFin As Long
        ' Only indexes 1 and 2 are filled, with the start and end entry numbers. They hold 0 and 0
        ' when nothing was posted, and -1 and -1 when the result row cannot be read or the commit
        ' fails. Values are stored as strings because of the return type.
        Dim res(3) As String
        ' Holds how many entries (date and branch groups) the batch created, which decides between
        ' the empty result and the start/end range.
        Dim Contador As Long
        ' condiciones is concatenated verbatim after an existing predicate in the group cursor, in
        ' all three parts of the detail cursor and in the sales update. It must therefore be empty
        ' or begin with AND. Only the aliases V and S exist in every one of those queries, so the
        ' fragment must stay within them to be valid everywhere and to select the same sales in
        ' each place.
        Dim sentenciaSQL As String = ""
        ' The two principal-currency rates are kept as strings because they are spliced into the
        ' SQL text as numeric literals.
        Dim cotizacionPrincipal1 As String
        Dim cotizacionPrincipal2 As String


        '/* Moneda Principal */'
        Dim tablaCotPrincipal As DataTable = New DataTable
        ' Looks up the principal currency's rate for today's date. Only row 0 of the "Table"
        ' result is read, so the lookup must return at least one row, or Rows(0) throws before any
        ' connection is opened.
        tablaCotPrincipal = sentFuncion.Moneda_Cotizacion(EmpCodigo, codMonedaPrincipal, Now.ToShortDateString()).Tables("Table")
        cotizacionPrincipal1 = tablaCotPrincipal.Rows(0).Item("Cotizacion1venta")
        ' Removes thousands separators first and then turns the decimal comma into a dot, so
        ' 1.234,56 becomes 1234,56 and then 1234.56, a valid T-SQL numeric literal. Doing the
        ' steps in the other order would also strip the decimal point.
        cotizacionPrincipal1 = cotizacionPrincipal1.Replace(".", "")
        cotizacionPrincipal1 = cotizacionPrincipal1.Replace(",", ".")

        ' Same conversion for the second sale rate. The two results become COTIZACION1 and
        ' COTIZACION2 of every entry header created in this run.
        cotizacionPrincipal2 = tablaCotPrincipal.Rows(0).Item("Cotizacion2venta")
        cotizacionPrincipal2 = cotizacionPrincipal2.Replace(".", "")
        cotizacionPrincipal2 = cotizacionPrincipal2.Replace(",", ".")

        ' The connection is the one returned by aBD.Abrir, so the New SqlConnection assigned just
        ' before is discarded. cnn is the class-level field that the Finally blocks below close.
        Dim aBD As New BD.ABD
        cnn = New SqlConnection
        cnn = aBD.Abrir
        ' The batch reads the period bounds from CONPARAMETRO. A static cursor then groups
        ' qualifying sales by voucher date and branch, ordered by date and then branch number.
        ' Qualifying means ACCION not 1 or 2, not voided, no entry yet, no CODIVA, with detail
        ' lines and inside the period. CODASIENTO continues from the global maximum in ASIENTOS,
        ' while NUMASIENTO continues from the maximum for this company and period. Example: with
        ' 41 as that maximum and three groups, entries 42, 43 and 44 are created and the final
        ' SELECT returns 3, 42, 44.
        sentenciaSQL = " DECLARE @CODCONVENTAS NUMERIC(25), @NUMVENTA NUMERIC(18) " & vbCrLf & _
                        " DECLARE @CODCOMPROBANTE NUMERIC(9), @CODMONEDA NUMERIC(9), @CODCENTRO NUMERIC(9) " & vbCrLf & _
                        " DECLARE @CODSUCURSAL NUMERIC(9), @FECHACOMPROBANTE DATETIME, @COTIZACION1 NUMERIC(18,5), @COTIZACION2 NUMERIC(18,5) " & vbCrLf & _
                        " DECLARE @CODPLANCUENTA NUMERIC(9), @COMENTARIO CHAR(80), @ORDEN INT " & vbCrLf & _
                        " DECLARE @CODASIENTO NUMERIC(25), @CODDETASIENTO NUMERIC(9), @IMPORTEH NUMERIC(18,5), @IMPORTED NUMERIC(18,5) " & vbCrLf & _
                        " DECLARE @INICIO DATETIME, @FIN DATETIME, @NUMASIENTO NUMERIC(18) " & vbCrLf & _
                        " DECLARE @CODEMPRESA NUMERIC(18), @CODMONEDAP NUMERIC(9), @COTIZACION1P NUMERIC(18,5), @COTIZACION2P NUMERIC(18,5) " & vbCrLf & _
                        " DECLARE @IMPORTE NUMERIC(18,5), @CODUSUARIO  NUMERIC(9), @NUMSUCURSAL CHAR(5), @ORDENFECHA DATETIME " & vbCrLf & _
                        " DECLARE @CONTADOR INT, @ASIENTOINICIO NUMERIC(25), @ASIENTOFIN NUMERIC(25) " & vbCrLf & _
                        " SET @CONTADOR = 0 " & vbCrLf & _
                        " SET @CODEMPRESA = " & EmpCodigo & " " & vbCrLf & _
                        " SET @CODUSUARIO = " & UsuCodigo & "  " & vbCrLf & _
                        " SET @CODCENTRO =  " & Codigo_Centro_De_Costos & "  " & vbCrLf & _
                        " SET @CODMONEDAP = " & codMonedaPrincipal & "  " & vbCrLf & _
                        " SET @COTIZACION1P = " & cotizacionPrincipal1 & "  " & vbCrLf & _
                        " SET @COTIZACION2P = " & cotizacionPrincipal2 & " " & vbCrLf & _
                        " SET @INICIO = (SELECT PA.INICIO FROM CONPARAMETRO PA WHERE CODEMPRESA = @CODEMPRESA) " & vbCrLf & _
                        " SET @FIN    = (SELECT PA.FIN FROM CONPARAMETRO PA WHERE CODEMPRESA = @CODEMPRESA) " & vbCrLf & _
                        " DECLARE CURSORASIENTOS CURSOR STATIC FOR " & vbCrLf & _
                        " SELECT V.CODSUCURSAL AS CODSUCURSAL, " & vbCrLf & _
                        " MAX(S.NUMSUCURSAL) AS NUMSUCURSAL, " & vbCrLf & _
                        " CAST(V.FECCOMPROBANTE AS DATETIME) AS FECHACOMPROBANTE, " & vbCrLf & _
                        " CAST(MAX(V.FECCOMPROBANTE)AS DATETIME) AS ORDENFECHA, MAX(V.CODCENTRO) AS CODCENTRO " & vbCrLf & _
                        " FROM CONVENTAS V, CONVENTASDETALLE VD, SUCURSAL S " & vbCrLf & _
                        " WHERE V.CODCONVENTAS = VD.CODCONVENTAS " & vbCrLf & _
                        " AND V.CODSUCURSAL = S.CODSUCURSAL " & vbCrLf & _
                        " AND V.CODEMPRESA = @CODEMPRESA " & vbCrLf & _
                        " AND V.ACCION <> 2 AND V.ACCION <> 1  AND V.ANULADO = 0 " & vbCrLf & _
                        " AND V.CODASIENTO IS NULL AND V.CODIVA IS NULL " & vbCrLf & _
                        " AND V.CODCONVENTAS IN(SELECT CODCONVENTAS FROM CONVENTASDETALLE)  " & condiciones & " " & vbCrLf & _
                        " AND V.FECCOMPROBANTE BETWEEN @INICIO AND @FIN " & vbCrLf & _
                        " GROUP BY V.FECCOMPROBANTE, V.CODSUCURSAL " & vbCrLf & _
                        " ORDER BY ORDENFECHA, NUMSUCURSAL " & vbCrLf & _
                        " SET @CODASIENTO = (SELECT ISNULL(MAX(CODASIENTO),0) + 1 FROM ASIENTOS) " & vbCrLf & _
                        " SET @NUMASIENTO  = (SELECT ISNULL(MAX(NUMASIENTO),0) AS MAXIMO FROM ASIENTOS " & vbCrLf & _
                        " WHERE CODEMPRESA = @CODEMPRESA AND FECHAASIENTO BETWEEN @INICIO AND @FIN) + 1 " & vbCrLf & _
                        " SET @ASIENTOINICIO = @NUMASIENTO " & vbCrLf & _
                        " SET @ASIENTOFIN = 0 " & vbCrLf & _
                        " OPEN CURSORASIENTOS " & vbCrLf & _
                        " FETCH NEXT FROM CURSORASIENTOS INTO @CODSUCURSAL, @NUMSUCURSAL, @FECHACOMPROBANTE, @ORDENFECHA, @CODCENTRO " & vbCrLf & _
                        " WHILE @@FETCH_STATUS = 0 " & vbCrLf & _
                        " BEGIN " & vbCrLf & _
                        " /*ASIENTO*/ " & vbCrLf & _
                        " INSERT INTO ASIENTOS(CODASIENTO, CODMONEDA, CODUSUARIO, CODCENTRO, CODSUCURSAL, NUMASIENTO, " & vbCrLf & _
                        " CODEMPRESA, FECHAASIENTO, COTIZACION1, COTIZACION2, MARCACIERRE, GENERADO, HISTORICO, FECGRA, ELIMINADO) " & vbCrLf & _
                        " VALUES (@CODASIENTO, @CODMONEDAP , @CODUSUARIO, @CODCENTRO, @CODSUCURSAL, @NUMASIENTO, " & vbCrLf & _
                        " @CODEMPRESA, @FECHACOMPROBANTE, @COTIZACION1P, @COTIZACION2P,0,1,0,GETDATE(),0) " & vbCrLf & _
                        " SET @COMENTARIO = 'Ventas del dia ' + CONVERT(VARCHAR(10),@FECHACOMPROBANTE,103) + ' de Sucursal ' + @NUMSUCURSAL " & vbCrLf & _
                        " SET @CODDETASIENTO = 0 " & vbCrLf & _
                        " /*CURSOR DETALLE*/ " & vbCrLf & _
                        " DECLARE CURSORDETALLE CURSOR STATIC FOR " & vbCrLf & _
                        " SELECT VD.CODPLANCUENTA AS CODPLANCUENTA, " & vbCrLf & _
                        " SUM(ISNULL(VD.IMPORTEEXENTO * V.COTIZACION1,0)) + SUM(ISNULL(VD.IMPORTENETOGRAVADO * V.COTIZACION1,0)) AS IMPORTE , " & vbCrLf & _
                        " 0 AS ORDEN " & vbCrLf & _
                        " FROM CONVENTAS V, CONVENTASDETALLE VD, SUCURSAL S " & vbCrLf & _
                        " WHERE V.CODCONVENTAS = VD.CODCONVENTAS " & vbCrLf & _
                        " AND V.CODSUCURSAL = S.CODSUCURSAL " & vbCrLf & _
                        " AND V.CODEMPRESA = @CODEMPRESA " & vbCrLf & _
                        " AND V.ACCION <> 2 AND V.ACCION <> 1  AND V.ANULADO = 0 " & vbCrLf & _
                        " AND V.CODASIENTO IS NULL AND V.CODIVA IS NULL " & vbCrLf & _
                        " AND V.CODCONVENTAS IN(SELECT CODCONVENTAS FROM CONVENTASDETALLE) " & vbCrLf & _
                        " AND VD.TIPOMOVIMIENTO = 0  /*Detalle Debe*/ " & vbCrLf & _
                        " AND V.FECCOMPROBANTE BETWEEN @INICIO AND @FIN " & vbCrLf & _
                        " AND V.FECCOMPROBANTE = @FECHACOMPROBANTE AND V.CODSUCURSAL = @CODSUCURSAL  " & condiciones & " " & vbCrLf & _
                        " GROUP BY V.FECCOMPROBANTE, V.CODSUCURSAL, VD.CODPLANCUENTA " & vbCrLf & _
                        " UNION ALL " & vbCrLf & _
                        " SELECT VD.CODPLANCUENTA AS CODPLANCUENTA, " & vbCrLf & _
                        " SUM(ISNULL(VD.IMPORTEEXENTO * V.COTIZACION1,0)) + SUM(ISNULL(VD.IMPORTENETOGRAVADO * V.COTIZACION1,0)) AS IMPORTE , " & vbCrLf & _
                        " 1 AS ORDEN " & vbCrLf & _
                        " FROM CONVENTAS V, CONVENTASDETALLE VD, SUCURSAL S " & vbCrLf & _
                        " WHERE V.CODCONVENTAS = VD.CODCONVENTAS " & vbCrLf & _
                        " AND V.CODSUCURSAL = S.CODSUCURSAL " & vbCrLf & _
                        " AND V.CODEMPRESA = @CODEMPRESA " & vbCrLf & _
                        " AND V.ACCION <> 2 AND V.ACCION <> 1  AND V.ANULADO = 0 " & vbCrLf & _
                        " AND V.CODASIENTO IS NULL AND V.CODIVA IS NULL " & vbCrLf & _
                        " AND V.CODCONVENTAS IN(SELECT CODCONVENTAS FROM CONVENTASDETALLE) " & vbCrLf & _
                        " AND VD.TIPOMOVIMIENTO = 1 /*Detalle Haber*/ " & vbCrLf & _
                        " AND V.FECCOMPROBANTE BETWEEN @INICIO AND @FIN " & vbCrLf & _
                        " AND V.FECCOMPROBANTE = @FECHACOMPROBANTE AND V.CODSUCURSAL = @CODSUCURSAL   " & condiciones & vbCrLf & _
                        " GROUP BY V.FECCOMPROBANTE, V.CODSUCURSAL, VD.CODPLANCUENTA " & vbCrLf & _
                        " UNION ALL " & vbCrLf & _
                        " SELECT ISNULL(I.CUENTADEBE,0) AS CODPLANCUENTA, " & vbCrLf & _
                        " SUM(ISNULL(M.IMPUESTO * V.COTIZACION1,0)) + 0 AS IMPORTE, " & vbCrLf & _
                        " 1 AS ORDEN  /*Detalle haber Importe Iva*/ " & vbCrLf & _
                        " FROM CONVENTAS V, IVA I , MAGICIVA M, SUCURSAL S " & vbCrLf & _
                        " WHERE V.CODCONVENTAS = M.CODCONVENTAS " & vbCrLf & _
                        " AND V.CODSUCURSAL = S.CODSUCURSAL " & vbCrLf & _
                        " AND I.CODIVA = M.CODIVA " & vbCrLf & _
                        " AND V.CODEMPRESA = @CODEMPRESA " & vbCrLf & _
                        " AND V.ACCION <> 2 AND V.ACCION <> 1  AND V.ANULADO = 0 " & vbCrLf & _
                        " AND V.CODASIENTO IS NULL AND V.CODIVA IS NULL " & vbCrLf & _
                        " AND V.CODCONVENTAS IN(SELECT CODCONVENTAS FROM CONVENTASDETALLE) " & vbCrLf & _
                        " AND V.FECCOMPROBANTE BETWEEN @INICIO AND @FIN " & vbCrLf & _
                        " AND V.FECCOMPROBANTE = @FECHACOMPROBANTE AND V.CODSUCURSAL = @CODSUCURSAL   " & condiciones & " " & vbCrLf & _
                        " GROUP BY V.FECCOMPROBANTE, V.CODSUCURSAL,  I.CUENTADEBE " & vbCrLf & _
                        " ORDER BY ORDEN " & vbCrLf & _
                        " OPEN CURSORDETALLE " & vbCrLf & _
                        " FETCH NEXT FROM CURSORDETALLE INTO @CODPLANCUENTA, @IMPORTE, @ORDEN " & vbCrLf & _
                        " WHILE @@FETCH_STATUS = 0 " & vbCrLf & _
                        " BEGIN " & vbCrLf & _
                        " IF @ORDEN = 0 " & vbCrLf & _
                        " BEGIN " & vbCrLf & _
                        " SET @CODDETASIENTO = @CODDETASIENTO + 1 " & vbCrLf & _
                        " INSERT INTO DETASIENTO(CODDETASIENTO,CODASIENTO,CODPLANCUENTA,COMENTARIO,IMPORTED,IMPORTEH,ELIMINADO) " & vbCrLf & _
                        " VALUES(@CODDETASIENTO,@CODASIENTO,@CODPLANCUENTA,@COMENTARIO, @IMPORTE,0,0) " & vbCrLf & _
                        " END " & vbCrLf & _
                        " ELSE " & vbCrLf & _
                        " BEGIN " & vbCrLf & _
                        " SET @CODDETASIENTO = @CODDETASIENTO + 1 " & vbCrLf & _
                        " INSERT INTO DETASIENTO(CODDETASIENTO,CODASIENTO,CODPLANCUENTA,COMENTARIO,IMPORTED,IMPORTEH,ELIMINADO) " & vbCrLf & _
                        " VALUES(@CODDETASIENTO,@CODASIENTO,@CODPLANCUENTA,@COMENTARIO, 0,@IMPORTE,0) " & vbCrLf & _
                        " END " & vbCrLf & _
                        " FETCH NEXT FROM CURSORDETALLE INTO @CODPLANCUENTA, @IMPORTE, @ORDEN " & vbCrLf & _
                        " END " & vbCrLf & _
                        " CLOSE CURSORDETALLE " & vbCrLf & _
                        " DEALLOCATE CURSORDETALLE " & vbCrLf & _
                        " /*UPDATE DE CONVENTAS*/ " & vbCrLf & _
                        " UPDATE CONVENTAS SET CODASIENTO = @CODASIENTO " & vbCrLf & _
                        " WHERE CODCONVENTAS IN(SELECT V.CODCONVENTAS FROM CONVENTAS V, CONVENTASDETALLE VD, SUCURSAL S " & vbCrLf & _
                        " WHERE V.CODCONVENTAS = VD.CODCONVENTAS " & vbCrLf & _
                        " AND V.CODSUCURSAL = S.CODSUCURSAL " & vbCrLf & _
                        " AND V.CODEMPRESA = @CODEMPRESA " & vbCrLf & _
                        " AND V.ACCION <> 2 AND V.ACCION <> 1  AND V.ANULADO = 0 " & vbCrLf & _
                        " AND V.CODASIENTO IS NULL AND V.CODIVA IS NULL " & vbCrLf & _
                        " AND V.FECCOMPROBANTE BETWEEN @INICIO AND @FIN " & vbCrLf & _
                        " AND V.FECCOMPROBANTE = @FECHACOMPROBANTE AND V.CODSUCURSAL = @CODSUCURSAL   " & condiciones & " " & vbCrLf & _
                        " AND V.CODCONVENTAS IN(SELECT CODCONVENTAS FROM CONVENTASDETALLE) GROUP BY V.CODCONVENTAS ) " & vbCrLf & _
                        " SET @ASIENTOFIN = @NUMASIENTO " & vbCrLf & _
                        " SET @CODASIENTO = @CODASIENTO + 1 " & vbCrLf & _
                        " SET @NUMASIENTO = @NUMASIENTO + 1 " & vbCrLf & _
                        " SET @CODDETASIENTO = 0 " & vbCrLf & _
                        " SET @CONTADOR = @CONTADOR + 1 " & vbCrLf & _
                        " FETCH NEXT FROM CURSORASIENTOS INTO @CODSUCURSAL, @NUMSUCURSAL, @FECHACOMPROBANTE, @ORDENFECHA, @CODCENTRO " & vbCrLf & _
                        " END " & vbCrLf & _
                        " CLOSE CURSORASIENTOS " & vbCrLf & _
                        " DEALLOCATE CURSORASIENTOS " & vbCrLf & _
                        " SELECT @CONTADOR AS CONTADOR, @ASIENTOINICIO AS ASIENTOINICIO, @ASIENTOFIN AS ASIENTOFIN "

        Dim tr As SqlTransaction
        Dim cmd As New SqlCommand
        Try
            ' The named transaction wraps the whole batch, so headers, detail lines and sales
            ' links are committed or rolled back together. The same name is passed to Rollback
            ' below.
            tr = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "GenerarAsiento")
            cmd.Connection = cnn
            cmd.Transaction = tr
            ' For each group the batch inserts a header and then sums detail amounts per account,
            ' each converted with the sale's own COTIZACION1. TIPOMOVIMIENTO 0 rows (ORDEN 0) go
            ' to IMPORTED. TIPOMOVIMIENTO 1 rows and the MAGICIVA tax amounts booked to
            ' IVA.CUENTADEBE (ORDEN 1) go to IMPORTEH. ORDER BY ORDEN writes debits first, and
            ' CODDETASIENTO restarts at 1 for each entry. The grouped sales then receive
            ' CODASIENTO, so later runs skip them.
            cmd.CommandText = sentenciaSQL
            ' CommandTimeout is in seconds, so the batch may run for a very long time before the
            ' client gives up.
            cmd.CommandTimeout = 300000
            ' The INSERT and UPDATE statements produce no result sets, so the reader's only result
            ' is the batch's final SELECT, which always yields exactly one row.
            dr = cmd.ExecuteReader
            Dim dtDatos As String = ""
            Try
                ' A failure reading the row (for example a conversion error) returns -1 and -1 at
                ' once. The inner and outer Finally blocks still close the reader and the
                ' connection, and Commit is never reached.
                dr.Read()
                Contador = dr("CONTADOR")
                AsientoInicio = dr("ASIENTOINICIO")
                AsientoFin = dr("ASIENTOFIN")
            Catch ex As Exception
                MsgBox(ex.ToString)
                res(1) = -1
                res(2) = -1
                Return res
            Finally
                dr.Close()
            End Try
            Try
                ' Contador 0 means the group cursor found no qualifying sales, so nothing was
                ' inserted or updated. The function returns 0 and 0 through the Finally blocks
                ' without calling Commit.
                If Contador = 0 Then
                    res(1) = 0
                    res(2) = 0
                    Return res
                Else
                    ' Entries AsientoInicio through AsientoFin form a contiguous range, for
                    ' example 42 to 44.
                    res(1) = AsientoInicio
                    res(2) = AsientoFin
                End If
                ' Commit runs only after both values are stored, so a commit failure overwrites
                ' them with -1 in the Catch.
                tr.Commit()
            Catch ex As Exception
                res(1) = -1
                res(2) = -1
                Try
                    ' Rolls back by the transaction name. If that throws a SqlException while the
                    ' transaction still has a connection, the error is shown and -1 is returned.
                    tr.Rollback("GenerarAsiento")
                Catch ex2 As SqlException
                    ' SqlTransaction.Connection becomes Nothing once the transaction is no longer
                    ' usable, and in that case the rollback error is not shown.
                    If tr.Connection IsNot Nothing Then
                        MsgBox(ex2.ToString)
                        res(1) = -1
                        res(2) = -1
                        Return res
                    End If
                Finally
                End Try
            Finally
                ' Closing an already closed reader or connection has no effect, so these repeated
                ' closes are harmless.
                dr.Close()
                cnn.Close()
            End Try
        Catch ex As Exception
            ' Errors from BeginTransaction or ExecuteReader, such as a SQL error in the batch or a
            ' timeout, land here. In that case indexes 1 and 2 of res stay Nothing.
            MsgBox(ex.ToString)
        Finally
            cnn.Close()
        End Try
        ' Index 1 of the returned array is the first entry number, 0 or -1, and index 2 is the
        ' last entry number, 0 or -1.
        Return res
    End Function

    '        '/* Reversion de los Asientos del Libro de Ventas Con Moneda Extranjera
    Public Function ReversionAsientosLibroVentasMIvaMCuentaPorFechaPorSucursal(ByVal UsuCodigo As Long, ByVal EmpCodigo As Long, ByVal condiciones As String) As String()
        Dim res(3) As String
        ' Here condiciones is appended after the company filter of the entry cursor, where the
        ' aliases V, S and A are in scope. It must be empty or begin with AND.
        Dim sentenciaSQL As String = ""
        ' Receives the CANTIDAD column, the number of entry numbers collected by the batch. It
        ' stays 0 when no rows come back.
        Dim Contador As Long
        Dim aBD As New BD.ABD
        cnn = New SqlConnection
        cnn = aBD.Abrir
        sentenciaSQL = ""
        ' The cursor selects each entry linked to a qualifying sale whose voucher and entry dates
        ' fall in the period, using the same status filters as generation but with CODASIENTO IS
        ' NOT NULL. MAX over each column simply reads the header, since every row of a group
        ' shares one ASIENTOS row. For each entry the batch archives the header with the current
        ' time and user, copies the details into DETASIENTOELI, unlinks the sales, deletes the
        ' details and records NUMASIENTO in @TABLEASIENTO.
        sentenciaSQL = " DECLARE @CODASIENTOELI NUMERIC(25), @CODMONEDA NUMERIC(9), @CODCENTRO NUMERIC(9) " & vbCrLf & _
                        " DECLARE @CODSUCURSAL NUMERIC(9), @FECHAASIENTO DATETIME, @COTIZACION1 NUMERIC(18,5), @COTIZACION2 NUMERIC(18,5) " & vbCrLf & _
                        " DECLARE @CODPLANCUENTA NUMERIC(9), @COMENTARIO CHAR(80) " & vbCrLf & _
                        " DECLARE @CODASIENTO NUMERIC(25), @CODDETASIENTO NUMERIC(9), @IMPORTEH NUMERIC(18,5), @IMPORTED NUMERIC(18,5) " & vbCrLf & _
                        " DECLARE @INICIO DATETIME, @FIN DATETIME, @NUMASIENTO NUMERIC(18) " & vbCrLf & _
                        " DECLARE @CODEMPRESA NUMERIC(18), @CODUSUARIO  NUMERIC(9), @USUARIO NUMERIC(9) " & vbCrLf & _
                        " DECLARE @MARCACIERRE INT, @GENERADO INT, @HISTORICO INT, @ELIMINADO INT, @FECGRA DATETIME, @FECHAINICIO DATETIME, @FECHAFIN DATETIME " & vbCrLf & _
                        " DECLARE @TABLEASIENTO TABLE (NUMERO NUMERIC(25)) " & vbCrLf & _
                        " SET @CODEMPRESA = " & EmpCodigo & " " & vbCrLf & _
                        " SET @USUARIO = " & UsuCodigo & " " & vbCrLf & _
                        " SET @FECHAINICIO = (SELECT INICIO FROM CONPARAMETRO WHERE CODEMPRESA = @CODEMPRESA) " & vbCrLf & _
                        " SET @FECHAFIN = (SELECT FIN FROM CONPARAMETRO WHERE CODEMPRESA = @CODEMPRESA) " & vbCrLf & _
                        " DECLARE CURSORASIENTOS CURSOR STATIC FOR " & vbCrLf & _
                        "    SELECT MAX(A.CODASIENTO) AS CODASIENTO, MAX(A.CODMONEDA) AS CODMONEDA, " & vbCrLf & _
                        "    MAX(A.CODUSUARIO) AS CODUSUARIO, " & vbCrLf & _
                        "    MAX(A.CODCENTRO) AS CODCENTRO, MAX(A.CODSUCURSAL) AS CODSUCURSAL, " & vbCrLf & _
                        "    MAX(A.NUMASIENTO) AS NUMASIENTO, MAX(A.FECHAASIENTO) AS FECHAASIENTO, " & vbCrLf & _
                        "    MAX(A.COTIZACION2) AS COTIZACION2, MAX(A.COTIZACION1) AS COTIZACION1, " & vbCrLf & _
                        "    MAX(A.MARCACIERRE) AS MARCACIERRE, MAX(A.GENERADO) AS GENERADO, MAX(A.HISTORICO) AS HISTORICO, " & vbCrLf & _
                        "    MAX(A.FECGRA) AS FECGRA, MAX(A.ELIMINADO) AS ELIMINADO " & vbCrLf & _
                        "    FROM CONVENTAS V, SUCURSAL S, ASIENTOS A " & vbCrLf & _
                        "    WHERE V.CODSUCURSAL = S.CODSUCURSAL " & vbCrLf & _
                        "    AND V.CODASIENTO = A.CODASIENTO " & vbCrLf & _
                        "    AND V.CODEMPRESA = @CODEMPRESA  " & condiciones & " " & vbCrLf & _
                        "    AND V.ACCION <> 2 AND V.ACCION <> 1  AND V.ANULADO = 0 " & vbCrLf & _
                        "    AND V.CODASIENTO IS NOT NULL AND V.CODIVA IS NULL " & vbCrLf & _
                        "    AND A.FECHAASIENTO BETWEEN @FECHAINICIO AND @FECHAFIN " & vbCrLf & _
                        "    AND V.FECCOMPROBANTE BETWEEN @FECHAINICIO AND @FECHAFIN " & vbCrLf & _
                        "    GROUP BY A.CODASIENTO " & vbCrLf & _
                        "    ORDER BY A.CODASIENTO " & vbCrLf & _
                        " SET @CODASIENTOELI = (SELECT ISNULL(MAX(CODASIENTOELI),0) + 1 FROM ASIENTOSELI) " & vbCrLf & _
                        " OPEN CURSORASIENTOS " & vbCrLf & _
                        " FETCH NEXT FROM CURSORASIENTOS INTO @CODASIENTO, @CODMONEDA, @CODUSUARIO, @CODCENTRO, " & vbCrLf & _
                        " @CODSUCURSAL, @NUMASIENTO, @FECHAASIENTO, @COTIZACION1, @COTIZACION2, @MARCACIERRE, @GENERADO, @HISTORICO, @FECGRA, @ELIMINADO " & vbCrLf & _
                        " WHILE @@FETCH_STATUS = 0 " & vbCrLf & _
                        " BEGIN " & vbCrLf & _
                        "    /*ASIENTOELI*/ " & vbCrLf & _
                        "    INSERT INTO ASIENTOSELI (CODASIENTOELI, CODASIENTO, CODSUCURSAL, CODCENTRO, CODUSUARIO, CODEMPRESA, CODMONEDA, NUMASIENTO, " & vbCrLf & _
                        "    FECHAASIENTO, COTIZACION1, COTIZACION2, MARCACIERRE, GENERADO, HISTORICO, FECGRA, FECELIMINADO, USUELIMINADO, ELIMINADO) " & vbCrLf & _
                        "    VALUES (@CODASIENTOELI, @CODASIENTO, @CODSUCURSAL , @CODCENTRO, @CODUSUARIO, @CODEMPRESA, @CODMONEDA, @NUMASIENTO, " & vbCrLf & _
                        "    @FECHAASIENTO, @COTIZACION1, @COTIZACION2,@MARCACIERRE,@GENERADO,@HISTORICO,@FECGRA, GETDATE(),@USUARIO,@ELIMINADO) " & vbCrLf & _
                        "    /*CURSOR DETALLE*/ " & vbCrLf & _
                        "    INSERT INTO DETASIENTOELI " & vbCrLf & _
                        "    SELECT D.CODDETASIENTO AS CODDETASIENTO,  @CODASIENTOELI, @CODASIENTO, " & vbCrLf & _
                        "    D.CODPLANCUENTA AS CODPLANCUENTA, " & vbCrLf & _
                        "    D.IMPORTED AS IMPORTED, " & vbCrLf & _
                        "    D.IMPORTEH AS IMPORTEH, " & vbCrLf & _
                        "    RTRIM(D.COMENTARIO) AS COMENTARIO " & vbCrLf & _
                        "    FROM DETASIENTO D " & vbCrLf & _
                        "    WHERE D.CODASIENTO = @CODASIENTO " & vbCrLf & _
                        "    /*UPDATE DE CONVENTAS*/ " & vbCrLf & _
                        "    UPDATE CONVENTAS SET CODASIENTO = NULL " & vbCrLf & _
                        "    WHERE CODASIENTO = @CODASIENTO " & vbCrLf & _
                        "    /*ELIMINACION DE DETASIENTO*/ " & vbCrLf & _
                        "    DELETE FROM DETASIENTO WHERE CODASIENTO = @CODASIENTO " & vbCrLf & _
                        "    /*DELETE FROM ASIENTOS WHERE CODASIENTO = @CODASIENTO */" & vbCrLf & _
                        "    /*Insert en table*/ " & vbCrLf & _
                        "    INSERT INTO @TABLEASIENTO(NUMERO) " & vbCrLf & _
                        "    VALUES(@NUMASIENTO) " & vbCrLf & _
                        "    SET @CODASIENTOELI = @CODASIENTOELI + 1 " & vbCrLf & _
                        "    FETCH NEXT FROM CURSORASIENTOS INTO @CODASIENTO, @CODMONEDA, @CODUSUARIO, @CODCENTRO, " & vbCrLf & _
                        "    @CODSUCURSAL, @NUMASIENTO, @FECHAASIENTO, @COTIZACION1, @COTIZACION2, @MARCACIERRE, @GENERADO, @HISTORICO, @FECGRA, @ELIMINADO " & vbCrLf & _
                        " END " & vbCrLf & _
                        " CLOSE CURSORASIENTOS " & vbCrLf & _
                        " DEALLOCATE CURSORASIENTOS " & vbCrLf & _
                        " DELETE FROM ASIENTOS WHERE " & vbCrLf & _
                        " CODASIENTO NOT IN " & vbCrLf & _
                        " (SELECT CODASIENTO FROM DETASIENTO) " & vbCrLf & _
                        " AND CODEMPRESA = @CODEMPRESA AND FECHAASIENTO BETWEEN @FECHAINICIO AND @FECHAFIN " & vbCrLf & _
                        " AND NUMASIENTO IN (SELECT NUMERO FROM @TABLEASIENTO) " & vbCrLf & _
                        " SELECT NUMERO, (SELECT COUNT(*) FROM @TABLEASIENTO) AS CANTIDAD FROM @TABLEASIENTO "
        Dim tr As SqlTransaction
        Dim cmd As New SqlCommand
        ' There is no Catch at this level, so errors from BeginTransaction or ExecuteReader reach
        ' the caller after the Finally closes the connection.
        Try
            ' The named transaction covers the archive inserts, the unlinking and all deletions,
            ' so they succeed or fail together.
            tr = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "RevertirAsiento")
            cmd.Connection = cnn
            cmd.Transaction = tr
            ' After the loop, the batch deletes only headers of this company and period that no
            ' longer have detail lines and whose NUMASIENTO was recorded. It then returns one row
            ' per recorded number with the total in CANTIDAD. Example: archiving entries 42 and 43
            ' returns the rows (42, 2) and (43, 2).
            cmd.CommandText = sentenciaSQL
            cmd.CommandTimeout = 300000
            dr = cmd.ExecuteReader
            ' Positions are filled starting at index 1, so index 1 holds the first archived number
            ' or a status code.
            Dim c As Long = 1
            Dim numero As Long
            Dim dtDatos As String = ""
            Try
                ' Each row's NUMERO is stored at the next position of a. CANTIDAD is the same on
                ' every row, so Contador ends with the total count. No ORDER BY is applied, so the
                ' order of the numbers is not fixed.
                While (dr.Read())
                    Contador = dr("CANTIDAD")
                    numero = dr("NUMERO")
                    a(c) = dr("NUMERO")
                    c = c + 1
                End While
            Catch ex As Exception
                ' A read error is only shown. Execution continues to the commit with whatever rows
                ' were already stored.
                MsgBox(ex.ToString)
            Finally
                dr.Close()
            End Try
            Try
                ' No rows means nothing was archived, so a(1) = 0 signals that to the caller. The
                ' commit still runs.
                If Contador = 0 Then
                    a(1) = 0
                End If
                tr.Commit()
            Catch ex As Exception
                ' A commit failure marks a(1) with -1 and attempts the named rollback.
                a(1) = -1
                Try
                    tr.Rollback("RevertirAsiento")
                Catch ex2 As SqlException
                    ' As in generation, the rollback error is shown only while the transaction
                    ' still has a connection.
                    If tr.Connection IsNot Nothing Then
                        MsgBox(ex2.ToString)
                        a(1) = -1
                        Return a
                    End If
                Finally
                End Try
            Finally
                dr.Close()
                cnn.Close()
            End Try
        Finally
            cnn.Close()
        End Try
        ' On success a(1) is the first archived number. Otherwise it is 0 when nothing was
        ' archived or -1 when the commit failed.
        Return a
    End Function

#End Region


End Class
