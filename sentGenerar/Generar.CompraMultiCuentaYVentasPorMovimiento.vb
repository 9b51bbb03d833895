Imports System.Data.SqlClient
Imports BD.ABD
Imports System.Data
Imports System.text
Partial Public Class Generar


#Region "Generar asientos RevertirLibroCompraMIVAMULTICUENTA"
    ''' <summary>
    ''' Reverses the purchase journal entries of the current period, all inside one transaction. It
    ''' collects entries linked to CONCOMPRAS rows that have a CODASIENTO but no CODIVA, CUENTAD or
    ''' CUENTAH. It copies their headers to ASIENTOSELI and their lines to DETASIENTOELI, deletes
    ''' the lines, clears CONCOMPRAS.CODASIENTO and then deletes each header. Each filter pair
    ''' applies only when both bounds are given, meaning non-empty strings or non-zero numbers.
    ''' ComprasProveedores selects purchases whose COMPRAS row has ESTADO 5 instead of a null
    ''' ESTADO. The result holds each reverted NUMASIENTO from index 1.
    ''' </summary>
    Public Function RevertirLibroCompraMIVAMULTICUENTA(ByVal UsuCodigo As Long, ByVal EmpCodigo As Long, ByVal Desde_Fecha As String, ByVal Hasta_Fecha As String, ByVal Desde_N As Long, ByVal Hasta_N As Long, ByVal Desde_C As String, ByVal Hasta_C As String, ByVal tipoCompra As Byte, ByVal ComprasProveedores As Boolean) As String()
        Dim ABD As New BD.ABD
        cnn = ABD.Abrir
        Dim cmd0 As SqlCommand = cnn.CreateCommand
        Dim tran0 As SqlTransaction
        ' Index 1 is the first slot filled in a and nroAsientosRevertidos.
        Dim j As Long = 1
        ' The listing and every write share this transaction, and its name is reused by the
        ' rollback in the handler.
        tran0 = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "ReversionAsientosCompras")
        cmd0.Connection = cnn
        cmd0.Transaction = tran0
        ' The period bounds come back as dd/mm/yyyy text (style 103). They are later cast with
        ' CAST(... AS DATETIME), which reads them day-first only under a session date format that
        ' expects that order.
        Dim FechaInicio As String = sentFuncion.Descripcion_Tabla("CONVERT(VARCHAR(10),INICIO,103)", "CONPARAMETRO", "CODEMPRESA", EmpCodigo, EmpCodigo)
        Dim FechaFin As String = sentFuncion.Descripcion_Tabla("CONVERT(VARCHAR(10),FIN,103)", "CONPARAMETRO", "CODEMPRESA", EmpCodigo, EmpCodigo)

        Try
            ' The listing returns one row per purchase. An entry shared by several purchases
            ' therefore appears once per purchase, and the repeated DELETE of its code later
            ' simply affects no rows.
            sql = " select  A.CODASIENTO, CC.CODCONCOMPRA, CC.NUMCOMPRA, CC.NUMCOMPROBANTE, A.CODSUCURSAL, A.CODCENTRO, A.CODMONEDA, " & vbCrLf & _
                " A.CODUSUARIO, A.NUMASIENTO,  A.CODEMPRESA, A.FECHAASIENTO, " & vbCrLf & _
                " A.MARCACIERRE, A.GENERADO, A.HISTORICO, A.COTIZACION1, A.COTIZACION2, A.ELIMINADO " & vbCrLf & _
                " FROM CONCOMPRAS CC, ASIENTOS A " & vbCrLf & _
                " WHERE CC.CODEMPRESA = " & EmpCodigo & " " & vbCrLf & _
                " AND CC.CODASIENTO = A.CODASIENTO " & vbCrLf & _
                " AND CC.CODASIENTO IS NOT NULL " & vbCrLf & _
                " AND CC.CODIVA IS NULL " & vbCrLf & _
                " AND CC.CUENTAD IS NULL " & vbCrLf & _
                " AND CC.CUENTAH IS NULL "
            If Desde_Fecha <> "" And Hasta_Fecha <> "" Then
                sql = sql & " AND CC.FECCOMPROBANTE  BETWEEN (CAST(@DESDE_FECHA AS DATETIME)) AND (CAST(@HASTA_FECHA AS DATETIME))   "
                cmd0.Parameters.AddWithValue("@DESDE_FECHA", Desde_Fecha)
                cmd0.Parameters.AddWithValue("@HASTA_FECHA", Hasta_Fecha)
            End If
            ' NUMCOMPRA is cast to NUMERIC(10) so the range is numeric. Purchase 9 falls between 5
            ' and 10, whereas a text comparison of '9' against '10' would exclude it. Chr(9) is a
            ' tab that separates the next clause.
            If Desde_N <> 0 And Hasta_N <> 0 Then
                sql = sql & " AND CAST(CC.NUMCOMPRA AS NUMERIC(10)) between " & Desde_N & " AND " & Hasta_N & Chr(9)
            End If
            ' Voucher numbers are compared as text, so the range follows character-by-character
            ' ordering.
            If Desde_C <> "" And Hasta_C <> "" Then
                sql = sql & " AND CC.NUMCOMPROBANTE BETWEEN @DESDE_C AND @HASTA_C "
                cmd0.Parameters.AddWithValue("@DESDE_C", Desde_C)
                cmd0.Parameters.AddWithValue("@HASTA_C", Hasta_C)
            End If
            If ComprasProveedores = True Then
                sql = sql & " and CC.CODCOMPRA in (select CODCOMPRA from COMPRAS where ESTADO = 5) "
            Else
                sql = sql & " and CC.CODCOMPRA in (select CODCOMPRA from COMPRAS where ESTADO IS NULL) "
            End If

            ' Whatever the caller passes, only purchases dated inside the CONPARAMETRO period are
            ' reverted.
            sql = sql & " AND CC.FECCOMPROBANTE  BETWEEN (CAST('" & FechaInicio & "'  AS DATETIME)) AND (CAST('" & FechaFin & "'  AS DATETIME)) "
            sql = sql & " ORDER BY A.CODASIENTO "

            cmd0.CommandText = sql
            cmd0.CommandTimeout = 999999999
            dr = cmd0.ExecuteReader

            ' Entry codes go into a and entry numbers into nroAsientosRevertidos at the same
            ' index, in CODASIENTO order.
            While dr.Read
                a(j) = dr.Item("CODASIENTO")
                nroAsientosRevertidos(j) = dr.Item("NUMASIENTO")
                j += 1
            End While

            ' The reader must be closed before the same connection can run the next command.
            dr.Close()

            ' condFecha repeats the listing's filters with the CC alias for the joined statements.
            ' condFecha2 repeats them without an alias for the single-table UPDATE on CONCOMPRAS.
            ' Both must select the same purchases as the listing. The @DESDE_FECHA and @DESDE_C
            ' parameters already on cmd0 are reused, because the same command runs the next batch.
            Dim condFecha As String = ""
            Dim condFecha2 As String = ""
            If Desde_Fecha <> "" And Hasta_Fecha <> "" Then
                condFecha += " AND CC.FECCOMPROBANTE  BETWEEN (CAST(@DESDE_FECHA AS DATETIME)) AND (CAST(@HASTA_FECHA AS DATETIME))   "
                condFecha2 += " AND FECCOMPROBANTE  BETWEEN (CAST(@DESDE_FECHA AS DATETIME)) AND (CAST(@HASTA_FECHA AS DATETIME))   "
            End If
            If Desde_N <> 0 And Hasta_N <> 0 Then
                condFecha += " AND CAST(CC.NUMCOMPRA AS NUMERIC(10)) between " & Desde_N & " AND " & Hasta_N & Chr(9)
                condFecha2 += " AND CAST(NUMCOMPRA AS NUMERIC(10)) between " & Desde_N & " AND " & Hasta_N & Chr(9)
            End If
            If Desde_C <> "" And Hasta_C <> "" Then
                condFecha += " AND CC.NUMCOMPROBANTE BETWEEN @DESDE_C AND @HASTA_C "
                condFecha2 += " AND NUMCOMPROBANTE BETWEEN @DESDE_C AND @HASTA_C "
            End If
            If ComprasProveedores = True Then
                condFecha += "  and CC.CODCOMPRA in (select CODCOMPRA from COMPRAS where ESTADO = 5) "
                condFecha2 += "  and CODCOMPRA in (select CODCOMPRA from COMPRAS where ESTADO = 5) "
            Else
                condFecha += " and CC.CODCOMPRA in (select CODCOMPRA from COMPRAS where ESTADO IS NULL) "
                condFecha2 += " and CODCOMPRA in (select CODCOMPRA from COMPRAS where ESTADO IS NULL) "
            End If

            condFecha += " AND CC.FECCOMPROBANTE  BETWEEN (CAST('" & FechaInicio & "'  AS DATETIME)) AND (CAST('" & FechaFin & "'  AS DATETIME)) "
            condFecha2 += " AND FECCOMPROBANTE  BETWEEN (CAST('" & FechaInicio & "'  AS DATETIME)) AND (CAST('" & FechaFin & "'  AS DATETIME)) "
            sql = ""
            ' Inserts one archive header per entry. CODASIENTOELI continues from the current
            ' maximum: with a maximum of 120 and three entries, the new rows get 121, 122 and 123.
            ' ELIMINADO is set to 3 and FECELIMINADO to the server time.
            sql = " INSERT INTO ASIENTOSELI(CODASIENTOELI, CODASIENTO, CODSUCURSAL, CODCENTRO,  " & vbCrLf & _
                " CODUSUARIO, CODEMPRESA, CODMONEDA, NUMASIENTO,FECHAASIENTO, COTIZACION1, COTIZACION2, " & vbCrLf & _
                " MARCACIERRE,GENERADO, HISTORICO,FECGRA, FECELIMINADO, USUELIMINADO, ELIMINADO)  " & vbCrLf & _
                " SELECT (SELECT ISNULL(MAX(AE.CODASIENTOELI),0) FROM ASIENTOSELI AE) + ROW_NUMBER() OVER (ORDER BY CC.CODASIENTO)," & _
                " MAX(CA.CODASIENTO) AS CODASIENTO, MAX(CA.CODSUCURSAL) AS CODSUCURSAL, MAX(CA.CODCENTRO) AS CODCENTRO, " & vbCrLf & _
                " MAX(CA.CODUSUARIO) AS CODUSUARIO, MAX(CA.CODEMPRESA) AS CODEMPRESA," & _
                " MAX(CA.CODMONEDA) AS CODMONEDA, MAX(CA.NUMASIENTO) AS NUMASIENTO, MAX(CA.FECHAASIENTO) AS FECHAASIENTO," & _
                " MAX(CA.COTIZACION1) AS COTIZACION1, MAX(CA.COTIZACION2) AS COTIZACION1, " & vbCrLf & _
                " MAX(CA.MARCACIERRE) AS MARCACIERRE,MAX(CA.GENERADO) AS GENERADO, MAX(CA.HISTORICO) AS HISTORICO," & _
                " MAX(CA.FECGRA) AS FECRA, GETDATE()," & _
                " @USUCODIGO, 3 " & vbCrLf & _
                " FROM CONCOMPRAS CC, ASIENTOS CA " & vbCrLf & _
                " WHERE CC.CODEMPRESA = " & EmpCodigo & " " & vbCrLf & _
                " AND CC.CODASIENTO = CA.CODASIENTO" & vbCrLf & _
                " AND CC.CODASIENTO IS NOT NULL" & vbCrLf & _
                " AND CC.CODIVA IS NULL" & vbCrLf & _
                " AND CC.CUENTAD IS NULL  " & vbCrLf & _
                " AND CC.CUENTAH IS NULL   " & condFecha & " GROUP BY CC.CODASIENTO " & vbCrLf


            ' Order matters in this batch. Lines are archived first by joining ASIENTOSELI on
            ' CODASIENTO, with MAX taking the highest archive header if the code was archived
            ' before, and each line keeps its CODDETASIENTO. The lines are then deleted. Only
            ' after that is CONCOMPRAS.CODASIENTO cleared, because the earlier statements find the
            ' entries through that column and would match nothing afterwards.
            sql = sql & " INSERT INTO DETASIENTOELI (CODDETASIENTOELI, CODASIENTOELI,  CODASIENTO, CODPLANCUENTA, IMPORTED, IMPORTEH, COMENTARIO) " & vbCrLf & _
                        " SELECT MAX(DA.CODDETASIENTO) AS CODDETASIENTO, MAX(AE.CODASIENTOELI) AS CODASIENTOELI, " & _
                        " MAX(DA.CODASIENTO) AS CODASIENTO, MAX(DA.CODPLANCUENTA) AS CODPLANCUENTA, MAX(DA.IMPORTED) AS IMPORTED, MAX(DA.IMPORTEH) AS  IMPORTEH, MAX(DA.COMENTARIO) AS COMENTARIO " & vbCrLf & _
                        " FROM CONCOMPRAS CC, DETASIENTO DA, ASIENTOSELI AE " & vbCrLf & _
                        " WHERE CC.CODEMPRESA = " & EmpCodigo & " " & vbCrLf & _
                        " AND CC.CODASIENTO = DA.CODASIENTO" & vbCrLf & _
                        " AND AE.CODASIENTO = DA.CODASIENTO" & vbCrLf & _
                        " AND CC.CODASIENTO IS NOT NULL" & vbCrLf & _
                        " AND CC.CODIVA IS NULL" & vbCrLf & _
                        " AND CC.CUENTAD IS NULL " & vbCrLf & _
                        " AND CC.CUENTAH IS NULL   " & condFecha & " GROUP BY CC.CODASIENTO, DA.CODDETASIENTO" & vbCrLf & _
                        " DELETE FROM DETASIENTO WHERE CODASIENTO IN (SELECT AE.CODASIENTO FROM ASIENTOSELI AE, CONCOMPRAS CC WHERE AE.CODASIENTO = CC.CODASIENTO AND CC.CODEMPRESA = @EMPCODIGO " & _
                        condFecha & " ) " & vbCrLf & _
                        " UPDATE CONCOMPRAS SET CODASIENTO = NULL" & vbCrLf & _
                        " WHERE CODEMPRESA = " & EmpCodigo & vbCrLf & _
                        " AND CODASIENTO IS NOT NULL" & vbCrLf & _
                        " AND CODIVA IS NULL" & vbCrLf & _
                        " AND CUENTAD IS NULL " & vbCrLf & _
                        " AND CUENTAH IS NULL   " & condFecha2 & " "

            ' The user who reverts is the one recorded as having deleted the entries, and only the
            ' company's lines are deleted.
            cmd0.Parameters.AddWithValue("@USUCODIGO", UsuCodigo)
            cmd0.Parameters.AddWithValue("@EMPCODIGO", EmpCodigo)
            cmd0.CommandText = sql

            cmd0.CommandTimeout = 999999999
            ' Archiving, line deletion and the CONCOMPRAS update run as a single command inside
            ' the transaction.
            cmd0.ExecuteNonQuery()

            Dim m As Long = 0
            Dim k As Long = 1

            ' Headers are deleted one at a time once their lines are gone. The loop walks a from
            ' index 1 and stops at the first value that is 0 or -1, so such a value must follow
            ' the last code stored above.
            While m = 0

                Dim cod_asiento As Long = a(k)

                If a(k) <> 0 And a(k) <> -1 Then
                    sql = ""
                    sql = " DELETE FROM ASIENTOS WHERE CODASIENTO = " & cod_asiento & " "
                    cmd0.CommandText = sql
                    cmd0.CommandTimeout = 999999999
                    cmd0.ExecuteNonQuery()
                Else
                    m = 1
                    Exit While
                End If

                k = k + 1

            End While

            ' The commit happens only after every header delete succeeded; any exception before
            ' this point leads to the rollback below.
            tran0.Commit()

            ' Returns the entry numbers collected by the listing query.
            Return nroAsientosRevertidos

        Catch ex As Exception
            ' The rollback uses the transaction's name. If it raises a SqlException while the
            ' transaction still has a connection, the method returns at once; otherwise the
            ' message is shown a second time.
            MsgBox(ex.Message)
            Try
                tran0.Rollback("ReversionAsientosCompras")
            Catch ex2 As System.Data.SqlClient.SqlException
                If Not tran0.Connection Is Nothing Then
                    Return nroAsientosRevertidos
                End If
            End Try

            MsgBox(ex.Message)
            Return nroAsientosRevertidos
        Finally
            ' Runs on every path, including the Return statements above.
            cnn.Close()
            ABD.Cerrar(cnn)
        End Try
    End Function

#End Region

#Region "Generar asientos LibroVentasMIvaMCuenta"
    ''' <summary>
    ''' Sends one T-SQL batch that creates one journal entry per pending sale, meaning one per
    ''' CONVENTAS row. Each detail row becomes its own line with its stored amount, not multiplied
    ''' by a rate, and each MAGICIVA row adds one credit line. Positions 1 and 2 of the result hold
    ''' the first and last NUMASIENTO created, or 0 and 0 when no sale qualified. They hold -1 and
    ''' -1 only when the rollback itself fails. condiciones is appended only to the header cursor,
    ''' after its AND clauses, and may use the aliases V, VD and S.
    ''' </summary>
    Public Function GenerarAsientosLibroVentasMIvaMCuentaPorMovimiento(ByVal UsuCodigo As Long, ByVal EmpCodigo As Long, ByVal SucCodigo As Long, _
                                             ByVal Codigo_Centro_De_Costos As Long, _
                                             ByVal candecimal As Integer, ByVal condiciones As String, ByVal codMonedaPrincipal As Long) As String()

        Dim cnn2 As New SqlConnection
        Dim cmd2 As SqlClient.SqlCommand
        Dim cmd As New SqlClient.SqlCommand
        ' Indices 1 and 2 are the only slots set.
        Dim aux(3) As String
        Dim sql2 As String = ""
        Dim j As Long
        Dim k As Long
        Dim z As Long
        Dim tablamoneda As New DataTable
        Dim cotizacion1 As String
        Dim cotizacion2 As String
        ' Today's main-currency rates are converted from local text to SQL numerals the same way
        ' as in GenerarAsientosVentasActualAgrupado, so "6.950,50" becomes "6950.50".
        tablamoneda = sentFuncion.Moneda_Cotizacion(EmpCodigo, codMonedaPrincipal, Now.ToShortDateString()).Tables("Table")
        cotizacion1 = tablamoneda.Rows(0).Item("Cotizacion1venta")
        cotizacion1 = cotizacion1.Replace(".", "")
        cotizacion1 = cotizacion1.Replace(",", ".")
        cotizacion2 = tablamoneda.Rows(0).Item("Cotizacion2venta")
        cotizacion2 = cotizacion2.Replace(".", "")
        cotizacion2 = cotizacion2.Replace(",", ".")
        Dim ABD As New BD.ABD
        cnn = New SqlConnection
        cnn = ABD.Abrir
        ' The loop never resets @CODMONEDAP, @COTIZACION1P and @COTIZACION2P. The first FETCH
        ' therefore replaces today's values set above, and every header carries its own sale's
        ' currency and rates. The period bounds are used as stored, without an added time. Debit
        ' rows (ORDEN 0) come first and go to IMPORTED, while credit and IVA rows go to IMPORTEH.
        ' After its lines are written, the sale is stamped with the new CODASIENTO so later runs
        ' skip it.
        sql2 = " DECLARE @CODCONVENTAS NUMERIC(25), @NUMVENTA NUMERIC(18) " & vbCrLf & _
                   " DECLARE @CODCOMPROBANTE NUMERIC(9), @CODMONEDA NUMERIC(9), @CODCENTRO NUMERIC(9) " & vbCrLf & _
                   " DECLARE @CODSUCURSAL NUMERIC(9), @FECHACOMPROBANTE DATETIME, @COTIZACION1 NUMERIC(18,5), @COTIZACION2 NUMERIC(18,5) " & vbCrLf & _
                   " DECLARE @CODPLANCUENTA NUMERIC(9), @COMENTARIO CHAR(300), @ORDEN INT " & vbCrLf & _
                   " DECLARE @CODASIENTO NUMERIC(25), @CODDETASIENTO NUMERIC(9), @IMPORTEH NUMERIC(18,5), @IMPORTED NUMERIC(18,5) " & vbCrLf & _
                   " DECLARE @INICIO DATETIME, @FIN DATETIME, @NUMASIENTO NUMERIC(18) " & vbCrLf & _
                   " DECLARE @CODEMPRESA NUMERIC(18), @CODMONEDAP NUMERIC(9), @COTIZACION1P NUMERIC(18,5), @COTIZACION2P NUMERIC(18,5) " & vbCrLf & _
                   " DECLARE @IMPORTE NUMERIC(18,5), @CODUSUARIO  NUMERIC(9), @NUMSUCURSAL CHAR(5), @ORDENFECHA DATETIME " & vbCrLf & _
                   " DECLARE @CONTADOR INT, @ASIENTOINICIO NUMERIC(25), @ASIENTOFIN NUMERIC(25) " & vbCrLf & _
                   " SET @CONTADOR = 0 " & vbCrLf & _
                   " SET @CODEMPRESA = " & EmpCodigo & " " & vbCrLf & _
                   " SET @CODUSUARIO = " & UsuCodigo & " " & vbCrLf & _
                   " SET @CODMONEDAP = " & codMonedaPrincipal & " " & vbCrLf & _
                   " SET @COTIZACION1P = " & cotizacion1 & " " & vbCrLf & _
                   " SET @COTIZACION2P =  " & cotizacion2 & " " & vbCrLf & _
                   " DECLARE CURSORASIENTOS CURSOR STATIC FOR " & vbCrLf & _
                   " SELECT MAX(V.CODCONVENTAS) AS CODCONVENTAS, MAX(V.CODSUCURSAL) AS CODSUCURSAL, " & vbCrLf & _
                   " MAX(S.NUMSUCURSAL) AS NUMSUCURSAL, " & vbCrLf & _
                   " MAX(CAST(V.FECCOMPROBANTE AS DATETIME)) AS FECHACOMPROBANTE, " & vbCrLf & _
                   " CAST(MAX(V.FECCOMPROBANTE)AS DATETIME) AS ORDENFECHA, MAX(V.CODCENTRO) AS CODCENTRO, " & vbCrLf & _
                   " MAX(VD.COMENTARIO) AS COMENTARIO, MAX(V.COTIZACION1), MAX(V.COTIZACION2), MAX(V.CODMONEDA) " & vbCrLf & _
                   " FROM CONVENTAS V WITH (nolock), CONVENTASDETALLE VD, SUCURSAL S " & vbCrLf & _
                   " WHERE V.CODCONVENTAS = VD.CODCONVENTAS " & vbCrLf & _
                   " AND V.CODSUCURSAL = S.CODSUCURSAL " & vbCrLf & _
                   " AND V.CODEMPRESA = @CODEMPRESA " & vbCrLf & _
                   " AND V.ACCION <> 2 AND V.ACCION <> 1  AND V.ANULADO = 0 " & vbCrLf & _
                   " AND V.CODASIENTO IS NULL AND V.CODIVA IS NULL " & vbCrLf & _
                   " AND V.CODCONVENTAS IN(SELECT CODCONVENTAS FROM CONVENTASDETALLE)  " & condiciones & " " & vbCrLf & _
                   " GROUP BY V.CODCONVENTAS " & vbCrLf & _
                   " ORDER BY ORDENFECHA, NUMSUCURSAL " & vbCrLf & _
                   " SET @CODASIENTO = (SELECT ISNULL(MAX(CODASIENTO),0) + 1 FROM ASIENTOS WITH (nolock)) " & vbCrLf & _
                   " SET @INICIO = (SELECT PA.INICIO FROM CONPARAMETRO PA WITH (nolock) WHERE CODEMPRESA = @CODEMPRESA) " & vbCrLf & _
                   " SET @FIN    = (SELECT PA.FIN FROM CONPARAMETRO PA WITH (nolock) WHERE CODEMPRESA = @CODEMPRESA) " & vbCrLf & _
                   " SET @NUMASIENTO  = (SELECT ISNULL(MAX(NUMASIENTO),0) AS MAXIMO FROM ASIENTOS WITH (nolock)" & vbCrLf & _
                   " WHERE CODEMPRESA = @CODEMPRESA AND FECHAASIENTO BETWEEN @INICIO AND @FIN) + 1 " & vbCrLf & _
                   " SET @ASIENTOINICIO = @NUMASIENTO " & vbCrLf & _
                   " SET @ASIENTOFIN = 0 " & vbCrLf & _
                   " OPEN CURSORASIENTOS " & vbCrLf & _
                   " FETCH NEXT FROM CURSORASIENTOS INTO @CODCONVENTAS, @CODSUCURSAL, @NUMSUCURSAL, @FECHACOMPROBANTE, @ORDENFECHA, @CODCENTRO, " & vbCrLf & _
                   " @COMENTARIO, @COTIZACION1P, @COTIZACION2P, @CODMONEDAP " & vbCrLf & _
                   " WHILE @@FETCH_STATUS = 0 " & vbCrLf & _
                   " BEGIN " & vbCrLf & _
                   " /*ASIENTO*/ " & vbCrLf & _
                   " INSERT INTO ASIENTOS(CODASIENTO, CODMONEDA, CODUSUARIO, CODCENTRO, CODSUCURSAL, NUMASIENTO, " & vbCrLf & _
                   " CODEMPRESA, FECHAASIENTO, COTIZACION1, COTIZACION2, MARCACIERRE, GENERADO, HISTORICO, FECGRA, ELIMINADO) " & vbCrLf & _
                   " VALUES (@CODASIENTO, @CODMONEDAP , @CODUSUARIO, @CODCENTRO, @CODSUCURSAL, @NUMASIENTO, " & vbCrLf & _
                   " @CODEMPRESA, @FECHACOMPROBANTE, @COTIZACION1P, @COTIZACION2P,0,1,0,GETDATE(),0) " & vbCrLf & _
                   " SET @CODDETASIENTO = 0 " & vbCrLf & _
                   " /*CURSOR DETALLE*/ " & vbCrLf & _
                   " DECLARE CURSORDETALLE CURSOR STATIC FOR " & vbCrLf & _
                   " SELECT VD.CODPLANCUENTA AS CODPLANCUENTA, " & vbCrLf & _
                   " (ISNULL(VD.IMPORTEEXENTO,0)) + (ISNULL(VD.IMPORTENETOGRAVADO,0)) AS IMPORTE , " & vbCrLf & _
                   " 0 AS ORDEN " & vbCrLf & _
                   " FROM CONVENTAS V WITH (nolock) " & vbCrLf & _
                   " INNER JOIN CONVENTASDETALLE VD ON V.CODCONVENTAS = VD.CODCONVENTAS " & vbCrLf & _
                   " WHERE V.CODCONVENTAS = @CODCONVENTAS " & vbCrLf & _
                   " AND VD.TIPOMOVIMIENTO = 0  /*Detalle Debe*/ " & vbCrLf & _
                   " UNION ALL " & vbCrLf & _
                   " SELECT VD.CODPLANCUENTA AS CODPLANCUENTA, " & vbCrLf & _
                   " (ISNULL(VD.IMPORTEEXENTO,0)) + (ISNULL(VD.IMPORTENETOGRAVADO,0)) AS IMPORTE , " & vbCrLf & _
                   " 1 AS ORDEN " & vbCrLf & _
                   " FROM CONVENTAS V WITH (nolock)" & vbCrLf & _
                   " INNER JOIN CONVENTASDETALLE VD ON V.CODCONVENTAS = VD.CODCONVENTAS " & vbCrLf & _
                   " WHERE V.CODCONVENTAS = @CODCONVENTAS " & vbCrLf & _
                   " AND VD.TIPOMOVIMIENTO = 1 /*Detalle Haber*/ " & vbCrLf & _
                   " UNION ALL " & vbCrLf & _
                   " SELECT ISNULL(I.CUENTADEBE,0) AS CODPLANCUENTA, " & vbCrLf & _
                   " (ISNULL(M.IMPUESTO,0)) + 0 AS IMPORTE, " & vbCrLf & _
                   " 1 AS ORDEN  /*Detalle haber Importe Iva*/ " & vbCrLf & _
                   " FROM CONVENTAS V WITH (nolock), IVA I , MAGICIVA M " & vbCrLf & _
                   " WHERE V.CODCONVENTAS = M.CODCONVENTAS " & vbCrLf & _
                   " AND M.CODIVA = I.CODIVA " & vbCrLf & _
                   " AND V.CODCONVENTAS = @CODCONVENTAS " & vbCrLf & _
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
                   " WHERE CODCONVENTAS = @CODCONVENTAS " & vbCrLf & _
                   " SET @ASIENTOFIN = @NUMASIENTO " & vbCrLf & _
                   " SET @CODASIENTO = @CODASIENTO + 1 " & vbCrLf & _
                   " SET @NUMASIENTO = @NUMASIENTO + 1 " & vbCrLf & _
                   " SET @CODDETASIENTO = 0 " & vbCrLf & _
                   " SET @CONTADOR = @CONTADOR + 1 " & vbCrLf & _
                   " FETCH NEXT FROM CURSORASIENTOS INTO @CODCONVENTAS, @CODSUCURSAL, @NUMSUCURSAL, @FECHACOMPROBANTE, @ORDENFECHA, @CODCENTRO, " & vbCrLf & _
                   " @COMENTARIO, @COTIZACION1P, @COTIZACION2P, @CODMONEDAP " & vbCrLf & _
                   " END " & vbCrLf & _
                   " CLOSE CURSORASIENTOS " & vbCrLf & _
                   " DEALLOCATE CURSORASIENTOS " & vbCrLf & _
                   " SELECT @CONTADOR AS CONTADOR, @ASIENTOINICIO AS ASIENTOINICIO, @ASIENTOFIN AS ASIENTOFIN "

        Dim tran As SqlTransaction
        Dim dr2 As SqlDataReader
        Try
            ' The batch, the reader and the commit share the GenerarAsiento transaction.
            ' CommandTimeout is measured in seconds.
            tran = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "GenerarAsiento")
            cmd.Connection = cnn
            cmd.Transaction = tran
            cmd.CommandText = sql2
            cmd.CommandTimeout = 300000
            ' The final SELECT is the batch's only result set, so its one row carries the count
            ' and the first and last entry numbers.
            dr = cmd.ExecuteReader
            Dim sql0 As String = ""
            Try
                ' If reading fails, the message is shown and z stays 0, so the block below returns
                ' 0 and 0 without committing.
                dr.Read()
                z = dr.Item("CONTADOR")
                j = dr.Item("ASIENTOINICIO")
                k = dr.Item("ASIENTOFIN")
            Catch ex As Exception
                MsgBox(ex.ToString)
            Finally
                dr.Close()
            End Try
            Try
                ' No sale qualified, so the method returns 0 and 0 with the transaction
                ' uncommitted. The Finally blocks close the reader and the connection.
                If z = 0 Then
                    aux(1) = 0
                    aux(2) = 0
                    Return aux
                Else
                    aux(1) = j
                    aux(2) = k
                    ' The commit happens only when at least one entry was created; the slots are
                    ' filled before it.
                    tran.Commit()
                End If
            Catch e As Exception
                Try
                    ' The rollback uses the transaction's name. -1 and -1 are returned only when
                    ' that rollback raises a SqlException while the connection is still attached.
                    tran.Rollback("GenerarAsiento")
                Catch ex2 As System.Data.SqlClient.SqlException
                    If Not tran.Connection Is Nothing Then
                        MsgBox(ex2.ToString)
                        aux(1) = -1
                        aux(2) = -1
                        Return aux
                    End If
                Finally

                End Try
            Finally
                ' Runs on every path through the inner Try, including Return aux.
                dr.Close()
                cnn.Close()
            End Try
        Catch ex As Exception
            ' Errors while starting the transaction or running the batch only show a message here.
            ' aux is then returned with whatever positions 1 and 2 already hold.
            MsgBox(ex.ToString)
        Finally

        End Try
        Return aux
    End Function
#End Region

End Class
