' Turns sales-book lines in CONVENTAS that have no entry yet into accounting entries, and saves
' them all in one transaction. GenerarAsientosLibroVentasMIVA walks a grouped debit set and then a
' grouped credit set. It opens a new entry number whenever an enabled grouping key changes and
' emits one line per account or tax code through MakeDataSet. Through MakeDataSet3 it records in
' detAsiento3 which CONVENTAS rows belong to each entry. It then saves entries 1 to CanAsientos on
' Trans1 and stamps CODASIENTO on their lines through UpdateVentas. These methods share the class
' fields cnn, cmd, sql and dr, so a call to one can replace state another is still using.
Imports System.Data
Imports System.Data.SqlClient
Imports BD.ABD

Partial Public Class Generar


    ''' <summary>
    ''' Returns NumAsiento, where slot x holds the number of entry x counting from 1; -1 in slot 1
    ''' means no entry was produced or a save failed. If anything throws while the lines are being
    ''' built, the message is shown and the array is returned without a commit.
    ''' </summary>
    Public Function GenerarAsientosLibroVentasMIVA(ByVal UsuCodigo As Long, ByVal EmpCodigo As Long, ByVal SucCodigo As Long, ByVal Fecha_Comprobante_Desde As String, ByVal Fecha_Comprobante_Hasta As String, ByVal Numero_Comprobante_Desde As Long, ByVal Numero_Comprobante_Hasta As Long, ByVal Codigo_Cliente As Long,
    ByVal Fecha_Asiento As String, ByVal Comentario_Asiento As String, ByVal Codigo_Centro_De_Costos As Long,
    ByVal Codigo_De_Moneda As Long, ByVal Cotizacion1 As Decimal, ByVal Cotizacion2 As Decimal, ByVal Todos As Boolean,
    ByVal agruparCC As Boolean, ByVal agruparTC As Boolean, ByVal agruparM As Boolean, ByVal agruparFC As Boolean) As String()


        Dim dt As DataTable
        Dim ds As DataSet
        Dim Defecto As Decimal
        ' Indexed by the entry counter x, which starts at 1, so slot 0 is never written here.
        Dim NumAsiento As String() = New String(999999) {}
        Dim CodAsiento As Long

        cnn = New SqlConnection
        Dim ABD1 As New BD.ABD
        cnn = ABD1.Abrir
        ' A local reference to the connection Trans1 is opened on, so the Finally block closes it
        ' even if the cnn field is later reassigned.
        Dim cnnTransaccion As SqlConnection = cnn

        cnn2 = New SqlConnection
        ABD1 = New BD.ABD
        ' A second connection runs the per-group CONVENTAS lookups while the grouped reader is
        ' still being read.
        cnn2 = ABD1.Abrir

        Dim cmdr As SqlClient.SqlCommand = cnn.CreateCommand 'CREAMOS UN SqlCommand DESDE LA NUEVA CONEXION
        ' The transaction is named so the Rollback calls below can name it too.
        Dim Trans1 As SqlClient.SqlTransaction = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "GenerarAsientosLibroVentas")
        cmdr.Connection = cnn
        cmdr.Transaction = Trans1

        Try
            Try
                Dim DRLibroVentas As SqlDataReader
                Dim drConDav As SqlDataReader
                Dim CodigoCentro, CodigoComprobante, CodigoMoneda, lCotizacion1, lCotizacion2, CuentaDeAnt As String
                Dim TotalGeneralImpIva As Decimal
                Dim TotalGeneralImporte As Decimal
                Dim TotalGeneralImporteHaber As Decimal

                MakeTable() 'Creacion.Column.Tabla.
                drConDav = LeerLibroVentasDebeMIVA(UsuCodigo, EmpCodigo, Fecha_Comprobante_Desde, Fecha_Comprobante_Hasta, Numero_Comprobante_Desde, Numero_Comprobante_Hasta, Codigo_Cliente, Todos, agruparCC, agruparTC, agruparM, agruparFC)

                Try
                    dt = New DataTable
                    dt = sentFuncion.MakeTableMIVA(dt)
                    ds = New DataSet
                    ' dt and ds are assigned before this Dispose, so if detAsiento3 is still
                    ' Nothing on a first run, the swallowed exception skips nothing else.
                    detAsiento3.Dispose()
                Catch ex As Exception
                End Try

                ' detAsiento3 gets one row per CONVENTAS code, tagged with its entry number in
                ' Actual; the save loop and UpdateVentas select on that column.
                detAsiento3 = New DataTable
                MakeTable3()
                While drConDav.Read
                    ' A new entry starts when any enabled key differs from the previous group's
                    ' value. For example, with only agruparCC on and CODCENTRO values 3, 3, 7, the
                    ' rows go to entries 1, 1 and 2. The And is not short-circuited, so every
                    ' comparison is evaluated.
                    If (CodigoCentro <> dr.Item("CODCENTRO") And agruparCC) Or (CodigoComprobante <> dr.Item("CODCOMPROBANTE") And agruparTC) Or (CodigoMoneda <> dr.Item("CODMONEDA") And agruparM) Or (lCotizacion1 <> dr.Item("Cotizacion1") And agruparFC) Or (lCotizacion2 <> dr.Item("Cotizacion2") And agruparFC) Then
                        ' The running total belongs to the group being left, so it is written to
                        ' the previous debit account before the keys move on.
                        If TotalGeneralImporte <> 0 Then
                            MakeDataSet(CanAsientos, "1010101001", "Ana Torres", TotalGeneralImporte, "0", Comentario_Asiento, CLng(CuentaDeAnt), 1)
                            TotalGeneralImporte = Defecto
                            CuentaDeAnt = dr.Item("CUENTAD")
                        End If
                        ' One credit line per tax code collected in dt. dt is then rebuilt empty
                        ' so the next group's tax amounts start from zero.
                        If TotalGeneralImpIva <> 0 Then
                            For i As Decimal = 0 To dt.Rows.Count - 1
                                MakeDataSet(CanAsientos, "1010101001", "Ana Torres", "0", dt.Rows.Item(i).Item("Impuesto"), Comentario_Asiento, dt.Rows.Item(i).Item("CuentaHaber"), 1)
                            Next

                            TotalGeneralImpIva = Defecto
                            dt = New DataTable
                            dt = sentFuncion.MakeTableMIVA(dt)
                        End If

                        ' Remembers the new group's keys for the comparison on the next row.
                        CodigoCentro = dr.Item("CODCENTRO")
                        CodigoComprobante = dr.Item("CODCOMPROBANTE")
                        CodigoMoneda = dr.Item("CODMONEDA")
                        lCotizacion1 = dr.Item("Cotizacion1")
                        lCotizacion2 = dr.Item("Cotizacion2")
                        CuentaDeAnt = dr.Item("CUENTAD")

                        ' This number is passed both to the detail lines and to the CONVENTAS
                        ' codes below, which is how the save loop matches them.
                        CanAsientos += 1

                        ' Finds the group's lines with no tax code, no entry and ACCION = 0; only
                        ' the enabled keys narrow the search.
                        sql = "SELECT CV.CODCONVENTAS FROM CONVENTAS CV " & vbNewLine & _
                        " WHERE CV.CODIVA IS NULL AND CV.CODASIENTO IS NULL AND CV.ACCION = 0 and CV.CODEMPRESA = " & EmpCodigo & " "
                        If agruparCC = True Then sql = sql & " AND CV.CODCENTRO = " & CodigoCentro & " "
                        If agruparTC = True Then sql = sql & " AND CV.CODCOMPROBANTE = " & CodigoComprobante & " "
                        If agruparM = True Then sql = sql & " AND CV.CODMONEDA = " & CodigoMoneda & " "
                        ' Rates are compared as SQL literals, so a decimal comma becomes a dot,
                        ' e.g. "1,5" becomes 1.5.
                        If agruparFC = True Then sql = sql & " AND CV.COTIZACION1 = " & (lCotizacion1.Replace(",", ".")) & " AND CV.COTIZACION2 = " & (lCotizacion2.Replace(",", ".")) & " "

                        If Fecha_Comprobante_Desde <> "" And Fecha_Comprobante_Hasta <> "" Then
                            sql = sql & " AND CV.feccomprobante between @FDesde AND @FHasta "
                        End If

                        If Numero_Comprobante_Desde <> 0 And Numero_Comprobante_Hasta <> 0 Then
                            sql = sql & " AND CV.NUMCOMPROBANTE between " & Numero_Comprobante_Desde & " AND " & Numero_Comprobante_Hasta & ""
                        End If

                        If Todos = False Then sql = sql & " AND CV.CODCLIENTE = " & Codigo_Cliente & " "

                        Dim cmd2 As New SqlCommand(sql, cnn2)
                        ' The time suffixes make the range cover whole days, through 23:59:59 of
                        ' the last one.
                        cmd2.Parameters.AddWithValue("@FDesde", Fecha_Comprobante_Desde & " 00:00:00.000")
                        cmd2.Parameters.AddWithValue("@FHasta", Fecha_Comprobante_Hasta & " 23:59:59.000")
                        Dim drVentas As SqlDataReader = cmd2.ExecuteReader

                        While drVentas.Read()
                            'Agregar todos los Codigos de Lineas del Comprobante al DataTable con los Codigos de los Asientos.
                            MakeDataSet3(drVentas.Item("CODCONVENTAS"), CanAsientos, CodigoMoneda, lCotizacion1, lCotizacion2, CodigoCentro)

                            ' Gets the tax breakdown of this sales line; each row carries a tax
                            ' code, its amounts and the debit and credit accounts.
                            ds = SentLibroVenta.DsRecorrerDescripcionMIVA("", drVentas.Item("CODCONVENTAS"))

                            Dim i As Decimal
                            For i = 0 To ds.Tables("Table").Rows.Count - 1
                                Dim y As Decimal
                                Dim NoSumo As Boolean = False

                                ' dt keeps one row per tax code. A matching code adds its Impuesto
                                ' to the existing row and stops the search; for example, code 5
                                ' with 21 and then code 5 with 10.5 leaves one row holding 31.5.
                                ' An empty dt skips the loop, leaving NoSumo False, so a new row
                                ' is added.
                                For y = 0 To dt.Rows.Count - 1
                                    If dt.Rows.Item(y).Item("Codigo") = ds.Tables("Table").Rows.Item(i).Item("codiva") Then
                                        NoSumo = True
                                        dt.Rows.Item(y).Item("Impuesto") = dt.Rows.Item(y).Item("Impuesto") + ds.Tables("Table").Rows.Item(i).Item("Impuesto")
                                        Exit For
                                    Else
                                        NoSumo = False
                                    End If
                                Next

                                If NoSumo = False Then
                                    Dim filasAnt As Decimal
                                    ' The count taken before Add is the index of the row about to
                                    ' be added.
                                    filasAnt = dt.Rows.Count
                                    Dim dr As DataRow = dt.NewRow()
                                    dt.Rows.Add(dr)
                                    Dim Importe2 As String = ds.Tables("Table").Rows.Item(i).Item("Importe")
                                    Dim IvaResult2 As String = ds.Tables("Table").Rows.Item(i).Item("Impuesto")
                                    Dim Codigo As String = ds.Tables("Table").Rows.Item(i).Item("codiva")
                                    Dim NumIva As String = ds.Tables("Table").Rows.Item(i).Item("NumIVA")
                                    Dim Descripcion As String = ds.Tables("Table").Rows.Item(i).Item("DesIVA")
                                    Dim CDe As String = ds.Tables("Table").Rows.Item(i).Item("CuentaDebe")
                                    Dim CHa As String = ds.Tables("Table").Rows.Item(i).Item("CuentaHaber")
                                    dt.Rows.Item(filasAnt).Item("Importe") = ds.Tables("Table").Rows.Item(i).Item("Importe")
                                    dt.Rows.Item(filasAnt).Item("Impuesto") = ds.Tables("Table").Rows.Item(i).Item("Impuesto")
                                    dt.Rows.Item(filasAnt).Item("Codigo") = ds.Tables("Table").Rows.Item(i).Item("codiva")
                                    dt.Rows.Item(filasAnt).Item("NumIVA") = ds.Tables("Table").Rows.Item(i).Item("NumIVA")
                                    dt.Rows.Item(filasAnt).Item("Descripcion") = ds.Tables("Table").Rows.Item(i).Item("DesIVA")
                                    dt.Rows.Item(filasAnt).Item("CuentaDebe") = ds.Tables("Table").Rows.Item(i).Item("CuentaDebe")
                                    dt.Rows.Item(filasAnt).Item("CuentaHaber") = ds.Tables("Table").Rows.Item(i).Item("CuentaHaber")
                                End If
                            Next
                        End While

                        ' Closed before the next group so cnn2 is free to run the next reader.
                        drVentas.Close()

                    Else

                        ' Within one group the rows come ordered by CUENTAD, so a change of
                        ' account closes that account's total.
                        If CuentaDeAnt <> dr.Item("CUENTAD") And TotalGeneralImporte <> 0 Then
                            MakeDataSet(CanAsientos, "1010101001", "Ana Torres", TotalGeneralImporte, "0", Comentario_Asiento, CLng(CuentaDeAnt), 1)
                            TotalGeneralImporte = Defecto
                            CuentaDeAnt = dr.Item("CUENTAD")
                        End If

                    End If

                    ' The debit side takes exempt, base and tax amounts together, and the tax is
                    ' also kept apart. For example, exempt 0, base 100 and tax 21 give a debit of
                    ' 121 and 21 of tax. The credit pass later adds 100, and the tax credits from
                    ' dt add 21.
                    TotalGeneralImpIva = TotalGeneralImpIva + dr.Item("IMPORTEIVA")
                    TotalGeneralImporte = TotalGeneralImporte + dr.Item("IMPORTEEXENTA") + dr.Item("IMPORTEBASEIMPO") + dr.Item("IMPORTEIVA")
                End While

                ' Flushes the last group, which no key change closes.
                MakeDataSet(CanAsientos, "1010101001", "Ana Torres", TotalGeneralImporte, "0", Comentario_Asiento, CLng(CuentaDeAnt), 1)
                If TotalGeneralImpIva <> 0 Then
                    For i As Decimal = 0 To dt.Rows.Count - 1
                        MakeDataSet(CanAsientos, "1010101001", "Ana Torres", "0", dt.Rows.Item(i).Item("Impuesto"), Comentario_Asiento, dt.Rows.Item(i).Item("CuentaHaber"), 1)
                    Next
                End If

                'GENERO EL ASIENTO PARA EL HABER.
                cnn.Close()
                ' The debit connection is closed first; the credit set gets a reader of its own.
                DRLibroVentas = LeerLibroVentasHaberMIVA(UsuCodigo, EmpCodigo, Fecha_Comprobante_Desde, Fecha_Comprobante_Hasta, Numero_Comprobante_Desde, Numero_Comprobante_Hasta, Codigo_Cliente, Todos, agruparCC, agruparTC, agruparM, agruparFC)
                ' Keys and CanAsientos are reset, so credit lines are numbered again from 1 and
                ' land in the same entries as the debit lines, provided both queries return the
                ' same sequence of groups.
                CodigoCentro = 0
                CodigoComprobante = 0
                CodigoMoneda = 0
                lCotizacion1 = 0
                lCotizacion2 = 0
                CuentaDeAnt = 0
                CanAsientos = 0

                While DRLibroVentas.Read
                    If (CodigoCentro <> dr.Item("CODCENTRO") And agruparCC) Or (CodigoComprobante <> dr.Item("CODCOMPROBANTE") And agruparTC) Or (CodigoMoneda <> dr.Item("CODMONEDA") And agruparM) Or (lCotizacion1 <> dr.Item("Cotizacion1") And agruparFC) Or (lCotizacion2 <> dr.Item("Cotizacion2") And agruparFC) Then
                        If TotalGeneralImporteHaber <> 0 Then
                            MakeDataSet(CanAsientos, "1010101001", "Ana Torres", "0", TotalGeneralImporteHaber, Comentario_Asiento, CLng(CuentaDeAnt), 1)
                            TotalGeneralImporteHaber = Defecto
                            CuentaDeAnt = dr.Item("CUENTAH")
                        End If
                        CodigoCentro = dr.Item("CODCENTRO")
                        CodigoComprobante = dr.Item("CODCOMPROBANTE")
                        CodigoMoneda = dr.Item("CODMONEDA")
                        lCotizacion1 = dr.Item("Cotizacion1")
                        lCotizacion2 = dr.Item("Cotizacion2")
                        CuentaDeAnt = dr.Item("CUENTAH")
                        CanAsientos += 1
                    Else
                        If CuentaDeAnt <> dr.Item("CUENTAH") And TotalGeneralImporteHaber <> 0 Then
                            MakeDataSet(CanAsientos, "1010101001", "Ana Torres", "0", TotalGeneralImporteHaber, Comentario_Asiento, CLng(CuentaDeAnt), 1)
                            TotalGeneralImporteHaber = Defecto
                            CuentaDeAnt = dr.Item("CUENTAH")
                        End If
                    End If

                    ' Tax is left out here because it was already credited per tax account in the
                    ' debit pass.
                    TotalGeneralImporteHaber = TotalGeneralImporteHaber + dr.Item("IMPORTEEXENTA") + dr.Item("IMPORTEBASEIMPO")
                End While

                ' Flushes the last credit group.
                MakeDataSet(CanAsientos, "1010101001", "Ana Torres", "0", TotalGeneralImporteHaber, Comentario_Asiento, CLng(CuentaDeAnt), 1)
                DRLibroVentas.Close()

            Catch ex As Exception
                ' After an error is shown, the work is rolled back and no entry is saved.
                MsgBox(ex.Message)
                Trans1.Rollback("GenerarAsientosLibroVentas")
                Return NumAsiento
            End Try

            'INSERTO LAS FILAS EN LA TABLA ASIENTOS_DETALLE
            Dim x As Long = 1

            ' With no groups, the save loop below does not run, and the caller gets -1 in slot 1.
            If CanAsientos = 0 Then
                NumAsiento(x) = -1
            End If

            ' Saves each entry number produced by the two passes, in order.
            Do Until x > CanAsientos
                Dim NumAs As Long

                Try
                    ' Swallows the exception when detAsiento2 is still Nothing.
                    detAsiento2.Dispose()
                Catch ex As Exception
                End Try

                detAsiento2 = New DataTable
                MakeTable2()
                'añadir los datos a la tabla
                CrearDataTable(x) 'Asignacion.Variables.Tabla.
                ' The entries, and the sales lines tied to them, are saved in Trans1, so a failure
                ' later on undoes them all.
                NumAs = sentAsientos.NuevoAsiento(EmpCodigo, Trans1)
                ' The first CONVENTAS row tagged with entry x supplies the header's centre and
                ' rates; every row of one entry was written with the same group values.
                Dim filaAsiento As DataRow = detAsiento3.Select("Actual = " & x)(0)
                Dim grabado As String() = sentAsientos.GrabarAsiento(Codigo_De_Moneda, UsuCodigo, filaAsiento.Item("Centro"), SucCodigo, NumAs, EmpCodigo, Fecha_Asiento, filaAsiento.Item("Cotizacion1"), filaAsiento.Item("Cotizacion2"), 0, 1, 0, detAsiento2, Trans1)
                ' Item 0 of the result is the new entry's code and item 1 its number.
                CodAsiento = grabado(0)

                ' A code of 0 means the save failed. The work is rolled back, the entries saved
                ' before it with it, and -1 in slot 1 tells the caller that no entry was generated.
                If CodAsiento = 0 Then
                    Trans1.Rollback("GenerarAsientosLibroVentas")
                    NumAsiento(1) = -1
                    Return NumAsiento
                End If
                ' The second argument is the new entry code written into CODASIENTO. The third
                ' argument is only read when Quien = 1, so 0 is passed here.
                UpdateVentas(x, CodAsiento, 0, 0, Trans1)
                ' The number comes from GrabarAsiento: until the commit, the entry can only be read
                ' on Trans1's connection.
                NumAsiento(x) = grabado(1)

                x += 1
            Loop

            ' The commit runs only after every entry and its sales lines have been saved.
            Trans1.Commit()
            Return NumAsiento
        Finally
            ' The connection may already be closed at this point; closing a SqlConnection that is
            ' already closed does not throw.
            cnn.Close()
            cnn2.Close()
            cnnTransaccion.Close()
        End Try
    End Function

    ''' <summary>
    ''' Opens a new connection into cnn and returns, in the field dr, a reader that the caller must
    ''' close. It sums the amounts of unposted lines that have a tax code and a debit account and
    ''' whose ACCION is not 1 or 2, grouped by centre, receipt type, currency, both rates and
    ''' CUENTAD. The ORDER BY puts the enabled keys first and CUENTAD last, so each group and each
    ''' account in it arrive as a run of rows.
    ''' </summary>
    Public Function LeerLibroVentasDebe(ByVal UsuCodigo As Long, ByVal EmpCodigo As Long, ByVal Fecha_Comprobante_Desde As String, ByVal Fecha_Comprobante_Hasta As String, ByVal Numero_Comprobante_Desde As Long, ByVal Numero_Comprobante_Hasta As Long, ByVal Codigo_Cliente As Long, ByVal todos As Boolean, ByVal agruparCC As Boolean, ByVal agruparTC As Boolean, ByVal agruparM As Boolean, ByVal agruparFC As Boolean) As SqlDataReader


        Dim ABD1 As New BD.ABD
        cnn = ABD1.Abrir

        sql = ""

        sql = " SELECT CV.CODCENTRO, CV.CODCOMPROBANTE, CV.CODMONEDA, CV.COTIZACION1, CV.COTIZACION2, CV.CUENTAD,  " & vbNewLine & _
        " SUM(CV.IMPORTEEXENTA)   AS IMPORTEEXENTA, " & vbNewLine & _
        " SUM(CV.IMPORTEGRABADA)  AS IMPORTEGRABADA, " & vbNewLine & _
        " SUM(CV.IMPORTEIVA)      AS IMPORTEIVA,  " & vbNewLine & _
        " SUM(CV.IMPORTERETENCION)AS IMPORTERETENCION,  " & vbNewLine & _
        " SUM(CV.IMPORTEBASEIMPO) AS IMPORTEBASEIMPO " & vbNewLine & _
        " FROM CONVENTAS CV  " & vbNewLine & _
        " where CV.ACCION <> 2 AND CV.ACCION <> 1 " & _
        " AND CV.CODIVA IS NOT NULL AND CV.CODASIENTO IS NULL AND CV.CUENTAD IS NOT NULL AND CV.CODEMPRESA = " & EmpCodigo & " "

        If Fecha_Comprobante_Desde <> "" And Fecha_Comprobante_Hasta <> "" Then
            ' The parameter values get whole-day times, the start of the first day and the last
            ' second of the last.
            Fecha_Comprobante_Desde = Fecha_Comprobante_Desde & " 00:00:00.000"
            Fecha_Comprobante_Hasta = Fecha_Comprobante_Hasta & " 23:59:59.000"

            sql = sql & " AND CV.feccomprobante between @FechaDesde AND @FechaHasta "
        End If

        ' The number range applies only when both bounds are non-zero; the Long values go into the
        ' text as literals.
        If Numero_Comprobante_Desde <> 0 And Numero_Comprobante_Hasta <> 0 Then
            sql = sql & " AND CV.NUMCOMPROBANTE between " & Numero_Comprobante_Desde & " AND " & Numero_Comprobante_Hasta & ""
        End If

        If todos = False Then sql = sql & " AND CV.CODCLIENTE = " & Codigo_Cliente & " "

        sql = sql & " GROUP BY CV.CODCENTRO, CV.CODCOMPROBANTE, CV.CODMONEDA, CV.COTIZACION1, CV.COTIZACION2, CV.CUENTAD "
        ' Each enabled key adds a trailing comma, which is always followed by CUENTAD. With
        ' agruparCC and agruparM on, the result is "ORDER BY CODCENTRO, CODMONEDA, CUENTAD".
        sql = sql & " ORDER BY "
        If agruparCC = True Then sql = sql & " CODCENTRO, "
        If agruparTC = True Then sql = sql & " CODCOMPROBANTE, "
        If agruparM = True Then sql = sql & " CODMONEDA, "
        If agruparFC = True Then sql = sql & " COTIZACION1, COTIZACION2, "
        sql = sql & " CUENTAD "
        Try
            cmd = New SqlCommand(sql, cnn)
            ' The date parameters are added only when the date clause was appended.
            If Fecha_Comprobante_Desde <> "" And Fecha_Comprobante_Hasta <> "" Then
                cmd.Parameters.AddWithValue("@FechaDesde", Fecha_Comprobante_Desde)
                cmd.Parameters.AddWithValue("@FechaHasta", Fecha_Comprobante_Hasta)
            End If
            dr = cmd.ExecuteReader
        Finally

        End Try
        Return dr
    End Function

    ''' <summary>
    ''' Same as LeerLibroVentasDebe, but grouped and ordered by the credit account CUENTAH, and it
    ''' keeps only lines that have one.
    ''' </summary>
    Public Function LeerLibroVentasHaber(ByVal UsuCodigo As Long, ByVal EmpCodigo As Long, ByVal Fecha_Comprobante_Desde As String, ByVal Fecha_Comprobante_Hasta As String, ByVal Numero_Comprobante_Desde As Long, ByVal Numero_Comprobante_Hasta As Long, ByVal Codigo_Cliente As Long, ByVal todos As Boolean, ByVal agruparCC As Boolean, ByVal agruparTC As Boolean, ByVal agruparM As Boolean, ByVal agruparFC As Boolean) As SqlDataReader

        Dim ABD1 As New BD.ABD
        cnn = ABD1.Abrir

        sql = ""

        sql = " SELECT CV.CODCENTRO, CV.CODCOMPROBANTE, CV.CODMONEDA, CV.COTIZACION1, CV.COTIZACION2, CV.CUENTAH,  " & vbNewLine & _
        " SUM(CV.IMPORTEEXENTA)   AS IMPORTEEXENTA, " & vbNewLine & _
        " SUM(CV.IMPORTEGRABADA)  AS IMPORTEGRABADA, " & vbNewLine & _
        " SUM(CV.IMPORTEIVA)      AS IMPORTEIVA,  " & vbNewLine & _
        " SUM(CV.IMPORTERETENCION)AS IMPORTERETENCION,  " & vbNewLine & _
        " SUM(CV.IMPORTEBASEIMPO) AS IMPORTEBASEIMPO " & vbNewLine & _
        " FROM CONVENTAS CV  " & vbNewLine & _
        " where CV.ACCION <> 2 AND CV.ACCION <> 1 " & _
         " AND CV.CODIVA IS NOT NULL AND CV.CODASIENTO IS NULL AND CV.CUENTAH IS NOT NULL  AND CV.CODEMPRESA = " & EmpCodigo & " "

        If Fecha_Comprobante_Desde <> "" And Fecha_Comprobante_Hasta <> "" Then
            Fecha_Comprobante_Desde = Fecha_Comprobante_Desde & " 00:00:00.000"
            Fecha_Comprobante_Hasta = Fecha_Comprobante_Hasta & " 23:59:59.000"

            sql = sql & " AND CV.feccomprobante between @FechaDesde AND @FechaHasta "
        End If

        If Numero_Comprobante_Desde <> 0 And Numero_Comprobante_Hasta <> 0 Then
            sql = sql & " AND CV.NUMCOMPROBANTE between " & Numero_Comprobante_Desde & " AND " & Numero_Comprobante_Hasta & ""
        End If

        If todos = False Then sql = sql & " AND CV.CODCLIENTE = " & Codigo_Cliente & " "

        ' The GROUP BY keys match the debit query, so both passes see the same groups when the
        ' same lines have both accounts.
        sql = sql & " GROUP BY CV.CODCENTRO, CV.CODCOMPROBANTE, CV.CODMONEDA, CV.COTIZACION1, CV.COTIZACION2, CV.CUENTAH  "

        sql = sql & " ORDER BY "
        If agruparCC = True Then sql = sql & " CODCENTRO, "
        If agruparTC = True Then sql = sql & " CODCOMPROBANTE, "
        If agruparM = True Then sql = sql & " CODMONEDA, "
        If agruparFC = True Then sql = sql & " COTIZACION1, COTIZACION2, "
        sql = sql & " CUENTAH "

        Try
            cmd = New SqlCommand(sql, cnn)
            If Fecha_Comprobante_Desde <> "" And Fecha_Comprobante_Hasta <> "" Then
                cmd.Parameters.AddWithValue("@FechaDesde", Fecha_Comprobante_Desde)
                cmd.Parameters.AddWithValue("@FechaHasta", Fecha_Comprobante_Hasta)
            End If
            dr = cmd.ExecuteReader
        Finally
        End Try
        Return dr
    End Function

    ''' <summary>
    ''' Sets CODASIENTO on the sales lines recorded in detAsiento3 for entry actual. With Quien 0,
    ''' each line is found by its CODCONVENTAS, taken from the row's Boletas. With Quien 1, every
    ''' line whose CODASIENTO equals CodAsiento is moved to asiento.
    ''' </summary>
    Public Sub UpdateVentas(ByVal actual As Long, ByVal asiento As String, ByVal CodAsiento As Long, Optional ByVal Quien As Integer = 0, Optional ByVal transaccion As SqlTransaction = Nothing)

        Dim i As Integer
        Dim cn As New SqlConnection
        Dim ABD1 As New BD.ABD
        ' Given the caller's transaction, the updates run in it.
        cn = If(transaccion Is Nothing, ABD1.Abrir, transaccion.Connection)
        ' DataTable rows are indexed from 0, so the loop runs from 1 to the count and reads index
        ' i - 1.
        Dim cantidadRows As Integer = detAsiento3.Rows.Count

        For i = 1 To cantidadRows
            If detAsiento3.Rows.Item(i - 1).Item("Actual") = actual Then
                If Quien = 0 Then
                    sql = "UPDATE CONVENTAS SET CODASIENTO = @Asiento WHERE CODCONVENTAS = @Boletas"
                End If
                If Quien = 1 Then
                    sql = "UPDATE CONVENTAS SET CODASIENTO = @Asiento WHERE CODASIENTO = " & CodAsiento & ""
                End If
                ' With no transaction given, the command runs on the connection opened above and
                ' outside any transaction.
                cmd = New SqlCommand(sql, cn, transaccion)
                cmd.Parameters.AddWithValue("@Asiento", asiento)
                ' @Boletas is added in both modes; the Quien 1 statement does not use it.
                cmd.Parameters.AddWithValue("@Boletas", detAsiento3.Rows.Item(i - 1).Item("Boletas"))
                cmd.ExecuteNonQuery()
            End If
        Next
        ' Only a connection this method opened is closed; the caller's transaction connection
        ' stays open for the rest of its work.
        If transaccion Is Nothing Then cn.Close()
    End Sub

End Class
