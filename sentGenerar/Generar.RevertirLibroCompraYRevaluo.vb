' Reverses purchase-book journal entries and builds revaluation journal entries for one company.
' Each revert function runs two queries over concompras with the same optional filters. The first
' stages every matching purchase in detAsiento3. The second lists the distinct entry codes, stores
' their entry numbers in a, and deletes each entry. GenerarAsientoRevaluo reads grouped
' revaluation amounts through LeerRevaluoDebe, stages debit and credit lines and the matching
' REVALUO codes, then saves one entry per group and stamps its code through UpdateRevaluo. All of
' these share the class-level cnn, cmd, dr, sql and detAsiento3, so calls on one instance must not
' overlap.
Imports System.Data.SqlClient
Imports Funcion.Cadenas
Imports BD

Partial Public Class Generar


    ''' <summary>
    ''' Adds values for the optional date and voucher filters. It checks the same
    ''' both-bounds-nonempty conditions the query builders use, so each placeholder gets a value
    ''' exactly when its clause was appended. Voucher bounds go through CDec, so a non-numeric
    ''' string throws here before any query runs.
    ''' </summary>
    Private Sub AgregarParametrosFiltro(ByVal comando As SqlCommand, ByVal Desde_Fecha As String, ByVal Hasta_Fecha As String, ByVal Desde_C As String, ByVal Hasta_C As String)

        If Desde_Fecha <> "" And Hasta_Fecha <> "" Then
            comando.Parameters.AddWithValue("@DesdeFecha", Desde_Fecha)
            comando.Parameters.AddWithValue("@HastaFecha", Hasta_Fecha)
        End If

        If Desde_C <> "" And Hasta_C <> "" Then
            comando.Parameters.AddWithValue("@DesdeC", CDec(Desde_C))
            comando.Parameters.AddWithValue("@HastaC", CDec(Hasta_C))
        End If

    End Sub


    ''' <summary>
    ''' Reverts entries of purchases that have both an entry and a VAT code and whose ACCION is 0.
    ''' It returns a with entry numbers from a(1) onward, or a(1) = -1 when no purchase matched. For
    ''' example, three matching purchases that share two entries give three staged rows, two deleted
    ''' entries, and values in a(1) and a(2).
    ''' </summary>
    Public Function RevertirLibroCompra(ByVal UsuCodigo As Long, ByVal EmpCodigo As Long, ByVal Desde_Fecha As String, ByVal Hasta_Fecha As String, ByVal Desde_N As Long, ByVal Hasta_N As Long, ByVal Desde_C As String, ByVal Hasta_C As String) As String()

        Dim nexos As New BD.ABD
        cnn = nexos.Abrir
        sql = ""

        sql = " select C.CODCONCOMPRA, C.NUMCOMPRA, C.CODCOMPROBANTE, C.CODSUCURSAL, C.CODIVA, C.CODCENTRO, C.CODASIENTO, C.CODMONEDA,  " & vbCrLf & _
              " C.CODPROVEEDOR, C.CUENTAH, RTRIM(C.COMENTARIOH) AS COMENTARIOH, C.CUENTAD, RTRIM(C.COMENTARIOD) AS COMENTARIOD,  " & vbCrLf & _
              " C.CUENTAI, C.NUMCOMPROBANTE, CONVERT(char(10), C.FECCOMPROBANTE, 103) AS FECCOMPROBANTE, C.TIPOIVA, C.IMPORTEEXENTA, C.PORCENTAJEIVA, C.COHEFICIENTE, C.IMPORTERETENCION,  " & vbCrLf & _
              " C.IMPORTEGRABADA, C.IMPORTEIVA, C.IMPORTEBASEIMPO, C.COTIZACION1, C.COTIZACION2, ISNULL(C.ACCION, 0) AS LIBRO  " & vbCrLf & _
              " from concompras C where C.CODEMPRESA = " & EmpCodigo & " AND C.CODASIENTO IS NOT NULL AND C.CODIVA IS NOT NULL  "

        ' FECCOMPROBANTE is converted with style 103 (dd/mm/yyyy). The bounds arrive as strings
        ' that the server casts to DATETIME, so how they are read depends on the server's date
        ' format setting.
        If Desde_Fecha <> "" And Hasta_Fecha <> "" Then
            sql &= " AND CONVERT(DATETIME, C.FECCOMPROBANTE, 103) BETWEEN (CAST(@DesdeFecha  AS DATETIME)) AND (CAST(@HastaFecha  AS DATETIME))   "
        End If

        ' The purchase-number range applies only when both bounds are nonzero; a zero in either
        ' bound drops the filter. The bounds are Long values, so they are concatenated directly.
        If Desde_N <> 0 And Hasta_N <> 0 Then
            sql &= " AND C.NUMCOMPRA between " & Desde_N & " AND " & Hasta_N & vbTab
        End If

        If Desde_C <> "" And Hasta_C <> "" Then
            sql &= " AND C.NUMCOMPROBANTE BETWEEN @DesdeC AND @HastaC "
        End If

        ' Rows with a null ACCION fail this test, even though the select list maps null to 0.
        sql &= " AND C.ACCION = 0 "


        Try

            ' The empty catch lets the first call go on when detAsiento3 has not been created yet.
            Try
                detAsiento3.Dispose()
            Catch ex As Exception

            End Try


            detAsiento3 = New DataTable : MakeTable3()
            cmd = New SqlCommand(sql, cnn) : AgregarParametrosFiltro(cmd, Desde_Fecha, Hasta_Fecha, Desde_C, Hasta_C) : dr = cmd.ExecuteReader
            ' Stages each matching purchase code with fixed 1s. Afterwards, detAsiento3 is read
            ' only for the row count at the end.
            While dr.Read : MakeDataSet3(dr("CODCONCOMPRA"), 1, 1, 1, 1, 1) : End While
            ' The reader must be closed before cmd runs again on the same connection, which allows
            ' only one open reader.
            dr.Close()

            sql = ""

            ' Repeats the same filters but selects distinct entry codes, so an entry shared by
            ' several purchases is handled once.
            sql = " select distinct(C.CODASIENTO) " & vbCrLf & _
                  " from concompras C WHERE C.CODEMPRESA = " & EmpCodigo & " AND  C.CODASIENTO IS NOT NULL AND C.CODIVA IS NOT NULL  "



            If Desde_Fecha <> "" And Hasta_Fecha <> "" Then
                sql &= " AND CONVERT(DATETIME, C.FECCOMPROBANTE, 103) BETWEEN (CAST(@DesdeFecha  AS DATETIME)) AND (CAST(@HastaFecha  AS DATETIME))   "
            End If

            If Desde_N <> 0 And Hasta_N <> 0 Then
                sql &= " AND C.NUMCOMPRA between " & Desde_N & " AND " & Hasta_N & vbTab
            End If

            If Desde_C <> "" And Hasta_C <> "" Then
                sql &= " AND C.NUMCOMPROBANTE BETWEEN @DesdeC AND @HastaC "
            End If

            sql &= " AND C.ACCION = 0 "
            cmd = New SqlCommand(sql, cnn) : AgregarParametrosFiltro(cmd, Desde_Fecha, Hasta_Fecha, Desde_C, Hasta_C) : dr = cmd.ExecuteReader

            ' Results fill a from index 1; a(0) is left alone.
            Dim i As Long = 1


            While dr.Read

                ' Saves the entry number shown to users, not the internal code, for the caller.
                a(i) = sentFuncion.Descripcion_Tabla("NUMASIENTO", "ASIENTOS", "CODASIENTO", (dr("codasiento")), EmpCodigo)

                ' UpdateBoletas is skipped for a zero entry code.
                If dr("codasiento") <> 0 Then : UpdateBoletas(1, "NULL", dr("codasiento"), 1) : End If


                sentAsientos.EliminarAsiento(dr("codasiento"), UsuCodigo, EmpCodigo, 3)

                i = i + 1

            End While

            ' -1 in a(1) tells the caller that no purchase matched the filters.
            If detAsiento3.Rows.Count = 0 Then : a(1) = -1 : End If

        Finally
            ' Closes the reader and connection even when a deletion throws partway through the
            ' loop.
            dr.Close() : cnn.Close()
        End Try

        Return a

    End Function


    ''' <summary>
    ''' Same flow as RevertirLibroCompra, but it targets purchases with no VAT code (CODIVA IS NULL)
    ''' and leaves the VAT-coded ones alone.
    ''' </summary>
    Public Function RevertirLibroCompraMIVA(ByVal UsuCodigo As Long, ByVal EmpCodigo As Long, ByVal Desde_Fecha As String, ByVal Hasta_Fecha As String, ByVal Desde_N As Long, ByVal Hasta_N As Long, ByVal Desde_C As String, ByVal Hasta_C As String) As String()

        Dim nexos As New BD.ABD
        cnn = nexos.Abrir
        sql = ""

        sql = " select C.CODCONCOMPRA, C.NUMCOMPRA, C.CODCOMPROBANTE, C.CODSUCURSAL, C.CODIVA, C.CODCENTRO, C.CODASIENTO, C.CODMONEDA,  " & vbCrLf & _
              " C.CODPROVEEDOR, C.CUENTAH, RTRIM(C.COMENTARIOH) AS COMENTARIOH, C.CUENTAD, RTRIM(C.COMENTARIOD) AS COMENTARIOD,  " & vbCrLf & _
              " C.CUENTAI, C.NUMCOMPROBANTE, CONVERT(char(10), C.FECCOMPROBANTE, 103) AS FECCOMPROBANTE, C.TIPOIVA, C.IMPORTEEXENTA, C.PORCENTAJEIVA, C.COHEFICIENTE, C.IMPORTERETENCION,  " & vbCrLf & _
              " C.IMPORTEGRABADA, C.IMPORTEIVA, C.IMPORTEBASEIMPO, C.COTIZACION1, C.COTIZACION2, ISNULL(C.ACCION, 0) AS LIBRO  " & vbCrLf & _
              " from concompras C where C.CODEMPRESA = " & EmpCodigo & " AND C.CODASIENTO IS NOT NULL AND C.CODIVA IS NULL  "

        If Desde_Fecha <> "" And Hasta_Fecha <> "" Then
            sql &= " AND CONVERT(DATETIME, C.FECCOMPROBANTE, 103) BETWEEN (CAST(@DesdeFecha  AS DATETIME)) AND (CAST(@HastaFecha  AS DATETIME))   "
        End If

        If Desde_N <> 0 And Hasta_N <> 0 Then
            sql &= " AND C.NUMCOMPRA between " & Desde_N & " AND " & Hasta_N & vbTab
        End If

        If Desde_C <> "" And Hasta_C <> "" Then
            sql &= " AND C.NUMCOMPROBANTE BETWEEN @DesdeC AND @HastaC "
        End If

        sql &= " AND C.ACCION = 0 "


        Try

            Try
                detAsiento3.Dispose()
            Catch ex As Exception

            End Try


            detAsiento3 = New DataTable : MakeTable3()
            cmd = New SqlCommand(sql, cnn) : AgregarParametrosFiltro(cmd, Desde_Fecha, Hasta_Fecha, Desde_C, Hasta_C) : dr = cmd.ExecuteReader
            While dr.Read : MakeDataSet3(dr("CODCONCOMPRA"), 1, 1, 1, 1, 1) : End While
            dr.Close()

            sql = ""

            ' The entry-code query must keep CODIVA IS NULL too; otherwise it could delete entries
            ' of purchases the first query did not stage.
            sql = " select distinct(C.CODASIENTO) " & vbCrLf & _
                  " from concompras C WHERE C.CODEMPRESA = " & EmpCodigo & " AND C.CODIVA IS NULL AND C.CODASIENTO IS NOT NULL  "


            If Desde_Fecha <> "" And Hasta_Fecha <> "" Then
                sql &= " AND CONVERT(DATETIME, C.FECCOMPROBANTE, 103) BETWEEN (CAST(@DesdeFecha  AS DATETIME)) AND (CAST(@HastaFecha  AS DATETIME))   "
            End If

            If Desde_N <> 0 And Hasta_N <> 0 Then
                sql &= " AND C.NUMCOMPRA between " & Desde_N & " AND " & Hasta_N & vbTab
            End If

            If Desde_C <> "" And Hasta_C <> "" Then
                sql &= " AND C.NUMCOMPROBANTE BETWEEN @DesdeC AND @HastaC "
            End If

            sql &= " AND C.ACCION = 0 "
            cmd = New SqlCommand(sql, cnn) : AgregarParametrosFiltro(cmd, Desde_Fecha, Hasta_Fecha, Desde_C, Hasta_C) : dr = cmd.ExecuteReader

            Dim i As Long = 1


            While dr.Read

                a(i) = sentFuncion.Descripcion_Tabla("NUMASIENTO", "ASIENTOS", "CODASIENTO", (dr("codasiento")), EmpCodigo)

                If dr("codasiento") <> 0 Then : UpdateBoletas(1, "NULL", dr("codasiento"), 1) : End If


                sentAsientos.EliminarAsiento(dr("codasiento"), UsuCodigo, EmpCodigo, 3)

                i = i + 1

            End While

            If detAsiento3.Rows.Count = 0 Then : a(1) = -1 : End If

        Finally
            dr.Close() : cnn.Close()
        End Try

        Return a

    End Function

    ''' <summary>
    ''' Builds revaluation entries for the period fecini to fecfin. With agruparCC it builds one
    ''' entry per cost center; otherwise it builds a single entry under Codigo_Centro_De_Costos.
    ''' Each entry debits asset accounts with their amounts and credits the company's revaluation
    ''' account with their sum. It returns a with entry numbers from a(1). a(1) = 0 means there was
    ''' nothing to post, and a(1) = -1 means it failed.
    ''' </summary>
    Public Function GenerarAsientoRevaluo(ByVal UsuCodigo As Long, ByVal EmpCodigo As Long, ByVal SucCodigo As Long, ByVal fecini As String, ByVal fecfin As String _
                                          , ByVal Fecha_Asiento As String, ByVal Comentario_Asiento As String, ByVal Codigo_Centro_De_Costos As Long _
                                          , ByVal Codigo_De_Moneda As Long, _
                                          ByVal Cotizacion1 As String, ByVal Cotizacion2 As String, ByVal agruparCC As Boolean) As String()

        Dim Codigo_de_Asiento As Long
        Dim codigocuenta As Long
        Dim nombrecuenta As String


        ' Every credit line goes to the CUENTAREVALUO account set in CONPARAMETRO for the company.
        codigocuenta = sentFuncion.Descripcion_Tabla("CUENTAREVALUO", "CONPARAMETRO", "CODEMPRESA", EmpCodigo, EmpCodigo)
        nombrecuenta = sentFuncion.Descripcion_Tabla("DESPLANCUENTA", "PLANCUENTAS", "CODPLANCUENTA", codigocuenta, EmpCodigo)

        Dim total As Decimal : Dim SubTotal As Decimal : Dim SubTotalcc As Decimal : Dim totalregistro As Long
        Dim centrocosto As String : Dim centrocostoanterior As String : Dim a(999999) As String
        Dim cuentaboleta As String : Dim debeboleta As String : Dim haberboleta As String

        ' cnnEnvio keeps the connection that holds the transaction, because LeerRevaluoDebe
        ' overwrites the shared cnn with a new connection. cnn2 runs the REVALUO lookups while dr3
        ' is still open.
        cnn = New SqlConnection : Dim nexos As New BD.ABD : cnn = nexos.Abrir() : Dim cnnEnvio As SqlConnection = cnn
        cnn2 = New SqlConnection : nexos = New BD.ABD : cnn2 = nexos.Abrir()
        Dim transaccionActivo As SqlCommand = cnn.CreateCommand
        Dim envio As SqlTransaction = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "GenerarAsientoRevaluo")
        transaccionActivo.Connection = cnn : transaccionActivo.Transaction = envio

        Try

            Try

                ' dr3 is the reader that LeerRevaluoDebe also stores in the shared dr, so dr and
                ' dr3 read the same rows in the loop below.
                Dim j As Integer = 0 : MakeTable() : Dim dr3 As SqlDataReader = LeerRevaluoDebe(UsuCodigo, EmpCodigo, fecini, fecfin, agruparCC)

                Try
                    detAsiento3.Dispose()
                Catch ex As Exception

                End Try

                detAsiento3 = New DataTable : MakeTable3()

                ' CanAsientos numbers the entries. When grouping, it starts at 0 and goes up at
                ' the first row of each cost center. Otherwise it stays at 1, so every line
                ' belongs to entry 1.
                If agruparCC = True Then
                    CanAsientos = 0
                Else
                    CanAsientos = 1
                End If

                While dr3.Read
                    Dim cuentaactivo As String
                    If agruparCC = True Then
                        ' On a change of cost center, a credit line for SubTotal closes the
                        ' previous group and SubTotal resets. On the first row, total is still 0,
                        ' so no credit line is added. Example: rows (center 5, 100), (5, 50), (7,
                        ' 30) give entry 1 debits 100 and 50 with a credit of 150, and entry 2 a
                        ' debit of 30 whose credit of 30 is added after the loop.
                        If centrocostoanterior <> dr("CODCENTRO") Then
                            If total <> 0 Then : MakeDataSet(CanAsientos, "1010101001", "Juan Perez", "0", SubTotal, Comentario_Asiento, codigocuenta, centrocostoanterior) : SubTotal = 0 : End If
                            centrocostoanterior = dr("CODCENTRO")
                            CanAsientos = CanAsientos + 1
                            total = dr3("MONTOEJERCICIO")
                            SubTotal = SubTotal + dr3("MONTOEJERCICIO")
                            ' SubTotal resets per group, while SubTotalcc keeps the grand total,
                            ' which is used after the loop to decide whether any entry exists.
                            SubTotalcc = SubTotalcc + dr3("MONTOEJERCICIO")
                            MakeDataSet(CanAsientos, "1010101001", "Juan Perez", total, "0", Comentario_Asiento, dr3("CUENTAACTIVO"), centrocostoanterior)
                        Else
                            total = dr3("MONTOEJERCICIO")
                            SubTotal = SubTotal + dr3("MONTOEJERCICIO")
                            SubTotalcc = SubTotalcc + dr3("MONTOEJERCICIO")
                            MakeDataSet(CanAsientos, "1010101001", "Juan Perez", total, "0", Comentario_Asiento, dr3("CUENTAACTIVO"), centrocostoanterior)
                        End If
                    Else
                        ' Without grouping, every line uses the cost center passed by the caller.
                        centrocostoanterior = Codigo_Centro_De_Costos
                        total = dr3("MONTOEJERCICIO")
                        SubTotal = SubTotal + dr3("MONTOEJERCICIO")
                        SubTotalcc = SubTotalcc + dr3("MONTOEJERCICIO")
                        MakeDataSet(CanAsientos, "1010101001", "Juan Perez", total, "0", Comentario_Asiento, dr3("CUENTAACTIVO"), centrocostoanterior)
                    End If

                    cuentaactivo = dr3("CUENTAACTIVO")

                    ' Finds the unposted REVALUO rows behind this account (and its center when
                    ' grouping) for the same period, so they can be linked to the entry later. The
                    ' account is concatenated unquoted, so it is compared as a number.
                    sql = "SELECT R.CODREVALUO from REVALUO R, ACTIVOFIJO A " & vbCrLf & _
                          "WHERE A.CUENTAACTIVO = " & cuentaactivo & " AND R.CODASIENTO IS NULL "

                    If agruparCC = True Then
                        centrocostoanterior = dr("CODCENTRO")
                        sql = sql + " AND A.CODCENTRO = " & centrocostoanterior & " "
                    End If

                    sql = sql + " AND R.INICIO = @fecini " & vbCrLf & _
                                " AND R.FIN = @fecfin " & vbCrLf & _
                                " AND (R.ravaluoanterior*A.cohefiactual) >0 AND R.CODACTIVO = A.CODACTIVO " & vbCrLf & _
                                " AND R.CODEMPRESA = " & EmpCodigo & ""


                    ' Runs on cnn2, which has no transaction, because dr3 keeps the other
                    ' connection busy.
                    transaccionActivo = New SqlCommand(sql, cnn2)
                    transaccionActivo.Parameters.AddWithValue("@fecini", fecini & "")
                    transaccionActivo.Parameters.AddWithValue("@fecfin", fecfin & "")
                    Dim dr2 As SqlDataReader
                    dr2 = transaccionActivo.ExecuteReader
                    While dr2.Read

                        ' Each REVALUO code is staged with the current entry index; UpdateRevaluo
                        ' matches on that index later.
                        MakeDataSet3(dr2("CODREVALUO"), CanAsientos, cuentaboleta, debeboleta, haberboleta, centrocostoanterior)
                    End While
                    dr2.Close()


                End While

                ' Adds the closing credit line for the last group, or for the single entry. A zero
                ' grand total means no entries, so the loop below does nothing and a(1) = 0 is
                ' returned.
                If SubTotalcc <> 0 Then
                    MakeDataSet(CanAsientos, "1010101001", "Juan Perez", "0", SubTotal, Comentario_Asiento, codigocuenta, centrocostoanterior)
                Else
                    CanAsientos = 0
                    a(1) = 0
                End If

            Catch ex As Exception
                ' Rethrows to the outer handler, which sets a(1) = -1 and rolls back.
                Throw
            End Try

            For i As Long = 1 To CanAsientos 'cada registro debe traer un registro en asientos 
                Dim ncod As Long


                Try
                    detAsiento2.Dispose()
                Catch ex As Exception

                End Try

                detAsiento2 = New DataTable : MakeTable2()


                ' Changes the decimal point to a comma before the quotes are passed to
                ' GrabarAsiento.
                Cotizacion1 = Reemplazar(Cotizacion1, ".", ",")
                Cotizacion2 = Reemplazar(Cotizacion2, ".", ",")


                CrearDataTable(i)


                ' The header cost center comes from the first line in detAsiento2. An empty
                ' detAsiento2 throws here and ends on the -1 path.
                Codigo_Centro_De_Costos = detAsiento2.Rows(0)("CodCentro")

                ncod = sentAsientos.NuevoAsiento(EmpCodigo)

                ' GrabarAsiento returns an array whose element 0 is the new entry code; 0 means
                ' the entry was not saved.
                Codigo_de_Asiento = CLng(sentAsientos.GrabarAsiento(Codigo_De_Moneda, UsuCodigo, Codigo_Centro_De_Costos, SucCodigo, ncod, EmpCodigo, Fecha_Asiento, Cotizacion1, Cotizacion2, 0, 1, 0, detAsiento2)(0))

                If Codigo_de_Asiento = 0 Then
                    envio.Rollback("GenerarAsientoRevaluo")
                    Return a
                End If

                ' Stamps the new code on the REVALUO rows staged with index i, so the CODASIENTO
                ' IS NULL filters skip them on later runs.
                UpdateRevaluo(i, Codigo_de_Asiento)
                a(i) = sentFuncion.Descripcion_Tabla("NUMASIENTO", "ASIENTOS", "CODASIENTO", Codigo_de_Asiento, EmpCodigo)

            Next

            envio.Commit()
            Return a
        Catch ex As Exception
            ' -1 in a(1) tells the caller that the generation failed.
            a(1) = -1
            ' A SqlException during rollback is swallowed; either way the caller gets a with a(1)
            ' = -1.
            Try
                envio.Rollback("GenerarAsientoRevaluo")
            Catch exRollback As SqlException
                If (envio.Connection IsNot Nothing) Then Return a

            End Try
            Return a
        Finally
            ' Closes the connection left in cnn by LeerRevaluoDebe, the lookup connection, and the
            ' transaction's connection.
            cnn.Close() : cnn2.Close() : cnnEnvio.Close()
        End Try
    End Function

    ''' <summary>
    ''' Opens a fresh connection in the shared cnn and returns an open reader, also stored in dr;
    ''' the caller must close both. It sums rounded MONTOEJERCICIO per asset account, and per cost
    ''' center when grouping. Only unposted rows of the period with a positive amount count, and
    ''' centers numbered '999' are left out.
    ''' </summary>
    Public Function LeerRevaluoDebe(ByVal UsuCodigo As Long, ByVal EmpCodigo As Long, ByVal fecini As String, ByVal fecfin As String, ByVal agruparCC As Boolean) As SqlDataReader

        Dim nexos As New BD.ABD

        cnn = nexos.Abrir
        sql = ""

        sql = " SELECT A.CUENTAACTIVO, "
        If agruparCC = True Then
            sql = sql & " A.CODCENTRO, "
        End If
        sql = sql & " SUM(ROUND(MONTOEJERCICIO,0)) AS montoejercicio " & vbCrLf & _
                " FROM REVALUO R, ACTIVOFIJO A, VIDAUTIL V, CENTROCOSTO C " & vbCrLf & _
                " where R.CODASIENTO IS NULL AND R.INICIO = @fecini " & vbCrLf & _
                " AND R.FIN = @fecfin " & vbCrLf & _
                " AND (R.MONTOEJERCICIO) >0 AND R.CODACTIVO = A.CODACTIVO " & vbCrLf & _
                " AND A.CODVIDAUTIL = V.CODVIDAUTIL " & vbCrLf & _
                " AND A.CODCENTRO = C.CODCENTRO " & vbCrLf & _
                " AND R.CODEMPRESA = " & EmpCodigo & " AND C.NUMCENTRO <> '999' "

        ' Ordering by center and then account lets GenerarAsientoRevaluo spot center changes in a
        ' single pass.
        If agruparCC = True Then
            sql = sql & " GROUP BY A.CODCENTRO, A.CUENTAACTIVO " & vbCrLf & _
                    " ORDER BY A.CODCENTRO, A.CUENTAACTIVO  "
        Else
            sql = sql & " GROUP BY A.CUENTAACTIVO " & vbCrLf & _
                    " ORDER BY A.CUENTAACTIVO "
        End If

        ' The empty Finally lets query errors reach the caller.
        Try
            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@fecini", fecini & "")
            cmd.Parameters.AddWithValue("@fecfin", fecfin & "")
            dr = cmd.ExecuteReader
        Finally

        End Try

        Return dr
    End Function

    ''' <summary>
    ''' Writes the entry code onto every REVALUO row staged in detAsiento3 whose Actual value equals
    ''' the given entry index. Each update runs on its own connection cnn3, outside the transaction
    ''' in GenerarAsientoRevaluo. DataTable rows are zero-based, hence x - 1.
    ''' </summary>
    Public Sub UpdateRevaluo(ByVal actual As Long, ByVal asiento As String)

        Dim x As Integer
        Dim cnn3 As New SqlConnection
        Dim nexos As New BD.ABD

        cnn3 = nexos.Abrir

        For x = 1 To detAsiento3.Rows.Count
            If detAsiento3.Rows(x - 1)("Actual") = actual Then

                sql = "UPDATE REVALUO SET CODASIENTO = " & asiento & " WHERE CODREVALUO = " & detAsiento3.Rows(x - 1)("Boletas") & ""
                cmd = New SqlCommand(sql, cnn3)
                cmd.ExecuteNonQuery()
            End If
        Next

        cnn3.Close()

    End Sub


End Class
