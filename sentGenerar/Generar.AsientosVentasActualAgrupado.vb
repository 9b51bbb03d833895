Imports BD
Imports System.Data.SqlClient
Imports System.Data

Partial Public Class Generar

#Region "Generacion de Asientos para el Modulo de Ventas"

    ''' <summary>
    ''' Sends one T-SQL batch that creates a journal entry in ASIENTOS for each group of pending
    ''' sales that share a voucher date, branch and cash register. It writes the entry's lines into
    ''' DETASIENTO and stamps the group's CONVENTAS rows with the new CODASIENTO. Only positions 1
    ''' and 2 of the result are set: the first and last NUMASIENTO created, 0 and 0 when no group
    ''' qualified, or -1 and -1 on failure. condiciones is pasted unchanged into every query, so it
    ''' must start with AND and use only the aliases V, S and VV, the ones all those queries define.
    ''' </summary>
    Public Function GenerarAsientosVentasActualAgrupado(ByVal UsuCodigo As Long, ByVal EmpCodigo As Long, _
    ByVal SucCodigo As Long, ByVal Codigo_Centro_De_Costos As Long, _
    ByVal candecimal As Integer, ByVal condiciones As String, _
     ByVal codMonedaPrincipal As Long) As String()
        Dim cn As New SqlConnection
        Dim cms As New SqlCommand
        ' Four slots, indices 0 to 3, of which this method fills only 1 and 2.
        Dim arr(3) As String
        Dim Script As String = ""
        Dim dt As New DataTable
        Dim cotizacionPrincipal As String
        Dim cotizacionPrincipal2 As String

        ' Today's rates for the main currency. The first row of the returned table must exist, and
        ' because this runs before any Try, a failure here reaches the caller as an exception.
        dt = sentFuncion.Moneda_Cotizacion(EmpCodigo, codMonedaPrincipal, Now.ToShortDateString()).Tables("Table")
        ' The rate arrives as locally formatted text and is rewritten as a SQL numeric literal for
        ' the script. With "6.950,50", stripping the dots first gives "6950,50", and then the
        ' comma becomes a point, giving "6950.50". Doing the two replacements in the other order
        ' would strip the decimal point as well.
        cotizacionPrincipal = CStr(dt.Rows(0).Item("Cotizacion1venta"))
        cotizacionPrincipal = cotizacionPrincipal.Replace(".", "")
        cotizacionPrincipal = cotizacionPrincipal.Replace(",", ".")
        ' The second rate goes through the same dot-then-comma rewrite.
        cotizacionPrincipal2 = CStr(dt.Rows(0).Item("Cotizacion2venta"))
        cotizacionPrincipal2 = cotizacionPrincipal2.Replace(".", "")
        cotizacionPrincipal2 = cotizacionPrincipal2.Replace(",", ".")


        Dim objbd As New BD.ABD
        Dim Trans As SqlTransaction
        cnn = New SqlConnection()
        ' cnn is not declared in this method, and the other methods of Generar shown here assign
        ' it too. It must be open here because the transaction is started on it, and the Finally
        ' blocks close it.
        cnn = objbd.Abrir
        ' The batch header declares a STATIC cursor over the pending sales. A sale qualifies when
        ' ACCION is not 1 or 2, it is not annulled, it has no CODASIENTO or CODIVA, and it has at
        ' least one detail row. The sales are grouped by date, branch and register (a missing
        ' register counts as 0) and ordered by date, branch number and register. CODASIENTO starts
        ' at the global maximum plus one. NUMASIENTO starts at the company's maximum inside the
        ' period plus one, and the period is widened to whole days with 00:00:00 and 23:59:59.
        ' Each FETCH overwrites the currency and rates, so the loop resets them to today's
        ' main-currency values before inserting.
        Script = ""

        '******************** Script para insertar la cabecera *******************************

        Script = " DECLARE @CODCONVENTAS NUMERIC(25), @NUMVENTA NUMERIC(18) " & vbCrLf & _
                    " DECLARE @CODCOMPROBANTE NUMERIC(9), @CODMONEDA NUMERIC(9), @CODCENTRO NUMERIC(9) " & vbCrLf & _
                    " DECLARE @CODSUCURSAL NUMERIC(9), @FECHACOMPROBANTE DATETIME, @COTIZACION1 NUMERIC(18,5), @COTIZACION2 NUMERIC(18,5) " & vbCrLf & _
                    " DECLARE @CODPLANCUENTA NUMERIC(9), @COMENTARIO CHAR(300), @ORDEN INT " & vbCrLf & _
                    " DECLARE @CODASIENTO NUMERIC(25), @CODDETASIENTO NUMERIC(9), @IMPORTEH NUMERIC(18,5), @IMPORTED NUMERIC(18,5) " & vbCrLf & _
                    " DECLARE @INICIO DATETIME, @FIN DATETIME, @NUMASIENTO NUMERIC(18) " & vbCrLf & _
                    " DECLARE @CODEMPRESA NUMERIC(18), @CODMONEDAP NUMERIC(9), @COTIZACION1P NUMERIC(18,5), @COTIZACION2P NUMERIC(18,5) " & vbCrLf & _
                    " DECLARE @IMPORTE NUMERIC(18,5), @CODUSUARIO  NUMERIC(9), @NUMSUCURSAL CHAR(5), @ORDENFECHA DATETIME " & vbCrLf & _
                    " DECLARE @CONTADOR INT, @ASIENTOINICIO NUMERIC(25), @ASIENTOFIN NUMERIC(25), @NUMCAJA  NUMERIC(9) " & vbCrLf & _
                    " SET @CONTADOR = 0 " & vbCrLf & _
                    " SET @CODEMPRESA = " & EmpCodigo & " " & vbCrLf & _
                    " SET @CODUSUARIO = " & UsuCodigo & " " & vbCrLf & _
                    " SET @CODMONEDAP = " & codMonedaPrincipal & " " & vbCrLf & _
                    " SET @COTIZACION1P = " & cotizacionPrincipal & " " & vbCrLf & _
                    " SET @COTIZACION2P =  " & cotizacionPrincipal2 & " " & vbCrLf & _
                    " DECLARE CURSORASIENTOS CURSOR STATIC FOR " & vbCrLf & _
                    " SELECT MAX(V.CODCONVENTAS) AS CODCONVENTAS, MAX(V.CODSUCURSAL) AS CODSUCURSAL, " & vbCrLf & _
                    " MAX(S.NUMSUCURSAL) AS NUMSUCURSAL, " & vbCrLf & _
                    " MAX(CAST(V.FECCOMPROBANTE AS DATETIME)) AS FECHACOMPROBANTE, " & vbCrLf & _
                    " CAST(MAX(V.FECCOMPROBANTE)AS DATETIME) AS ORDENFECHA, MAX(V.CODCENTRO) AS CODCENTRO, " & vbCrLf & _
                    " MAX(VD.COMENTARIO) AS COMENTARIO, MAX(V.COTIZACION1), MAX(V.COTIZACION2), MAX(V.CODMONEDA), ISNULL(MAX(VV.NUMCAJA),0) AS NUMCAJA " & vbCrLf & _
                    " FROM CONVENTAS V WITH (nolock), CONVENTASDETALLE VD WITH (nolock), SUCURSAL S WITH (nolock), VENTAS VV WITH (nolock) " & vbCrLf & _
                    " WHERE V.CODCONVENTAS = VD.CODCONVENTAS " & vbCrLf & _
                    " AND V.CODSUCURSAL = S.CODSUCURSAL " & vbCrLf & _
                    " AND V.CODVENTA = VV.CODVENTA  " & vbCrLf & _
                    " AND V.CODEMPRESA = @CODEMPRESA " & vbCrLf & _
                    " AND V.ACCION <> 2 AND V.ACCION <> 1  AND V.ANULADO = 0 " & vbCrLf & _
                    " AND V.CODASIENTO IS NULL AND V.CODIVA IS NULL " & vbCrLf & _
                    " AND V.CODCONVENTAS IN(SELECT CODCONVENTAS FROM CONVENTASDETALLE WITH (nolock))  " & condiciones & " " & vbCrLf & _
                    " GROUP BY  V.FECCOMPROBANTE, V.CODSUCURSAL, ISNULL(VV.NUMCAJA,0) " & vbCrLf & _
                    " ORDER BY ORDENFECHA, NUMSUCURSAL, NUMCAJA " & vbCrLf & _
                    "  SET @CODASIENTO = (SELECT ISNULL(MAX(CODASIENTO),0) + 1 FROM ASIENTOS WITH (nolock)) " & vbCrLf & _
                    " SET @INICIO = (SELECT PA.INICIO + ' ' + '00:00:00' FROM CONPARAMETRO PA WITH (nolock) WHERE CODEMPRESA = @CODEMPRESA) " & vbCrLf & _
                    " SET @FIN    = (SELECT PA.FIN + ' ' + '23:59:59' FROM CONPARAMETRO PA WITH (nolock) WHERE CODEMPRESA = @CODEMPRESA) " & vbCrLf & _
                    " SET @NUMASIENTO  = (SELECT ISNULL(MAX(NUMASIENTO),0) AS MAXIMO FROM ASIENTOS WITH (nolock)" & vbCrLf & _
                    " WHERE CODEMPRESA = @CODEMPRESA AND FECHAASIENTO BETWEEN @INICIO AND @FIN) + 1 " & vbCrLf & _
                    " SET @ASIENTOINICIO = @NUMASIENTO " & vbCrLf & _
                    " SET @ASIENTOFIN = 0 " & vbCrLf & _
                    " OPEN CURSORASIENTOS " & vbCrLf & _
                    " FETCH NEXT FROM CURSORASIENTOS INTO @CODCONVENTAS, @CODSUCURSAL, @NUMSUCURSAL, @FECHACOMPROBANTE, @ORDENFECHA, @CODCENTRO, " & vbCrLf & _
                    " @COMENTARIO, @COTIZACION1P, @COTIZACION2P, @CODMONEDAP, @NUMCAJA " & vbCrLf & _
                    " WHILE @@FETCH_STATUS = 0 " & vbCrLf & _
                    " BEGIN " & vbCrLf & _
                    " SET @CODMONEDAP = " & codMonedaPrincipal & " " & vbCrLf & _
                    " SET @COTIZACION1P = " & cotizacionPrincipal & " " & vbCrLf & _
                    " SET @COTIZACION2P =  " & cotizacionPrincipal2 & " " & vbCrLf & _
                    " INSERT INTO ASIENTOS(CODASIENTO, CODMONEDA, CODUSUARIO, CODCENTRO, CODSUCURSAL, NUMASIENTO, " & vbCrLf & _
                    " CODEMPRESA, FECHAASIENTO, COTIZACION1, COTIZACION2, MARCACIERRE, GENERADO, HISTORICO, FECGRA, ELIMINADO) " & vbCrLf & _
                    " VALUES (@CODASIENTO, @CODMONEDAP , @CODUSUARIO, @CODCENTRO, @CODSUCURSAL, @NUMASIENTO, " & vbCrLf & _
                    " @CODEMPRESA, @FECHACOMPROBANTE, @COTIZACION1P, @COTIZACION2P,0,1,0,GETDATE(),0) " & vbCrLf & _
                    " SET @CODDETASIENTO = 0 " & vbCrLf

        ' Every line of the entry shares this comment, in the form 'Ventas de fecha dd/mm/yyyy de
        ' Sucursal ... - Caja ...' (style 103). A register with no CAJA row yields ''. The detail
        ' cursor then sums, per account, the exempt plus net taxed amounts of the group's debit
        ' rows, each multiplied by its own sale's COTIZACION1.
        Script = Script & " SET @COMENTARIO = 'Ventas de fecha ' + convert(varchar(10),@FECHACOMPROBANTE,103)" & _
                    " + ' de Sucursal ' + @NUMSUCURSAL + ' - Caja ' + (SELECT ISNULL(MAX(NUMEROCAJA),'') FROM CAJA WITH (nolock) WHERE NUMCAJA = @NUMCAJA) " & vbCrLf & _
                    " /*CURSOR DETALLE*/ " & vbCrLf & _
                    " DECLARE CURSORDETALLE CURSOR STATIC FOR " & vbCrLf & _
                    " SELECT VD.CODPLANCUENTA AS CODPLANCUENTA, " & vbCrLf & _
                    " SUM(ISNULL(VD.IMPORTEEXENTO * V.COTIZACION1,0)) + SUM(ISNULL(VD.IMPORTENETOGRAVADO * V.COTIZACION1,0)) AS IMPORTE , " & vbCrLf & _
                    " 0 AS ORDEN " & vbCrLf & _
                    " FROM CONVENTAS V WITH (nolock) , CONVENTASDETALLE VD WITH (nolock) , SUCURSAL S WITH (nolock) , VENTAS VV WITH (nolock) " & vbCrLf & _
                    " WHERE V.CODCONVENTAS = VD.CODCONVENTAS " & vbCrLf & _
                    " AND V.CODSUCURSAL = S.CODSUCURSAL " & vbCrLf & _
                    " AND V.CODVENTA = VV.CODVENTA  " & vbCrLf & _
                    " AND V.CODEMPRESA = @CODEMPRESA " & vbCrLf & _
                    " AND V.ACCION <> 2 AND V.ACCION <> 1  AND V.ANULADO = 0 " & vbCrLf & _
                    " AND V.CODASIENTO IS NULL AND V.CODIVA IS NULL " & vbCrLf & _
                    " AND V.CODCONVENTAS IN(SELECT CODCONVENTAS FROM CONVENTASDETALLE) " & vbCrLf

        ' These filters tie the detail rows to the group being fetched: same voucher date, same
        ' branch and same register, with a missing register counted as 0. The voucher must also
        ' fall inside the period, so sales dated outside it contribute no lines.
        Script = Script & " AND VD.TIPOMOVIMIENTO = 0  /*Detalle Debe*/ " & vbCrLf & _
                    " AND V.FECCOMPROBANTE BETWEEN @INICIO AND @FIN " & vbCrLf & _
                    " AND V.FECCOMPROBANTE =  @FECHACOMPROBANTE " & vbCrLf & _
                    " AND V.CODSUCURSAL = @CODSUCURSAL AND ISNULL(VV.NUMCAJA,0) = @NUMCAJA  " & condiciones & " " & vbCrLf & _
                    " GROUP BY  V.FECCOMPROBANTE, V.CODSUCURSAL, VV.NUMCAJA, VD.CODPLANCUENTA " & vbCrLf


        ' Credit rows (TIPOMOVIMIENTO 1) are summed per account the same way and tagged ORDEN 1.
        ' The next block adds the MAGICIVA tax amounts, each multiplied by the sale's COTIZACION1,
        ' as credits on the IVA row's CUENTADEBE account, or on account 0 when that is null.
        Script = Script + " UNION ALL " & vbCrLf & _
                  " SELECT VD.CODPLANCUENTA AS CODPLANCUENTA, " & vbCrLf & _
                  " SUM(ISNULL(VD.IMPORTEEXENTO * V.COTIZACION1,0)) + SUM(ISNULL(VD.IMPORTENETOGRAVADO * V.COTIZACION1,0)) AS IMPORTE , " & vbCrLf & _
                  " 1 AS ORDEN " & vbCrLf & _
                  " FROM CONVENTAS V WITH (nolock) , CONVENTASDETALLE VD WITH (nolock) , SUCURSAL S WITH (nolock) , VENTAS VV WITH (nolock) " & vbCrLf & _
                  " WHERE V.CODCONVENTAS = VD.CODCONVENTAS " & vbCrLf & _
                  " AND V.CODSUCURSAL = S.CODSUCURSAL " & vbCrLf & _
                  " AND V.CODVENTA = VV.CODVENTA  " & vbCrLf & _
                  " AND V.CODEMPRESA = @CODEMPRESA " & vbCrLf & _
                  " AND V.ACCION <> 2 AND V.ACCION <> 1  AND V.ANULADO = 0 " & vbCrLf & _
                  " AND V.CODASIENTO IS NULL AND V.CODIVA IS NULL " & vbCrLf & _
                  " AND V.CODCONVENTAS IN(SELECT CODCONVENTAS FROM CONVENTASDETALLE) " & vbCrLf & _
                  " AND VD.TIPOMOVIMIENTO = 1 /*Detalle Haber*/ " & vbCrLf & _
                  " AND V.FECCOMPROBANTE BETWEEN @INICIO AND @FIN " & vbCrLf & _
                  " AND V.FECCOMPROBANTE =  @FECHACOMPROBANTE " & vbCrLf & _
                  " AND V.CODSUCURSAL = @CODSUCURSAL AND ISNULL(VV.NUMCAJA,0) = @NUMCAJA  " & condiciones & " " & vbCrLf & _
                  " GROUP BY  V.FECCOMPROBANTE, V.CODSUCURSAL, VV.NUMCAJA, VD.CODPLANCUENTA  " & vbCrLf

        ' Detalle haber por importe de iva
        Script = Script + " UNION ALL " & vbCrLf & _
                " SELECT ISNULL(I.CUENTADEBE,0) AS CODPLANCUENTA, " & vbCrLf & _
                " SUM(ISNULL(M.IMPUESTO * V.COTIZACION1,0)) + 0 AS IMPORTE, " & vbCrLf & _
                " 1 AS ORDEN  /*Detalle haber Importe Iva*/ " & vbCrLf & _
                " FROM CONVENTAS V WITH (nolock) , IVA I  WITH (nolock) , MAGICIVA M WITH (nolock) , SUCURSAL S WITH (nolock) , VENTAS VV WITH (nolock) " & vbCrLf & _
                " WHERE V.CODCONVENTAS = M.CODCONVENTAS " & vbCrLf & _
                " AND V.CODSUCURSAL = S.CODSUCURSAL " & vbCrLf & _
                " AND V.CODVENTA = VV.CODVENTA  " & vbCrLf & _
                " AND I.CODIVA = M.CODIVA " & vbCrLf & _
                " AND V.CODEMPRESA = @CODEMPRESA " & vbCrLf & _
                " AND V.ACCION <> 2 AND V.ACCION <> 1  AND V.ANULADO = 0 " & vbCrLf & _
                " AND V.CODASIENTO IS NULL AND V.CODIVA IS NULL " & vbCrLf & _
                " AND V.CODCONVENTAS IN(SELECT CODCONVENTAS FROM CONVENTASDETALLE) " & vbCrLf & _
                " AND V.FECCOMPROBANTE BETWEEN @INICIO AND @FIN " & vbCrLf & _
                " AND V.FECCOMPROBANTE =  @FECHACOMPROBANTE " & vbCrLf & _
                " AND V.CODSUCURSAL = @CODSUCURSAL AND ISNULL(VV.NUMCAJA,0) = @NUMCAJA  " & condiciones & " " & vbCrLf & _
                " GROUP BY  V.FECCOMPROBANTE, V.CODSUCURSAL,  VV.NUMCAJA, I.CUENTADEBE " & vbCrLf

        ' ORDER BY ORDEN puts all debit lines before the credit and IVA lines, so CODDETASIENTO
        ' numbers them 1, 2, 3 and so on in that order within the entry. ORDEN alone decides where
        ' the amount goes: IMPORTED for 0 and IMPORTEH for any other value.
        Script = Script + " ORDER BY ORDEN " & vbCrLf & _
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
                    " DEALLOCATE CURSORDETALLE " & vbCrLf

        ' Stamping the group's sales with the new CODASIENTO removes them from the CODASIENTO IS
        ' NULL filter, so a later run does not post them again. The header cursor is STATIC, so
        ' this update does not change the groups still to be fetched. Repeating the detail
        ' queries' date, branch, register, period and condiciones filters keeps the marked sales
        ' the same as those that produced lines.
        Script = Script + " /*UPDATE DE CONVENTAS*/ " & vbCrLf & _
                    " UPDATE CONVENTAS SET CODASIENTO = @CODASIENTO " & vbCrLf & _
                    " WHERE CODCONVENTAS IN(SELECT V.CODCONVENTAS FROM CONVENTAS V WITH (nolock) , CONVENTASDETALLE VD WITH (nolock) , SUCURSAL S WITH (nolock) , VENTAS VV WITH (nolock) " & vbCrLf & _
                    " WHERE V.CODCONVENTAS = VD.CODCONVENTAS " & vbCrLf & _
                    " AND V.CODSUCURSAL = S.CODSUCURSAL " & vbCrLf & _
                    " AND V.CODVENTA = VV.CODVENTA  " & vbCrLf & _
                    " AND V.CODEMPRESA = @CODEMPRESA " & vbCrLf & _
                    " AND V.ACCION <> 2 AND V.ACCION <> 1  AND V.ANULADO = 0 " & vbCrLf & _
                    " AND V.CODASIENTO IS NULL AND V.CODIVA IS NULL " & vbCrLf & _
                    " AND V.FECCOMPROBANTE BETWEEN @INICIO AND @FIN " & vbCrLf & _
                    " AND V.FECCOMPROBANTE = @FECHACOMPROBANTE AND V.CODSUCURSAL = @CODSUCURSAL  AND ISNULL(VV.NUMCAJA,0) = @NUMCAJA  " & condiciones & " " & vbCrLf & _
                    " AND V.CODCONVENTAS IN(SELECT CODCONVENTAS FROM CONVENTASDETALLE) GROUP BY V.CODCONVENTAS ) " & vbCrLf

        ' After each header the counters advance: @ASIENTOFIN keeps the last number used and
        ' @CONTADOR counts the headers written. For example, if the period's highest NUMASIENTO is
        ' 41 and three groups qualify, the final SELECT returns CONTADOR 3, ASIENTOINICIO 42 and
        ' ASIENTOFIN 44. With no group it returns 0, 42 and 0.
        Script = Script + " SET @ASIENTOFIN = @NUMASIENTO " & vbCrLf & _
                    " SET @CODASIENTO = @CODASIENTO + 1 " & vbCrLf & _
                    " SET @NUMASIENTO = @NUMASIENTO + 1 " & vbCrLf & _
                    " SET @CODDETASIENTO = 0 " & vbCrLf & _
                    " SET @CONTADOR = @CONTADOR + 1 " & vbCrLf & _
                    " FETCH NEXT FROM CURSORASIENTOS INTO @CODCONVENTAS, @CODSUCURSAL, @NUMSUCURSAL, @FECHACOMPROBANTE, @ORDENFECHA, @CODCENTRO, " & vbCrLf & _
                    " @COMENTARIO, @COTIZACION1P, @COTIZACION2P, @CODMONEDAP, @NUMCAJA " & vbCrLf & _
                    " END " & vbCrLf & _
                    " CLOSE CURSORASIENTOS " & vbCrLf & _
                    " DEALLOCATE CURSORASIENTOS " & vbCrLf & _
                    " SELECT @CONTADOR AS CONTADOR, @ASIENTOINICIO AS ASIENTOINICIO, @ASIENTOFIN AS ASIENTOFIN "

        Dim contador As Long
        Dim AsientoInicio As Long
        Dim AsientoFin As Long
        Try
            ' The whole batch runs in one transaction named GenerarAsiento, so headers, lines and
            ' CONVENTAS stamps are committed or rolled back together. CommandTimeout is measured
            ' in seconds.
            Trans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "GenerarAsiento")
            cms.Connection = cnn
            cms.Transaction = Trans
            cms.CommandText = Script
            cms.CommandTimeout = 300000
            ' dr is a class-level reader. The INSERT, UPDATE, SET and cursor statements return no
            ' result set, so the first result the reader sees is the final SELECT with the three
            ' counters.
            dr = cms.ExecuteReader
            Dim Velor As String = ""
            Try
                dr.Read()
                contador = dr.Item("CONTADOR")
                AsientoInicio = dr.Item("ASIENTOINICIO")
                AsientoFin = dr.Item("ASIENTOFIN")
            Finally
                dr.Close()
            End Try

            Try
                ' A zero count means no header was inserted. Exit Function then returns 0 and 0
                ' without committing, and the Finally blocks still close the reader and the
                ' connection.
                If contador = 0 Then
                    arr(1) = 0
                    arr(2) = 0
                    GenerarAsientosVentasActualAgrupado = arr
                    Exit Function
                Else
                    arr(1) = AsientoInicio
                    arr(2) = AsientoFin
                End If


                ' The commit happens only after the counters were read and at least one entry was
                ' created.
                Trans.Commit()
            Catch ex As Exception
                ' -1 in both slots marks failure. The rollback uses the name given to
                ' BeginTransaction, and the message box with its early return happens only if that
                ' rollback raises a SqlException while the transaction still has a connection.
                arr(1) = -1
                arr(2) = -1
                Try
                    Trans.Rollback("GenerarAsiento")
                Catch exRoll As SqlException
                    If Trans.Connection IsNot Nothing Then
                        MsgBox(exRoll.ToString)
                        arr(1) = -1
                        arr(2) = -1
                        GenerarAsientosVentasActualAgrupado = arr
                        Exit Function
                    End If
                Finally
                End Try
            Finally
                dr.Close()
                cnn.Close()
            End Try
        Catch ex As Exception
            ' Errors raised while starting the transaction or running the batch land here. The
            ' message is shown, both slots become -1, and a rollback is attempted with its own
            ' failure ignored. The Nothing check covers a failed BeginTransaction.
            MsgBox(ex.ToString)
            arr(1) = -1
            arr(2) = -1
            Try
                If Trans IsNot Nothing Then Trans.Rollback()
            Catch
            End Try
        Finally
            cnn.Close()
        End Try

        ' Returns the first and last entry numbers on success, or -1 and -1 after an error handled
        ' above.
        GenerarAsientosVentasActualAgrupado = arr

    End Function

#End Region

End Class
