' Turns the purchase book's unposted MIVA vouchers into journal entries, and also reads the sales
' book's credit amounts grouped the same way. GenerarAsientosLibroComprasMIVA makes a debit pass
' and then a credit pass over grouped rows. It numbers each group through the shared CanAsientos
' counter, and it gathers entry lines with MakeDataSet and voucher links with MakeDataSet3. Each
' group is then saved as one entry inside a single transaction. UpdateBoletas then stamps the new
' entry code on the group's CONCOMPRAS rows. Connections, the command, the SQL text and readers
' live in shared class fields, so these calls must not overlap.
Imports System.Data.OleDb
Imports System.Data
Imports System.Data.SqlClient
imports SentLibroCompra
Partial Public Class Generar

#Region "FUNCIONES MIVA"
    ''' <summary>
    ''' Sums a company's sales rows that have no entry or IVA code yet and do have a credit account
    ''' (ACCION 1 and 2 left out). They are grouped by centre, voucher type, currency, both rates
    ''' and credit account. The open reader is returned, and the caller reads and closes it.
    ''' </summary>
    Public Function LeerLibroVentasHaberMIVA(ByVal UsuCodigo As Long, ByVal EmpCodigo As Long, ByVal Fecha_Comprobante_Desde As String, ByVal Fecha_Comprobante_Hasta As String, ByVal Numero_Comprobante_Desde As Long, ByVal Numero_Comprobante_Hasta As Long, ByVal Codigo_Cliente As Long, ByVal todos As Boolean, ByVal agruparCC As Boolean, ByVal agruparTC As Boolean, ByVal agruparM As Boolean, ByVal agruparFC As Boolean) As SqlDataReader
        Dim Ac As New BD.ABD
        ' The connection goes into the shared cnn field and stays open, because the returned
        ' reader still needs it.
        cnn = Ac.Abrir()
        sql = ""
        sql = " SELECT CV.CODCENTRO, CV.CODCOMPROBANTE, CV.CODMONEDA, CV.COTIZACION1, CV.COTIZACION2, CV.CUENTAH,  " & vbCrLf & _
              " SUM(CV.IMPORTEEXENTA)   AS IMPORTEEXENTA, " & vbCrLf & _
              " SUM(CV.IMPORTEGRABADA)  AS IMPORTEGRABADA, " & vbCrLf & _
              " SUM(CV.IMPORTEIVA)      AS IMPORTEIVA,  " & vbCrLf & _
              " SUM(CV.IMPORTERETENCION)AS IMPORTERETENCION,  " & vbCrLf & _
              " SUM(CV.IMPORTEBASEIMPO) AS IMPORTEBASEIMPO " & vbCrLf & _
              " FROM CONVENTAS CV  " & vbCrLf & _
              " where CV.ACCION <> 2 AND CV.ACCION <> 1 " & _
              " AND CV.CODIVA IS NULL" & _
              " AND CV.CODASIENTO IS NULL" & _
              " AND CV.CUENTAH IS NOT NULL " & _
              " AND CV.CODEMPRESA = " & EmpCodigo & " "

        ' The date filter applies only when both bounds are given; one empty bound drops it
        ' entirely.
        If Not Fecha_Comprobante_Desde = "" And Not Fecha_Comprobante_Hasta = "" Then
            ' The time suffixes widen the range to cover the whole of both days, so a voucher late
            ' on the last day is still included.
            Fecha_Comprobante_Desde &= " 00:00:00.000"
            Fecha_Comprobante_Hasta &= " 23:59:59.000"
            sql = sql & _
                  " AND CV.feccomprobante between @FechaDesde AND @FechaHasta "
        End If

        ' The number range applies only when both limits are non-zero, so zero means no limit.
        If Not Numero_Comprobante_Desde = 0 And Not Numero_Comprobante_Hasta = 0 Then
            sql = sql & " AND CV.NUMCOMPROBANTE between " & Numero_Comprobante_Desde & " AND " & Numero_Comprobante_Hasta & ""
        End If

        If todos = False Then
            sql = sql & " AND CV.CODCLIENTE = " & Codigo_Cliente & " "
        End If
        sql = sql & " GROUP BY CV.CODCENTRO, CV.CODCOMPROBANTE, CV.CODMONEDA, CV.COTIZACION1, CV.COTIZACION2, CV.CUENTAH  "
        sql = sql & " ORDER BY "
        ' Each enabled grouping flag puts its key first in the sort, in the order centre, type,
        ' currency, rates. Rows of one group then arrive together, which the group-change checks
        ' in the generator rely on.
        If agruparCC Then
            sql = sql & " CODCENTRO, "
        End If
        If agruparTC Then
            sql = sql & " CODCOMPROBANTE, "
        End If
        If agruparM Then
            sql = sql & " CODMONEDA, "
        End If
        If agruparFC Then
            sql = sql & " COTIZACION1, COTIZACION2, "
        End If
        ' CUENTAH always ends the sort, so the ORDER BY never ends in a dangling comma.
        sql = sql & " CUENTAH "
        Try
            cmd = New SqlCommand(sql, cnn)
            ' The parameters are added under the same condition that wrote them into the SQL, so
            ' the two always match.
            If Not Fecha_Comprobante_Desde = "" And Not Fecha_Comprobante_Hasta = "" Then
                cmd.Parameters.AddWithValue("@FechaDesde", Fecha_Comprobante_Desde)
                cmd.Parameters.AddWithValue("@FechaHasta", Fecha_Comprobante_Hasta)
            End If
            dr = cmd.ExecuteReader
        Finally

        End Try
        Return dr
    End Function


    ''' <summary>
    ''' Returns an array in which slot n holds the number of the entry saved for group n, from 1 up.
    ''' Slot 1 is set to -1 when there was nothing to post or when saving failed.
    ''' </summary>
    Public Function GenerarAsientosLibroComprasMIVA(ByVal UsuCodigo As Long, ByVal EmpCodigo As Long, ByVal SucCodigo As Long, ByVal Fecha_Comprobante_Desde As String, ByVal Fecha_Comprobante_Hasta As String, ByVal Numero_Comprobante_Desde As Long, ByVal Numero_Comprobante_Hasta As Long, ByVal Codigo_Proveedor As Long, ByVal Fecha_Asiento As String, ByVal Comentario_Asiento As String, ByVal Codigo_Centro_De_Costos As Long, ByVal Codigo_De_Moneda As Long, ByVal Cotizacion1 As Decimal, ByVal Cotizacion2 As Decimal, ByVal Todos As Boolean, ByVal agruparCC As Boolean, ByVal agruparTC As Boolean, ByVal agruparM As Boolean, ByVal agruparFC As Boolean, ByVal generarUNO As Boolean, ByVal Codigo_De_Comprobante As Long) As String()
        Dim asientos(999999) As String
        cnn = New SqlConnection
        Dim Ac1 As New BD.ABD
        cnn = Ac1.Abrir()
        ' This is the same object as cnn, so closing it in Finally closes the transaction's
        ' connection again.
        Dim cnnTransaccion As SqlConnection = cnn
        cnn2 = New SqlConnection
        Dim Ac2 As New BD.ABD
        cnn2 = Ac2.Abrir()
        cnn3 = New SqlConnection
        Dim Ac3 As New BD.ABD
        cnn3 = Ac3.Abrir()
        Dim command As SqlCommand = cnn.CreateCommand
        Dim transaction As SqlTransaction
        ' Every entry and every voucher update below is enlisted in this named transaction, so
        ' they commit or roll back together.
        transaction = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "GenerarAsientosLibroCompras")
        command.Connection = cnn
        command.Transaction = transaction
        Dim ParamCadena As DataTable
        Dim ParamCadena2 As DataSet
        Dim IMPIVA As Decimal
        Dim IMPTOTAL As Decimal
        Dim IMPTOTALCOMP As Decimal
        Dim cod As String
        Dim comp As String
        Dim mon As String
        Dim cot1 As String
        Dim cot2 As String
        Dim cuentaD As String
        Dim asientoNuevo As Long
        Dim drr As SqlDataReader
        Dim drr2 As SqlDataReader
        Dim drr3 As SqlDataReader
        Try
            Dim Indice As Long

            Try
                MakeTable()

                ' The debit pass reads grouped purchase rows, sorted so that rows of one group and
                ' one account come together.
                drr = LeerLibroComprasDebeMIVA(UsuCodigo, EmpCodigo, Fecha_Comprobante_Desde, Fecha_Comprobante_Hasta, Numero_Comprobante_Desde, Numero_Comprobante_Hasta, Codigo_Proveedor, Todos, agruparCC, agruparTC, agruparM, agruparFC, generarUNO, Codigo_De_Comprobante)

                Try
                    ParamCadena = New DataTable
                    ' ParamCadena collects the current group's IVA lines, one row per IVA code,
                    ' with the tax summed and the debit account kept.
                    ParamCadena = sentFuncion.MakeTableMIVA(ParamCadena)
                    Dim Ds As DataSet = New DataSet
                    detAsiento3.Dispose()
                Catch ex As Exception

                End Try

                ' detAsiento3 maps each voucher code to its group number, centre, currency and
                ' rates. The save loop and UpdateBoletas read it later.
                detAsiento3 = New DataTable
                MakeTable3()

                While drr.Read
                    If generarUNO = True Then
                        Comentario_Asiento = dr("COMENTARIOD")
                    End If
                    ' A new group starts when any key whose grouping flag is on differs from the
                    ' previous row. On the first row the keys are still Nothing, so it always
                    ' opens group 1.
                    If (cod <> dr("CODCENTRO") And agruparCC) Or (comp <> dr("CODCOMPROBANTE") And agruparTC) Or (mon <> dr("CODMONEDA") And agruparM) Or (cot1 <> dr("Cotizacion1") And agruparFC) Or (cot2 <> dr("Cotizacion2") And agruparFC) Then
                        ' Flushes the previous group's net total as a debit line on its account
                        ' before switching.
                        If Not IMPTOTAL = 0 Then
                            MakeDataSet(CanAsientos, "1010101001", "Marta Ruiz", IMPTOTAL, "0", Comentario_Asiento, cuentaD, 1)
                            IMPTOTAL = 0
                            cuentaD = dr("CUENTAD")
                        End If
                        If Not IMPIVA = 0 Then
                            'MAKEDATASET RECORRER PARAMCADENA CON LOS IVAS Y CUENTAD
                            Dim I As Decimal
                            ' Writes one debit line per IVA code gathered for the group, each on
                            ' that code's own debit account, then starts the table again empty.
                            For I = 0 To ParamCadena.Rows.Count - 1 Step 1
                                MakeDataSet(CanAsientos, "1010101001", "Marta Ruiz", ParamCadena.Rows(CInt(I))("Impuesto"), "0", Comentario_Asiento, ParamCadena.Rows(CInt(I))("CuentaDebe"), 1)
                            Next
                            IMPIVA = 0
                            ParamCadena = New DataTable
                            ParamCadena = sentFuncion.MakeTableMIVA(ParamCadena)
                        End If
                        cod = dr("CODCENTRO")
                        comp = dr("CODCOMPROBANTE")
                        mon = dr("CODMONEDA")
                        cot1 = dr("Cotizacion1")
                        cot2 = dr("Cotizacion2")
                        cuentaD = dr("CUENTAD")
                        ' The group number is taken before the vouchers below are tagged, so they
                        ' carry the new group's number.
                        CanAsientos = CanAsientos + 1
                        ' Finds this group's unposted vouchers (ACCION 0, no entry, no IVA code),
                        ' filtered by the same keys and ranges as the grouped read.
                        sql = "SELECT C.CODCONCOMPRA FROM CONCOMPRAS C WHERE C.CODASIENTO IS NULL AND C.CODIVA IS NULL AND C.ACCION = 0"
                        sql = sql & " and C.CODEMPRESA = " & EmpCodigo & " "
                        If agruparCC Then sql = sql & " AND C.CODCENTRO = " & cod & " "
                        If agruparTC Then sql = sql & " AND C.CODCOMPROBANTE = " & comp & " "
                        If agruparM Then sql = sql & " AND C.CODMONEDA = " & mon & " "
                        ' The comma is swapped for a dot so a culture-formatted rate reads as a
                        ' SQL decimal literal.
                        If agruparFC Then sql = sql & " AND C.COTIZACION1 = " & cot1.Replace(",", ".") & " AND C.COTIZACION2 = " & cot2.Replace(",", ".") & " "
                        If Not Fecha_Comprobante_Desde = "" And Not Fecha_Comprobante_Hasta = "" Then sql = sql & _
                                              " AND CONVERT(DATETIME, C.FECCOMPROBANTE, 103) BETWEEN (CAST(@FechaDesde  AS DATETIME)) AND (CAST(@FechaHasta  AS DATETIME))   "
                        If Not Numero_Comprobante_Desde = 0 And Not Numero_Comprobante_Hasta = 0 Then sql = sql & " AND C.NUMCOMPRA between " & Numero_Comprobante_Desde & " AND " & Numero_Comprobante_Hasta & ""
                        If Todos = False Then
                            sql = sql & " AND C.CODPROVEEDOR = " & Codigo_Proveedor & " "
                        End If
                        ' Runs on the second connection, outside the transaction, while the
                        ' grouped reader is still open.
                        command = New SqlCommand(sql, cnn2)
                        If Not Fecha_Comprobante_Desde = "" And Not Fecha_Comprobante_Hasta = "" Then
                            command.Parameters.AddWithValue("@FechaDesde", Fecha_Comprobante_Desde)
                            command.Parameters.AddWithValue("@FechaHasta", Fecha_Comprobante_Hasta)
                        End If
                        drr2 = command.ExecuteReader

                        While drr2.Read
                            ' Records that the voucher belongs to group CanAsientos, so
                            ' UpdateBoletas can link it after the save.
                            MakeDataSet3(drr2("CODCONCOMPRA"), CanAsientos, mon, cot1, cot2, cod)
                            ParamCadena2 = Me.SentLibroCompra.DsRecorrerDescripcionMIVA(drr2("CODCONCOMPRA"), "")
                            Dim i As Decimal
                            Dim i2 As Decimal
                            Dim Ind As Decimal
                            Dim seguir As Boolean = False
                            ' Merges the voucher's IVA lines into ParamCadena by code. For
                            ' example, a row with code 5 and tax 10 meeting an incoming code 5
                            ' with tax 3 becomes 13. An incoming code 7 with no match is appended
                            ' as a new row.
                            For i = 0 To ParamCadena2.Tables("Table").Rows.Count - 1 Step 1
                                For Ind = 0 To ParamCadena.Rows.Count - 1 Step 1
                                    If ParamCadena.Rows(CInt(Ind))("Codigo") = ParamCadena2.Tables("Table").Rows(CInt(i))("codiva") Then
                                        seguir = True
                                        ParamCadena.Rows(CInt(Ind))("Impuesto") = ParamCadena.Rows(CInt(Ind))("Impuesto") + ParamCadena2.Tables("Table").Rows(CInt(i))("Impuesto")
                                        Exit For
                                    Else
                                        seguir = False
                                    End If
                                Next
                                If seguir = False Then
                                    ' The count is read before the row is added, so i2 is the
                                    ' index of the row just appended.
                                    i2 = ParamCadena.Rows.Count

                                    Dim dr As DataRow
                                    dr = ParamCadena.NewRow 'And a new row is created.
                                    ParamCadena.Rows.Add(dr)

                                    Dim P1 As String
                                    Dim P2 As String
                                    Dim P3 As String
                                    Dim P4 As String
                                    Dim P5 As String
                                    Dim P6 As String
                                    Dim P7 As String
                                    P1 = ParamCadena2.Tables("Table").Rows(CInt(i))("Importe")
                                    P2 = ParamCadena2.Tables("Table").Rows(CInt(i))("Impuesto")
                                    P3 = ParamCadena2.Tables("Table").Rows(CInt(i))("codiva")
                                    P4 = ParamCadena2.Tables("Table").Rows(CInt(i))("NumIVA")
                                    P5 = ParamCadena2.Tables("Table").Rows(CInt(i))("DesIVA")
                                    P6 = ParamCadena2.Tables("Table").Rows(CInt(i))("CuentaDebe")
                                    P7 = ParamCadena2.Tables("Table").Rows(CInt(i))("CuentaHaber")
                                    ParamCadena.Rows(CInt(i2))("Importe") = ParamCadena2.Tables("Table").Rows(CInt(i))("Importe")
                                    ParamCadena.Rows(CInt(i2))("Impuesto") = ParamCadena2.Tables("Table").Rows(CInt(i))("Impuesto")
                                    ParamCadena.Rows(CInt(i2))("Codigo") = ParamCadena2.Tables("Table").Rows(CInt(i))("codiva")
                                    ParamCadena.Rows(CInt(i2))("NumIVA") = ParamCadena2.Tables("Table").Rows(CInt(i))("NumIVA")
                                    ParamCadena.Rows(CInt(i2))("Descripcion") = ParamCadena2.Tables("Table").Rows(CInt(i))("DesIVA")
                                    ParamCadena.Rows(CInt(i2))("CuentaDebe") = ParamCadena2.Tables("Table").Rows(CInt(i))("CuentaDebe")
                                    ParamCadena.Rows(CInt(i2))("CuentaHaber") = ParamCadena2.Tables("Table").Rows(CInt(i))("CuentaHaber")
                                End If
                            Next
                        End While
                        drr2.Close()
                    Else
                        ' Inside one group, a change of debit account flushes the running total to
                        ' the old account, so each account gets its own line.
                        If cuentaD <> dr("CUENTAD") And Not IMPTOTAL = 0 Then
                            MakeDataSet(CanAsientos, "1010101001", "Marta Ruiz", IMPTOTAL, "0", Comentario_Asiento, cuentaD, 1)
                            IMPTOTAL = 0
                            cuentaD = dr("CUENTAD")
                        End If
                    End If
                    ' The IVA total only decides whether the group has IVA lines to post. The
                    ' amounts posted come from ParamCadena.
                    IMPIVA = IMPIVA + dr("IMPORTEIVA")
                    ' The net amount is exempt plus taxable base; IVA is posted apart.
                    IMPTOTAL = IMPTOTAL + dr("IMPORTEEXENTA") + dr("IMPORTEBASEIMPO")
                End While
                ' After the last row, the final group's total and its IVA lines still have to be
                ' written.
                MakeDataSet(CanAsientos, "1010101001", "Marta Ruiz", IMPTOTAL, "0", Comentario_Asiento, cuentaD, 1)
                If Not IMPIVA = 0 Then
                    'MAKEDATASET RECORRER PARAMCADENA CON LOS IVAS Y CUENTAD
                    Dim I As Decimal
                    For I = 0 To ParamCadena.Rows.Count - 1 Step 1
                        MakeDataSet(CanAsientos, "1010101001", "Marta Ruiz", ParamCadena.Rows(CInt(I))("Impuesto"), "0", Comentario_Asiento, ParamCadena.Rows(CInt(I))("CuentaDebe"), 1)
                    Next
                End If
                cnn.Close()
                ' The credit pass restarts the keys and the counter at zero, so credit groups are
                ' numbered 1, 2, … like the debit ones and their lines join the same entries.
                drr = LeerLibroComprasHaberMIVA(UsuCodigo, EmpCodigo, Fecha_Comprobante_Desde, Fecha_Comprobante_Hasta, Numero_Comprobante_Desde, Numero_Comprobante_Hasta, Codigo_Proveedor, Todos, agruparCC, agruparTC, agruparM, agruparFC, generarUNO, Codigo_De_Comprobante)
                cod = 0
                comp = 0
                mon = 0
                cot1 = 0
                cot2 = 0
                cuentaD = 0
                CanAsientos = 0
                While drr.Read
                    If generarUNO = True Then
                        Comentario_Asiento = dr("COMENTARIOH")
                    End If
                    ' The same group-change rule as the debit pass, but on the credit account.
                    If (cod <> dr("CODCENTRO") And agruparCC) Or (comp <> dr("CODCOMPROBANTE") And agruparTC) Or (mon <> dr("CODMONEDA") And agruparM) Or (cot1 <> dr("Cotizacion1") And agruparFC) Or (cot2 <> dr("Cotizacion2") And agruparFC) Then
                        If Not IMPTOTALCOMP = 0 Then
                            ' Amounts go in the credit position here, with the debit set to zero.
                            MakeDataSet(CanAsientos, "1010101001", "Marta Ruiz", "0", IMPTOTALCOMP, Comentario_Asiento, cuentaD, 1)
                            IMPTOTALCOMP = 0
                            cuentaD = dr("CUENTAH")
                        End If
                        cod = dr("CODCENTRO")
                        comp = dr("CODCOMPROBANTE")
                        mon = dr("CODMONEDA")
                        cot1 = dr("Cotizacion1")
                        cot2 = dr("Cotizacion2")
                        cuentaD = dr("CUENTAH")
                        CanAsientos = CanAsientos + 1
                    Else
                        If cuentaD <> dr("CUENTAH") And Not IMPTOTALCOMP = 0 Then
                            MakeDataSet(CanAsientos, "1010101001", "Marta Ruiz", "0", IMPTOTALCOMP, Comentario_Asiento, cuentaD, 1)
                            IMPTOTALCOMP = 0
                            cuentaD = dr("CUENTAH")
                        End If
                    End If
                    ' The credit total includes IVA. For example, base 100 with IVA lines adding
                    ' to 21 gives debits of 100 plus 21 and a credit of 121, so the entry
                    ' balances.
                    IMPTOTALCOMP = IMPTOTALCOMP + dr("IMPORTEEXENTA") + dr("IMPORTEBASEIMPO") + dr("IMPORTEIVA")
                End While
                ' Flushes the last credit group.
                MakeDataSet(CanAsientos, "1010101001", "Marta Ruiz", "0", IMPTOTALCOMP, Comentario_Asiento, cuentaD, 1)
                drr.Close()

            Catch ex As Exception
                MsgBox(ex.Message)
                Throw
            End Try

            Indice = 1
            ' With no groups, the loop below does not run, slot 1 becomes -1, and the empty
            ' transaction is still committed.
            If CanAsientos = 0 Then asientos(Indice) = -1
            Do While (Indice <= CanAsientos)
                Try
                    ' A fresh lines table per entry; the Try lets this pass on the first entry,
                    ' when there is no table yet.
                    detAsiento2.Dispose()
                Catch ex As Exception

                End Try
                ' Builds one journal entry per group number, from 1 to CanAsientos. Centre and
                ' rates come from the detAsiento3 row whose Actual is Indice, and the lines come from
                ' CrearDataTable(Indice).
                detAsiento2 = New DataTable
                MakeTable2()
                CrearDataTable(Indice)
                ' The entries, and the vouchers tied to them, are saved in the transaction, so a
                ' failure later on undoes them all.
                asientoNuevo = sentAsientos.NuevoAsiento(EmpCodigo, transaction)
                Dim filaGrupo As DataRow = detAsiento3.Select("Actual = " & Indice)(0)
                Dim grabado As String() = sentAsientos.GrabarAsiento(Codigo_De_Moneda, UsuCodigo, filaGrupo("Centro"), SucCodigo, asientoNuevo, EmpCodigo, Fecha_Asiento, filaGrupo("Cotizacion1"), filaGrupo("Cotizacion2"), 0, 1, 0, detAsiento2, transaction)
                Dim codasi As Long = grabado(0)

                ' A zero code means the entry was not saved. The transaction is rolled back, the
                ' entries saved before it with it, and -1 in slot 1 tells the caller so.
                If codasi = 0 Then
                    transaction.Rollback("GenerarAsientosLibroCompras")
                    asientos(1) = -1
                    Return asientos
                End If
                ' Links this group's vouchers (Quien 0) to the saved entry inside the transaction,
                ' so a later rollback also undoes the links.
                UpdateBoletas(Indice, codasi, 0, 0, transaction)
                ' The number comes from GrabarAsiento: until the commit, the entry can only be read
                ' on the transaction's connection.
                asientos(Indice) = grabado(1)
                Indice = Indice + 1
            Loop
            ' The commit is reached only after every group has been saved and linked.
            transaction.Commit()
            Return asientos

        Catch ex As Exception
            ' A failing rollback is swallowed, and the array is returned either way, with -1 in
            ' slot 1 so the caller sees that the generation failed.
            asientos(1) = -1
            Try
                transaction.Rollback("GenerarAsientosLibroCompras")
            Catch sqlEx As SqlClient.SqlException
                If Not transaction.Connection Is Nothing Then
                    Return asientos
                End If
            End Try
            Return asientos
        Finally
            ' Every connection is closed on all paths, including the early return after a failed
            ' save.
            cnn.Close()
            cnn2.Close()
            cnn3.Close()
            cnnTransaccion.Close()
        End Try
    End Function

    ''' <summary>
    ''' Quien 0 links each voucher of group actual by its code. Quien 1 moves every voucher carrying
    ''' CodAsiento to the new entry. This method opens its own connection, or runs in the caller's
    ''' transaction when given one.
    ''' </summary>
    Public Sub UpdateBoletas(ByVal actual As Long, ByVal asiento As String, ByVal CodAsiento As Long, Optional ByVal Quien As Integer = 0, Optional ByVal transaccion As SqlTransaction = Nothing)
        Dim Indice As Integer
        Dim CONX As SqlConnection
        Dim ac As New BD.ABD
        CONX = New SqlConnection
        ' With a transaction, its connection is reused so the updates join it. Otherwise a new
        ' connection is opened and then closed at the end.
        CONX = If(transaccion Is Nothing, ac.Abrir(), transaccion.Connection)

        Dim largo As Integer = detAsiento3.Rows.Count
        ' detAsiento3 is scanned in full, with Indice 1-based and rows read at Indice - 1. Every
        ' row whose group is actual gets one update.
        For Indice = 1 To largo Step 1
            If detAsiento3.Rows(Indice - 1)("Actual") = actual Then
                ' Quien 0 updates a single voucher, the one named in the row's Boletas column.
                If Quien = 0 Then sql = "UPDATE CONCOMPRAS SET CODASIENTO = " & asiento & " WHERE CODCONCOMPRA = " & detAsiento3.Rows(Indice - 1)("Boletas") & ""
                ' Quien 1 moves every voucher that currently has CodAsiento. It runs once per
                ' matching row, and the later runs repeat the same change.
                If Quien = 1 Then sql = "UPDATE CONCOMPRAS SET CODASIENTO = " & asiento & " WHERE CODASIENTO = " & CodAsiento & ""
                cmd = New SqlCommand(sql, CONX, transaccion)
                cmd.ExecuteNonQuery()
            End If
        Next

        ' Only a connection this method opened is closed here; a caller's transaction connection
        ' is left open.
        If transaccion Is Nothing Then CONX.Close()
    End Sub

#End Region

End Class
