' Builds the sales ledger report as a DataSet. It loads the report's table layout from an XML
' file, reads the company's sales documents for a date range with optional filters, and turns each
' one into a Detalle row with its amounts converted into the report currency. It then adds one
' Cabecera row holding the company's name, RUC, the title size and a flag for hiding the header.
' It works through class-level fields (ds, cnn, cmd, dar, sql, ser, aux), and the detail reader is
' closed before the header query runs on the same connection.
Imports System.Data.SqlClient
Imports BD
Imports sentAdecuacion.Adecuacion
Imports SentLibroCompra
Imports SentLibroVentas
Imports SentLibroVentasMultiCuentas
Partial Public Class Informes

#Region "Venta"
    Function InfLibroVenta(ByVal Direccion As String, _
                           ByVal EmpCodigo As Long, _
                           ByVal EmpDescripcion As String, _
                           ByVal SucCodigo As Long, _
                           ByVal SucDescripcion As String, _
                           ByVal Fecha_Desde As String, _
                           ByVal Fecha_Hasta As String, _
                           ByVal Nulo As Integer, _
                           ByVal MostrarCabecera As Boolean, _
                           ByVal Filtro_No_Generar As Integer, _
                           ByVal Mostrar_Marca_No_Generar As Boolean, _
                           ByVal Desde_Centro_De_Costos As Long, _
                           ByVal Hasta_Centro_De_Costos As Long, _
                           ByVal Desde_Sucursal As Long, _
                           ByVal Hasta_Sucursal As Long, _
                           ByVal Tamano_Titulo As String, _
                           Optional ByVal FactorCambio As Integer = 0, _
                           Optional ByVal MonInforme As Integer = 1, _
                           Optional ByVal MonPrincipal As Integer = 0, _
                           Optional ByVal MonSecundaria As Integer = 0, _
                           Optional ByVal Redondeo As Integer = 0) As DataSet

        'llenando la tabla con datos
        ds.Dispose()
        ' The XML at Direccion must supply the "Detalle" and "Cabecera" tables with the Campo and
        ' Numero columns filled below; otherwise the Tables(...) lookups fail inside the Try.
        ds = New DataSet
        ds.ReadXml(Direccion)
        ' The connection is opened before the Try, so a failure here reaches the caller rather
        ' than the message box below.
        ser = New ABD
        cnn = ser.Abrir
        Dim CodMoneda As Long
        ' The document's rate keeps its decimals here; the class field of the same name is an Integer.
        Dim tempCotizacion2 As Decimal
        Dim NumRef As String
        Dim r As DataRow
        Dim fecha As Date
        Dim prueba As String
        Dim FechaDT As DateTime
        Try
            sql = ""
            ' COTIZACION2 keeps the decimals of the stored rate, so 7350.6 stays 7350.6.
            ' COTIZACION3 is the average rate over the same company and dates, ignoring the
            ' status, centre and branch filters. The *INF columns are amount times COTIZACION1,
            ' returned as text by STR with width 15 (3 decimals, exempt with 0).
            sql = " SELECT COM.NUMCOMPROBANTE,ISNULL (COM.COTIZACION1,0) AS COTIZACION1,ISNULL (COM.COTIZACION2,0) AS COTIZACION2, ISNULL (COM.CODMONEDA,0) AS CODMONEDA,CONVERT(char(10), COM.FECCOMPROBANTE, 103) AS FECCOMPROBANTE, COM.CODCONVENTAS, COM.NUMVENTA,   " & vbCrLf & _
                                  " COM.DESDETICKET, COM.HASTATICKET, (RTRIM(CLI.APELLIDO) + ' ' + RTRIM(CLI.NOMBRE)) AS CLIENTES, RTRIM(CLI.RUC) AS RUC, RTRIM(CLI.NUMCEDULA) AS NUMCEDULA,  " & vbCrLf & _
                                  " COM.IMPORTEBASEIMPO  AS GRAVADAS, COM.IMPORTEIVA  AS IMPUESTOS, ISNULL(COM.ACCION, 0) AS ACCION, ISNULL(COM.ANULADO,0) AS ANULADO, COM.IMPORTEEXENTA  AS EXENTAS,  " & vbCrLf & _
                                  " (COM.IMPORTEBASEIMPO + COM.IMPORTEIVA + COM.IMPORTEEXENTA) AS TOTAL, " & vbCrLf & _
                                  " ISNULL (STR ((COM.IMPORTEBASEIMPO * COM.COTIZACION1),15,3),0) AS GRAVADASINF,ISNULL (STR ((COM.IMPORTEIVA * COM.COTIZACION1),15,3),0) AS IMPUESTOSINF, " & vbCrLf & _
                                  " ISNULL (STR (((COM.IMPORTEBASEIMPO + COM.IMPORTEIVA + COM.IMPORTEEXENTA)* (COM.COTIZACION1)),15,3),0) AS TOTALINF, " & vbCrLf & _
                                  "  ISNULL (STR ((COM.IMPORTEEXENTA * COM.COTIZACION1),15,0),0)  AS EXENTASINF, " & vbCrLf & _
                                  " ISNULL ((select AVG (com.cotizacion2) " & vbCrLf & _
                                  " FROM CONVENTAS COM, CLIENTES CLI  " & vbCrLf & _
                                  " WHERE COM.CODEMPRESA = " & EmpCodigo & "  AND CLI.CODCLIENTE = COM.CODCLIENTE  AND cast(COM.FECCOMPROBANTE as datetime) BETWEEN cast(@FechaDesde as datetime) AND cast(@FechaHasta as datetime) ),0) AS COTIZACION3  " & vbCrLf & _
                                  " FROM CONVENTAS COM, CLIENTES CLI  " & vbCrLf & _
                                  " WHERE COM.CODEMPRESA = " & EmpCodigo & "  AND CLI.CODCLIENTE = COM.CODCLIENTE "

            ' Any value other than 1 or 2, for example 0, adds no accounting filter, so both
            ' posted and unposted documents are listed.
            Select Case Nulo
                Case 1 'Contabilizados
                    sql = sql & " AND COM.CODASIENTO IS NOT NULL "
                Case 2 'No contabilizados
                    sql = sql & " AND COM.CODASIENTO IS NULL "
            End Select
            ' Value 1, like any value not listed, adds no filter. The ACCION values 1 and 2 picked
            ' by case 2 are the same ones that get the "*" marker further down.
            Select Case Filtro_No_Generar
                Case 1 'Todos
                Case 2 'No generados
                    sql = sql & " AND (COM.ACCION = 1 OR COM.ACCION = 2 )"
                Case 3 'generados
                    sql = sql & " AND COM.ACCION = 0 "
            End Select


            ' The range applies only when both bounds are non-zero; Desde 3 with Hasta 0 lists
            ' every cost centre.
            If (Not Desde_Centro_De_Costos = 0) And (Not Hasta_Centro_De_Costos = 0) Then
                sql = sql & " AND COM.codcentro between " & Desde_Centro_De_Costos & " AND " & Hasta_Centro_De_Costos & ""
            End If
            ' Same rule as the cost centre range: one zero bound turns off the branch filter.
            If (Not Desde_Sucursal = 0) And (Not Hasta_Sucursal = 0) Then
                sql = sql & " AND COM.codsucursal between " & Desde_Sucursal & " AND " & Hasta_Sucursal & ""
            End If

            ' The same two parameters also bound the COTIZACION3 subquery, so the average rate
            ' covers the same dates. Sorting on style 102 (year.month.day text) keeps the order
            ' chronological, which the day-first style 103 display column would not.
            sql = sql & " AND cast(COM.FECCOMPROBANTE as datetime) BETWEEN cast(@FechaDesde as datetime) AND cast(@FechaHasta as datetime) " & vbCrLf & _
                " ORDER BY CONVERT(char(10), COM.FECCOMPROBANTE, 102), COM.NUMCOMPROBANTE "


            ' CommandTimeout 0 lets the query run with no time limit.
            cmd = New SqlCommand(sql, cnn)
            cmd.CommandTimeout = 0
            ' The dates go in as strings and are cast to datetime by SQL Server, so they must be
            ' in a form its date settings can parse.
            cmd.Parameters.AddWithValue("@FechaDesde", Fecha_Desde)
            cmd.Parameters.AddWithValue("@FechaHasta", Fecha_Hasta)

            'validando
            dar = cmd.ExecuteReader
            prueba = ""
            While dar.Read
                r = ds.Tables("Detalle").NewRow
                r.Item("Campo1") = dar.Item("NUMVENTA")
                r.Item("Campo2") = dar.Item("NUMCOMPROBANTE")
                r.Item("Campo3") = dar.Item("FECCOMPROBANTE")
                ' FECCOMPROBANTE arrives as day/month/year text, so CDate reads it by the current
                ' culture's date order.
                fecha = CDate(dar.Item("FECCOMPROBANTE"))
                ' Annulled documents keep their number, date and customer ID but show zero
                ' amounts, with "(ANULADO)" added to the customer name.
                If dar.Item("ANULADO") = 1 Then
                    r.Item("Campo4") = dar.Item("CLIENTES") & "(ANULADO)"
                    r.Item("Numero1") = 0
                    r.Item("Numero2") = 0
                    r.Item("Numero3") = 0
                    r.Item("Numero4") = 0
                Else
                    ' With a fixed factor, each *INF value (amount times COTIZACION1) is divided
                    ' by FactorCambio. Raw amounts are kept only when the document is in the
                    ' report currency and that currency is not the secondary one. Example: taxed
                    ' 100 at COTIZACION1 7000 gives GRAVADASINF "700000.000", and a factor of 7000
                    ' brings it back to 100.
                    If FactorCambio <> 0 Then 'INFORME EN GUARANIES O DOLARES
                        If MonInforme = dar.Item("CODMONEDA") Then
                            If MonSecundaria = dar.Item("codmoneda") Then 'DOLARES
                                ' Each *INF text goes through aux.TextoSQL before CDbl converts
                                ' it; the four amounts are handled the same way.
                                aux.Text = 0
                                aux.Text = dar.Item("GRAVADASINF")
                                aux.TextoSQL(aux.Text)
                                r.Item("Numero1") = CDbl(aux.Text) / FactorCambio
                                aux.Text = dar.Item("IMPUESTOSINF")
                                aux.TextoSQL(aux.Text)
                                r.Item("Numero2") = CDbl(aux.Text) / FactorCambio
                                aux.Text = dar.Item("EXENTASINF")
                                aux.TextoSQL(aux.Text)
                                r.Item("Numero3") = CDbl(aux.Text) / FactorCambio
                                aux.Text = dar.Item("TOTALINF")
                                aux.TextoSQL(aux.Text)
                                r.Item("Numero4") = CDbl(aux.Text) / FactorCambio
                            Else 'GUARANIES
                                ' Document and report share a currency that is not the secondary
                                ' one, so the stored amounts are used as they are.
                                r.Item("Numero1") = dar.Item("GRAVADAS")
                                r.Item("Numero2") = dar.Item("IMPUESTOS")
                                r.Item("Numero3") = dar.Item("EXENTAS")
                                r.Item("Numero4") = dar.Item("TOTAL")
                            End If
                        Else
                            ' A document in any other currency than the report's is converted the
                            ' same way as the secondary-currency case above.
                            aux.Text = 0
                            aux.Text = dar.Item("GRAVADASINF")
                            aux.TextoSQL(aux.Text)
                            r.Item("Numero1") = CDbl(aux.Text) / FactorCambio
                            aux.Text = dar.Item("IMPUESTOSINF")
                            aux.TextoSQL(aux.Text)
                            r.Item("Numero2") = CDbl(aux.Text) / FactorCambio
                            aux.Text = dar.Item("EXENTASINF")
                            aux.TextoSQL(aux.Text)
                            r.Item("Numero3") = CDbl(aux.Text) / FactorCambio
                            aux.Text = dar.Item("TOTALINF")
                            aux.TextoSQL(aux.Text)
                            r.Item("Numero4") = CDbl(aux.Text) / FactorCambio
                        End If
                    Else 'INFORME EN MONEDA LOCAL O EXTRANJERO
                        ' Without a fixed factor, the document's own rate is used, falling back to
                        ' the period average when it is 0.
                        tempCotizacion2 = dar.Item("COTIZACION2")
                        If tempCotizacion2 = 0 Then tempCotizacion2 = dar.Item("cotizacion3")
                        ' A document already in the report currency needs no conversion.
                        If MonInforme = dar.Item("CODMONEDA") Then
                            r.Item("Numero1") = dar.Item("GRAVADAS")
                            r.Item("Numero2") = dar.Item("IMPUESTOS")
                            r.Item("Numero3") = dar.Item("EXENTAS")
                            r.Item("Numero4") = dar.Item("TOTAL")
                        Else
                            ' Secondary-currency documents get the *INF text as it stands, i.e.
                            ' the amount times COTIZACION1 with no division.
                            If MonSecundaria = dar.Item("CODMONEDA") Then
                                aux.Text = 0
                                aux.Text = dar.Item("GRAVADASINF")
                                aux.TextoSQL(aux.Text)
                                r.Item("Numero1") = aux.Text
                                aux.Text = dar.Item("IMPUESTOSINF")
                                aux.TextoSQL(aux.Text)
                                r.Item("Numero2") = aux.Text
                                aux.Text = dar.Item("EXENTASINF")
                                aux.TextoSQL(aux.Text)
                                r.Item("Numero3") = aux.Text
                                aux.Text = dar.Item("TOTALINF")
                                aux.TextoSQL(aux.Text)
                                r.Item("Numero4") = aux.Text
                            Else
                                ' Other currencies divide the *INF value by the document's rate or
                                ' the period average. Example: 700000 divided by a rate of 7350.6
                                ' gives about 95.23.
                                aux.Text = 0
                                aux.Text = dar.Item("GRAVADASINF")
                                aux.TextoSQL(aux.Text)
                                r.Item("Numero1") = CDbl(aux.Text) / tempCotizacion2
                                aux.Text = dar.Item("IMPUESTOSINF")
                                aux.TextoSQL(aux.Text)
                                r.Item("Numero2") = CDbl(aux.Text) / tempCotizacion2
                                aux.Text = dar.Item("EXENTASINF")
                                aux.TextoSQL(aux.Text)
                                r.Item("Numero3") = CDbl(aux.Text) / tempCotizacion2
                                aux.Text = dar.Item("TOTALINF")
                                aux.TextoSQL(aux.Text)
                                r.Item("Numero4") = CDbl(aux.Text) / tempCotizacion2
                            End If
                        End If
                    End If
                    ' For documents that are not annulled, the plain customer name is set after
                    ' the amounts.
                    r.Item("Campo4") = dar.Item("CLIENTES")
                End If

                ' The RUC is trimmed in the query, so a blank RUC compares equal to "" and the
                ' cédula number is shown instead.
                If dar.Item("RUC") = "" Then
                    r.Item("Campo5") = dar.Item("NUMCEDULA")
                Else
                    r.Item("Campo5") = dar.Item("RUC")
                End If
                ' The month name and year come from the culture's formatting of the parsed date,
                ' and the two-digit month number goes to Numero5 for grouping by month.
                r.Item("Campo6") = Format(fecha, "MMMM")      'mes
                r.Item("Campo7") = Format(fecha, "yyyy")      'año
                r.Item("Campo8") = dar.Item("DESDETICKET")     'desde factura
                r.Item("Campo9") = dar.Item("HASTATICKET")     'hasta factura
                r.Item("Numero5") = Format(fecha, "MM")       'nro del mes
                ' ACCION 1 or 2 marks the row with "*", but only when Mostrar_Marca_No_Generar is
                ' set; otherwise Campo15 is left empty.
                prueba = Val(dar.Item("ACCION"))
                If prueba = 1 Or prueba = 2 Then
                    If Mostrar_Marca_No_Generar = True Then
                        r.Item("Campo15") = "*"
                    End If
                End If
                ds.Tables("Detalle").Rows.Add(r)
            End While

            'En esta parte del procedimiento, llenamos los datos de la cabecera
            r = ds.Tables("Cabecera").NewRow
            ' The detail reader must be closed here because the header query below runs on the
            ' same connection.
            dar.Close()

            'empresa ruc, razon social
            sql = ""
            ' The company and accounting-parameter rows are joined on the company code. If there
            ' is no matching pair, the loop below never runs and the header row keeps only the
            ' Numero10 flag.
            sql = " SELECT 							                                " & vbCrLf & _
                        " RTRIM(isnull(e.nomfantasia,        ''))       AS NOMFANTASIA,	        " & vbCrLf & _
                        " RTRIM(isnull(e.nomcontribuyente,   '')) 		AS NOMCONTRIBUYENTE,	" & vbCrLf & _
                        " RTRIM(isnull(e.ruccontribuyente,   '')) 		AS RUCCONTRIBUYENTE, 	" & vbCrLf & _
                        " RTRIM(isnull(e.nomrepresentante,   '')) 		AS NOMREPRESENTANTE, 	" & vbCrLf & _
                        " RTRIM(isnull(e.rucrepresentante,   ''))		AS RUCREPRESENTANTE, 	" & vbCrLf & _
                        " RTRIM(isnull(c.nomcontador,        '')) 		AS NOMCONTADOR,    	    " & vbCrLf & _
                        " RTRIM(isnull(c.ruccontador,        '')) 		AS RUCONTADOR,     	    " & vbCrLf & _
                        " RTRIM(isnull(c.formularionro,      '')) 		AS FORMULARIONRO,   	" & vbCrLf & _
                        " RTRIM(isnull(c.nroorden2,          ''))    	AS NROORDEN,		    " & vbCrLf & _
                        " RTRIM(isnull(c.inicio,		     ''))	    AS INICIO,		        " & vbCrLf & _
                        " RTRIM(isnull(c.fin,		         ''))       AS FIN   			    " & vbCrLf & _
                        " FROM empresa e, conparametro c                      			        " & vbCrLf & _
                        " WHERE e.codempresa =  c.codempresa               				        " & vbCrLf & _
                        " AND e.codempresa = " & EmpCodigo & "						            "

            ' Errors in the header query are caught and ignored here, so the detail rows and the
            ' header row are still returned.
            Try
                cmd = New SqlCommand(sql, cnn)
                cmd.CommandTimeout = 0
                dar = cmd.ExecuteReader
                Try
                    While dar.Read
                        r.Item("Campo1") = dar.Item("NOMCONTRIBUYENTE")
                        r.Item("Campo2") = dar.Item("RUCCONTRIBUYENTE")
                        ' Empty or non-numeric text gives Val 0, which falls back to a title size
                        ' of 14. This is set only when a company row is read.
                        If Val(Tamano_Titulo) = 0 Then
                            Tamano_Titulo = 14
                        End If
                        r.Item("Numero15") = Val(Tamano_Titulo)
                    End While
                    dar.Close()
                Catch
                End Try
            Catch
            End Try
            ' Numero10 is the inverse of MostrarCabecera: 1 tells the report to hide the header, 0
            ' to show it.
            If MostrarCabecera = False Then
                r.Item("Numero10") = 1
            Else
                r.Item("Numero10") = 0
            End If
            ' The connection is closed before the header row is added, since that row only touches
            ' the in-memory table.
            cnn.Close()
            ser.Cerrar(cnn)
            ds.Tables("Cabecera").Rows.Add(r)
        Catch ex As Exception
            ' On any failure the open reader and the connection are closed and the full exception
            ' text is shown. The DataSet then keeps whatever Detalle rows were added and may have
            ' no Cabecera row.
            If dar IsNot Nothing AndAlso Not dar.IsClosed Then dar.Close()
            cnn.Close()
            ser.Cerrar(cnn)
            MsgBox(ex.ToString)
        End Try
        ' The same DataSet is returned on success and after a handled failure, so callers get a
        ' result either way.
        Return ds
    End Function
#End Region
End Class
