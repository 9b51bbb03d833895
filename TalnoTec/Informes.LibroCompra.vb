' Builds the purchase ledger report as a DataSet. It loads the report layout from an XML file,
' reads one company's purchase vouchers and their suppliers for a date range and optional filters,
' and adds one Detalle row per voucher with amounts expressed in the report currency. It then
' reads the company and accounting parameters into a single Cabecera row. The steps share class
' fields (ds, ser, cnn, cmd, dar, sql, aux, aux1, aux2). The one reader field serves both queries,
' so the voucher reader must be closed before the header query runs.
Imports System.Data.SqlClient

Partial Public Class Informes
    ''' <summary>
    ''' Nulo and Filtro_No_Generar choose optional filters, and any value other than the cases
    ''' listed below adds no condition. A cost-centre or branch range applies only when both of its
    ''' bounds are nonzero. FactorCambio 0 means each voucher's own rate is used. MonInforme and
    ''' MonSecundaria are compared with each voucher's CODMONEDA to decide whether amounts are
    ''' converted.
    ''' </summary>
    Public Function InfLibroCompra(ByVal Direccion As String, ByVal EmpCodigo As Long, _
                                 ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String, _
                                 ByVal Fecha_Desde As String, ByVal Fecha_Hasta As String, ByVal Nulo As Integer, _
                                 ByVal MostrarCabecera As Boolean, ByVal Filtro_No_Generar As Integer, _
                                 ByVal Mostrar_Marca_No_Generar As Boolean, ByVal Desde_Centro_De_Costos As Long, _
                                 ByVal Hasta_Centro_De_Costos As Long, ByVal Desde_Sucursal As Long, _
                                 ByVal Hasta_Sucursal As Long, ByVal Tamano_Titulo As String, _
                                  Optional ByVal FactorCambio As Integer = 0, Optional ByVal MonInforme As Integer = 1, Optional ByVal MonPrincipal As Integer = 0, Optional ByVal MonSecundaria As Integer = 0) As DataSet
        ' ds is a class field and must already hold a DataSet, because Dispose on Nothing throws
        ' here, outside the Try, back to the caller. Each call then fills and returns a new
        ' DataSet that replaces the old one.
        ds.Dispose()
        'creamos una nueva instancia
        ds = New DataSet
        ' The XML file must define the Detalle and Cabecera tables with every Campo and Numero
        ' column written below, or the indexers throw and the Catch ends the run.
        ds.ReadXml(Direccion)
        ser = New BD.ABD
        Dim AccionClase As Integer
        ' The rate keeps its decimals here; the class field of the same name is an Integer.
        Dim tempCotizacion2 As Double
        ' A failure to open the connection happens before the Try and so reaches the caller
        ' instead of the message box.
        cnn = ser.Abrir()
        Try
            ' COTIZACION3 is the average COTIZACION2 of all the company's vouchers in the date
            ' range. It ignores the entry, action, cost-centre and branch filters added below, and
            ' it is the fallback rate when a voucher's own rate is zero. The exempt amount in
            ' EXENTASINF uses STR with 0 decimals, so it is rounded to whole units, while the
            ' other *INF columns keep three decimals.
            sql = ""
            ' COTIZACION2 and COTIZACION3 are cast to FLOAT, so any
            ' fraction of the rate is kept. The *INF
            ' columns are the amounts multiplied by COTIZACION1 and turned into 15-character
            ' strings by STR. STR pads with leading spaces, and returns asterisks when the number
            ' does not fit.
            sql = "  SELECT COM.NUMCOMPROBANTE,ISNULL (COM.COTIZACION1,0) AS COTIZACION1," + _
            "ISNULL (CAST (COM.COTIZACION2 AS FLOAT),0) AS COTIZACION2, ISNULL (COM.CODMONEDA,0) AS CODMONEDA, " + _
            "CONVERT(char(10), COM.FECCOMPROBANTE, 103) AS FECCOMPROBANTE, COM.CODCONCOMPRA, COM.NUMCOMPRA,   " + _
            vbCrLf + _
            " (RTRIM(PRO.APELLIDO) + ' ' + RTRIM(PRO.NOMBRE)) AS PROVEEDOR, PRO.RUC, " + vbCrLf + _
            "  COM.IMPORTEBASEIMPO  AS GRAVADAS, COM.IMPORTEIVA  AS IMPUESTOS, COM.IMPORTEEXENTA  AS EXENTAS, " + vbCrLf + _
            " (COM.IMPORTEBASEIMPO + COM.IMPORTEIVA + COM.IMPORTEEXENTA) AS TOTAL, COM.ACCION ," + vbCrLf + _
            "  ISNULL (STR ((COM.IMPORTEBASEIMPO * COM.COTIZACION1),15,3),0) AS GRAVADASINF," + _
            "ISNULL (STR ((COM.IMPORTEIVA * COM.COTIZACION1),15,3),0) AS IMPUESTOSINF,  " + vbCrLf + _
            " ISNULL (STR ((((COM.COTIZACION1 * COM.IMPORTEBASEIMPO) + (COM.COTIZACION1 * COM.IMPORTEIVA) + (COM.IMPORTEEXENTA * COM.COTIZACION1))),15,3),0) AS TOTALINF,  " + vbCrLf + _
            "  ISNULL (STR ((COM.IMPORTEEXENTA * COM.COTIZACION1),15,0),0)  AS EXENTASINF," + vbCrLf + _
            " CAST (ISNULL ((select AVG (com.cotizacion2) " + vbCrLf + _
            " FROM CONCOMPRAS COM, PROVEEDOR PRO " + vbCrLf + _
            " WHERE COM.CODEMPRESA = " & EmpCodigo & " And PRO.CODPROVEEDOR = COM.CODPROVEEDOR " + vbCrLf + _
            " AND CONVERT(datetime, COM.FECCOMPROBANTE, 103) BETWEEN  " + vbCrLf + _
            " (cast(@FechaDesde AS DATETIME)) AND  " + vbCrLf + _
            " (cast(@FechaHasta AS DATETIME))),0)AS FLOAT) AS COTIZACION3" + vbCrLf + _
            "  FROM CONCOMPRAS COM, PROVEEDOR PRO  " + vbCrLf + _
            "   WHERE COM.CODEMPRESA = " & EmpCodigo & " And PRO.CODPROVEEDOR = COM.CODPROVEEDOR "

            ' 1 keeps only vouchers that already have an accounting entry, and 2 keeps only those
            ' without one. Any other value keeps both.
            Select Case Nulo
                Case 1
                    sql = sql + " AND COM.CODASIENTO IS NOT NULL "
                Case 2
                    sql = sql + " AND COM.CODASIENTO IS NULL "
            End Select

            ' 1 adds no condition. 2 keeps vouchers with ACCION 1 or 2, and 3 keeps those with
            ' ACCION 0.
            Select Case Filtro_No_Generar
                Case 1
                Case 2
                    sql = sql + " AND (COM.ACCION = 1 OR COM.ACCION = 2 )"
                Case 3
                    sql = sql + " AND COM.ACCION = 0 "
            End Select

            ' Example: bounds 5 and 12 add "between 5 AND 12", while bounds 5 and 0 add no
            ' cost-centre condition at all.
            If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then
                sql = sql + " AND COM.codcentro between " & Desde_Centro_De_Costos & " AND " & _
                Hasta_Centro_De_Costos & ""
            End If

            ' Same rule for branches: both bounds must be nonzero for the range to apply, and the
            ' range is inclusive.
            If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then
                sql = sql + " AND COM.codsucursal between " & Desde_Sucursal & " AND " & _
                Hasta_Sucursal & ""
            End If

            ' The date range reuses the @FechaDesde and @FechaHasta parameters of the COTIZACION3
            ' subquery, so both parts of the query cover the same period. Rows come out by voucher
            ' date and then by voucher number.
            sql = sql + " AND CONVERT(datetime, COM.FECCOMPROBANTE, 103) BETWEEN " + vbCrLf + "(cast(@FechaDesde AS DATETIME)) AND " _
            & vbCrLf + _
            "(cast(@FechaHasta AS DATETIME)) " + vbCrLf + _
            " ORDER BY CONVERT(datetime, COM.FECCOMPROBANTE, 103), COM.NUMCOMPROBANTE "

            cmd = New SqlCommand(sql, cnn)
            ' A CommandTimeout of 0 lets the query run with no time limit.
            cmd.CommandTimeout = 0
            ' A Nothing date becomes an empty string, so the parameter always carries a value.
            cmd.Parameters.AddWithValue("@FechaDesde", If(Fecha_Desde, ""))
            cmd.Parameters.AddWithValue("@FechaHasta", If(Fecha_Hasta, ""))
            ' The reader stays in the shared dar field so the Catch below can close it.
            dar = cmd.ExecuteReader
            'Leer el origen de datos
            Dim dr As DataRow
            While dar.Read
                ' Each voucher read becomes one new Detalle row, and the row is only added to the
                ' table once every column has been set.
                dr = ds.Tables("Detalle").NewRow

                dr("Campo1") = dar.Item("NUMCOMPRA")
                dr("Campo2") = dar.Item("NUMCOMPROBANTE")
                dr("Campo3") = dar.Item("FECCOMPROBANTE")
                ' FECCOMPROBANTE arrives as dd/mm/yyyy text, and this implicit conversion parses
                ' it with the current culture, so that culture must read day first.
                Dim FechaDate As Date = dar.Item("FECCOMPROBANTE")
                dr("Campo4") = dar.Item("PROVEEDOR")
                dr("Campo5") = dar.Item("RUC")
                ' Campo6 gets the month name in the current culture's language, and Campo7 gets
                ' the four-digit year.
                dr("Campo6") = Format(FechaDate, "MMMM")
                dr("Campo7") = Format(FechaDate, "yyyy")

                ' For ACCION 2 the taxable base goes to Numero6 and Numero1 is set to 0. For every
                ' other ACCION it is the reverse. Numero2, Numero3 and Numero4 are the tax, exempt
                ' and total amounts in both cases.
                AccionClase = Val(dar.Item("ACCION"))
                If AccionClase = 2 Then
                    ' A nonzero FactorCambio overrides the document's rate. Amounts are first
                    ' taken in the COTIZACION1 value from the *INF columns and are then divided by
                    ' this factor.
                    If FactorCambio <> 0 Then
                        If MonInforme = dar.Item("CODMONEDA") Then
                            If MonSecundaria = dar.Item("codmoneda") Then
                                aux.Text = 0
                                aux.Text = dar.Item("GRAVADASINF")
                                aux.TextoSQL(aux.Text)
                                dr("Numero6") = aux.Text / FactorCambio

                                dr("Numero1") = 0
                                aux.Text = dar.Item("IMPUESTOSINF")
                                aux.TextoSQL(aux.Text)
                                dr("Numero2") = aux.Text / FactorCambio

                                aux.Text = dar.Item("EXENTASINF")
                                aux.TextoSQL(aux.Text)
                                dr("Numero3") = aux.Text / FactorCambio

                                aux.Text = dar.Item("IMPUESTOSINF")
                                aux1.Text = dar.Item("GRAVADASINF")
                                aux2.Text = dar.Item("EXENTASINF")

                                ' The total is rebuilt from the three *INF strings with Val, which
                                ' skips the leading spaces STR adds. Example: base 1000, tax 100,
                                ' exempt 50 and COTIZACION1 7000 give 7000000 + 700000 + 350000,
                                ' and a FactorCambio of 7000 makes Numero4 1150.
                                aux.Text = Val(aux.Text) + Val(aux2.Text) + Val(aux1.Text)
                                dr("Numero4") = aux.Text / FactorCambio
                            Else
                                ' A voucher that is already in the report currency but is not the
                                ' secondary currency keeps its stored amounts unconverted.
                                dr("Numero6") = dar.Item("GRAVADAS")
                                dr("Numero1") = 0
                                dr("Numero2") = dar.Item("IMPUESTOS")
                                dr("Numero3") = dar.Item("EXENTAS")
                                dr("Numero4") = dar.Item("IMPUESTOS") + dar.Item("EXENTAS") + dar.Item("GRAVADAS")
                            End If
                        Else
                            'En caso de que sea Una Factura en Moneda Extranjera Aplicamos el factor de Cambio

                            aux.Text = 0
                            ' A voucher in any currency other than the report currency is always
                            ' converted with FactorCambio.
                            aux.Text = dar.Item("GRAVADASINF")
                            aux.TextoSQL(aux.Text)
                            dr("Numero6") = aux.Text / FactorCambio
                            dr("Numero1") = 0
                            aux.Text = dar.Item("IMPUESTOSINF")
                            aux.TextoSQL(aux.Text)
                            dr("Numero2") = aux.Text / FactorCambio
                            aux.Text = dar.Item("EXENTASINF")
                            aux.TextoSQL(aux.Text)
                            dr("Numero3") = aux.Text / FactorCambio

                            aux.Text = dar.Item("IMPUESTOSINF")
                            aux1.Text = dar.Item("GRAVADASINF")
                            aux2.Text = dar.Item("EXENTASINF")

                            aux.Text = Val(aux.Text) + Val(aux2.Text) + Val(aux1.Text)

                            dr("Numero4") = aux.Text / FactorCambio
                        End If
                    Else
                        'Extraer la cotizacion del Documento en el caso de que Factor de Cambio = 0
                        tempCotizacion2 = dar.Item("COTIZACION2")
                        ' When the voucher has no rate of its own, the period average COTIZACION3
                        ' is used. If both are zero, the divisor used below stays zero.
                        If tempCotizacion2 = 0 Then
                            tempCotizacion2 = dar.Item("cotizacion3")
                        End If
                        ' A voucher in the report currency is copied as stored, with no rate
                        ' applied.
                        If MonInforme = dar.Item("CODMONEDA") Then
                            dr("Numero6") = dar.Item("GRAVADAS")
                            dr("Numero1") = 0
                            dr("Numero2") = dar.Item("IMPUESTOS")
                            dr("Numero3") = dar.Item("EXENTAS")

                            dr("Numero4") = dar.Item("IMPUESTOS") + dar.Item("EXENTAS") + dar.Item("GRAVADAS")
                        Else
                            ' For the secondary currency the *INF values, which are the amounts
                            ' times COTIZACION1, are used without any division.
                            If MonSecundaria = dar.Item("CODMONEDA") Then
                                aux.Text = 0
                                aux.Text = dar.Item("GRAVADASINF")
                                aux.TextoSQL(aux.Text)
                                dr("Numero6") = aux.Text

                                dr("Numero1") = 0

                                aux.Text = dar.Item("IMPUESTOSINF")
                                aux.TextoSQL(aux.Text)
                                dr("Numero2") = aux.Text

                                aux.Text = dar.Item("EXENTASINF")
                                aux.TextoSQL(aux.Text)
                                dr("Numero3") = aux.Text

                                aux.Text = dar.Item("IMPUESTOSINF")
                                aux1.Text = dar.Item("GRAVADASINF")
                                aux2.Text = dar.Item("EXENTASINF")

                                aux.Text = Val(aux.Text) + Val(aux2.Text) + Val(aux1.Text)

                                dr("Numero4") = aux.Text

                            Else

                                ' For any other currency the *INF values are divided by the
                                ' document rate. Example: GRAVADASINF 7000000 with COTIZACION2
                                ' 7000 gives 1000.
                                aux.Text = 0
                                aux.Text = dar.Item("GRAVADASINF")
                                aux.TextoSQL(aux.Text)
                                dr("Numero6") = aux.Text / tempCotizacion2

                                dr("Numero1") = 0

                                aux.Text = dar.Item("IMPUESTOSINF")
                                aux.TextoSQL(aux.Text)
                                dr("Numero2") = aux.Text / tempCotizacion2

                                aux.Text = dar.Item("EXENTASINF")
                                aux.TextoSQL(aux.Text)
                                dr("Numero3") = aux.Text / tempCotizacion2

                                aux.Text = dar.Item("IMPUESTOSINF")
                                aux1.Text = dar.Item("GRAVADASINF")
                                aux2.Text = dar.Item("EXENTASINF")


                                aux.Text = Val(aux.Text) + Val(aux2.Text) + Val(aux1.Text)

                                dr("Numero4") = aux.Text / tempCotizacion2
                            End If
                        End If
                    End If
                Else
                    ' Same currency rules as the ACCION 2 branch above, except that the taxable
                    ' base lands in Numero1 and Numero6 is zeroed.
                    If FactorCambio <> 0 Then
                        If MonInforme = dar.Item("CODMONEDA") Then
                            ' MonInforme already equals CODMONEDA here, so this test gives the
                            ' same result as comparing MonSecundaria with the voucher's currency.
                            If MonSecundaria = MonInforme Then
                                aux.Text = 0
                                aux.Text = dar.Item("GRAVADASINF")
                                aux.TextoSQL(aux.Text)
                                dr("Numero1") = aux.Text / FactorCambio

                                dr("Numero6") = 0

                                aux.Text = dar.Item("IMPUESTOSINF")
                                aux.TextoSQL(aux.Text)
                                dr("Numero2") = aux.Text / FactorCambio

                                aux.Text = dar.Item("EXENTASINF")
                                aux.TextoSQL(aux.Text)
                                dr("Numero3") = aux.Text / FactorCambio

                                aux.Text = dar.Item("IMPUESTOSINF")
                                aux1.Text = dar.Item("GRAVADASINF")
                                aux2.Text = dar.Item("EXENTASINF")


                                aux.Text = Val(aux.Text) + Val(aux2.Text) + Val(aux1.Text)

                                dr("Numero4") = aux.Text / FactorCambio
                            Else
                                dr("Numero1") = dar.Item("GRAVADAS")
                                dr("Numero6") = 0
                                dr("Numero2") = dar.Item("IMPUESTOS")
                                dr("Numero3") = dar.Item("EXENTAS")
                                dr("Numero4") = dar.Item("IMPUESTOS") + dar.Item("EXENTAS") + dar.Item("GRAVADAS")
                            End If

                        Else
                            'En caso de que sea Una Factura en Moneda Extranjera Aplicamos el factor de Cambio
                            aux.Text = 0
                            aux.Text = dar.Item("GRAVADASINF")
                            aux.TextoSQL(aux.Text)
                            dr("Numero1") = aux.Text / FactorCambio

                            dr("Numero6") = 0
                            aux.Text = dar.Item("IMPUESTOSINF")
                            aux.TextoSQL(aux.Text)
                            dr("Numero2") = aux.Text / FactorCambio

                            aux.Text = dar.Item("EXENTASINF")
                            aux.TextoSQL(aux.Text)
                            dr("Numero3") = aux.Text / FactorCambio

                            aux.Text = dar.Item("IMPUESTOSINF")
                            aux1.Text = dar.Item("GRAVADASINF")
                            aux2.Text = dar.Item("EXENTASINF")

                            aux.Text = Val(aux.Text) + Val(aux2.Text) + Val(aux1.Text)

                            dr("Numero4") = aux.Text / FactorCambio
                        End If
                    Else
                        'Extraer la cotizacion del Documento en el caso de que Factor de Cambio = 0
                        tempCODMONEDA = dar.Item("CODMONEDA")
                        tempCotizacion2 = dar.Item("COTIZACION2")

                        ' Same fallback to the period average rate when the voucher's own rate is
                        ' zero.
                        If tempCotizacion2 = 0 Then
                            tempCotizacion2 = dar.Item("cotizacion3")
                        End If
                        If MonInforme = dar.Item("CODMONEDA") Then
                            dr("Numero1") = dar.Item("GRAVADAS")
                            dr("Numero6") = 0
                            dr("Numero2") = dar.Item("IMPUESTOS")
                            dr("Numero3") = dar.Item("EXENTAS")
                            dr("Numero4") = dar.Item("IMPUESTOS") + dar.Item("EXENTAS") + dar.Item("GRAVADAS")
                        Else
                            ' Secondary currency: the *INF amounts are kept without division, as
                            ' in the ACCION 2 branch.
                            If MonSecundaria = dar.Item("CODMONEDA") Then
                                aux.Text = 0
                                aux.Text = dar.Item("GRAVADASINF")
                                aux.TextoSQL(aux.Text)
                                dr("Numero1") = aux.Text

                                dr("Numero6") = 0
                                aux.Text = dar.Item("IMPUESTOSINF")
                                aux.TextoSQL(aux.Text)
                                dr("Numero2") = aux.Text

                                aux.Text = dar.Item("EXENTASINF")
                                aux.TextoSQL(aux.Text)
                                dr("Numero3") = aux.Text

                                aux.Text = dar.Item("IMPUESTOSINF")
                                aux1.Text = dar.Item("GRAVADASINF")
                                aux2.Text = dar.Item("EXENTASINF")

                                aux.Text = Val(aux.Text) + Val(aux2.Text) + Val(aux1.Text)
                                aux.TextoSQL(aux.Text)
                                dr("Numero4") = aux.Text

                            Else
                                ' Remaining currencies are divided by the document rate, or by the
                                ' average rate when the document has none.
                                aux.Text = 0
                                aux.Text = dar.Item("GRAVADASINF")
                                aux.TextoSQL(aux.Text)
                                dr("Numero1") = aux.Text / tempCotizacion2

                                dr("Numero6") = 0
                                aux.Text = dar.Item("IMPUESTOSINF")
                                aux.TextoSQL(aux.Text)
                                dr("Numero2") = aux.Text / tempCotizacion2

                                aux.Text = dar.Item("EXENTASINF")
                                aux.TextoSQL(aux.Text)
                                dr("Numero3") = aux.Text / tempCotizacion2

                                aux.Text = dar.Item("IMPUESTOSINF")
                                aux1.Text = dar.Item("GRAVADASINF")
                                aux2.Text = dar.Item("EXENTASINF")

                                aux.Text = Val(aux.Text) + Val(aux2.Text) + Val(aux1.Text)
                                aux.TextoSQL(aux.Text)
                                dr("Numero4") = aux.Text / tempCotizacion2
                            End If
                        End If
                    End If


                End If

                ' When Mostrar_Marca_No_Generar is set, vouchers with ACCION 1 or 2 get an
                ' asterisk in Campo15. The ACCION 2 test here is separate from the column routing
                ' above.
                If AccionClase = 1 Or AccionClase = 2 Then
                    If Mostrar_Marca_No_Generar = True Then
                        dr("Campo15") = "*"
                    End If
                End If

                ' Numero5 gets the month number formatted as two digits, for example "03" for
                ' March.
                dr("Numero5") = Format(FechaDate, "MM")

                ' Campo20 is set to 1 on every detail row.
                dr("Campo20") = 1

                ds.Tables("Detalle").Rows.Add(dr)

            End While

            ' The header row is taken from Cabecera before the reader closes. It is filled by the
            ' second query and the MostrarCabecera flag, and is added only near the end.
            dr = ds.Tables("Cabecera").NewRow
            ' The voucher reader must be closed before the next command runs, because a
            ' SqlConnection allows only one open reader unless multiple active result sets are
            ' enabled.
            dar.Close()
            sql = ""
            ' The header data comes from the empresa row joined to its conparametro row for the
            ' same company code, with NULLs turned into empty text and trailing spaces trimmed.
            sql = " SELECT 							                                " + vbCrLf + _
            " RTRIM(isnull(e.nomfantasia,        ''))       AS NOMFANTASIA,	        " + vbCrLf + _
            " RTRIM(isnull(e.nomcontribuyente,   '')) 		AS NOMCONTRIBUYENTE,	" + vbCrLf + _
            " RTRIM(isnull(e.ruccontribuyente,   '')) 		AS RUCCONTRIBUYENTE, 	" + vbCrLf + _
            " RTRIM(isnull(e.nomrepresentante,   '')) 		AS NOMREPRESENTANTE, 	" + vbCrLf + _
            " RTRIM(isnull(e.rucrepresentante,   ''))		AS RUCREPRESENTANTE, 	" + vbCrLf + _
            " RTRIM(isnull(c.nomcontador,        '')) 		AS NOMCONTADOR,    	    " + vbCrLf + _
            " RTRIM(isnull(c.ruccontador,        '')) 		AS RUCONTADOR,     	    " + vbCrLf + _
            " RTRIM(isnull(c.formularionro,      '')) 		AS FORMULARIONRO,   	" + vbCrLf + _
            " RTRIM(isnull(c.nroorden2,          ''))    	AS NROORDEN,		    " + vbCrLf + _
            " RTRIM(isnull(c.inicio,		     ''))	    AS INICIO,		        " + vbCrLf + _
            " RTRIM(isnull(c.fin,		         ''))       AS FIN   			    " + vbCrLf + _
            " FROM empresa e, conparametro c                      			        " + vbCrLf + _
            " WHERE e.codempresa =  c.codempresa               				        " + vbCrLf + _
            " AND e.codempresa = " & EmpCodigo & "						            "

            ' Any failure in the header query or while reading it is swallowed. The report is
            ' still returned, with Campo1, Campo2 and Numero15 left unset in the header row.
            Try
                cmd = New SqlClient.SqlCommand(sql, cnn)
                cmd.CommandTimeout = 0
                dar = cmd.ExecuteReader

                Try
                    ' Every matching row overwrites the same header fields, so when there are
                    ' several, the last one read wins.
                    While dar.Read()
                        dr("Campo1") = dar.Item("NOMCONTRIBUYENTE")
                        dr("Campo2") = dar.Item("RUCCONTRIBUYENTE")
                        ' A title size that Val reads as 0, such as an empty or non-numeric
                        ' string, defaults to 14.
                        If Val(Tamano_Titulo) = 0 Then
                            Tamano_Titulo = 14
                        End If
                        dr("Numero15") = Val(Tamano_Titulo)
                    End While
                    dar.Close()
                Catch

                End Try

            Catch
            End Try

            ' Numero10 holds the inverse of MostrarCabecera: 1 when the header is not to be shown,
            ' and 0 when it is.
            If MostrarCabecera = False Then
                dr("Numero10") = 1
            Else
                dr("Numero10") = 0
            End If

            cnn.Close()
            ser.Cerrar(cnn)


            ' The header row is added only when everything above succeeded, so a normal run
            ' returns exactly one Cabecera row.
            ds.Tables("Cabecera").Rows.Add(dr)

        Catch ex As Exception
            ' On error the exception text is shown in a message box, and the reader and connection
            ' are closed if they are open. Detalle rows added before the failure stay in the
            ' DataSet.
            MsgBox(ex.ToString)
            If dar IsNot Nothing AndAlso Not dar.IsClosed Then dar.Close()
            If cnn IsNot Nothing Then cnn.Close()
        End Try
        ' The DataSet is returned whether or not an error occurred, so callers cannot tell a
        ' failed run from an empty period by the return value alone.
        Return ds
    End Function

End Class
