' Two report builders on the shared Informes class fill a DataSet whose tables are first loaded
' from the XML file at Direccion. Both use the class-level ds, cnn, ser, cmd, dar and sql members.
' InfSubDiarioVentaMIMC builds a sales sub-journal: one header row from empresa and conparametro,
' then one detail line per sales detail row or tax row, converted through COTIZACION1 and
' FactorCambio into a debit or a credit. InfCoaQUENOANDAENROBLES groups purchases by supplier,
' splits them at a taxable base of 500000 into two buckets, and writes total rows plus one header
' with month and year. Each call disposes ds, assigns a new DataSet and returns that same shared
' reference.
Imports BD.ABD
Imports System.Data.SqlClient
Imports TxtMoneda.TxtMoneda
Imports Funcion.Funcion


Partial Public Class Informes

    ''' <summary>
    ''' Builds the sales sub-journal in ds. Criterio picks both the header caption and the SQL range
    ''' filter: 1 is the sale number, 2 the voucher date, 3 the recording date, and 4 the client
    ''' within a voucher date range. The range filter, plus the optional cost-centre and branch
    ''' ranges, is appended as text to both halves of a UNION query. Each result row becomes one
    ''' Detalle line.
    ''' </summary>
    Function InfSubDiarioVentaMIMC(Direccion As String, _
                                   EmpCodigo As Long, EmpDescripcion As String, _
                                   SucCodigo As Long, SucDescripcion As String, _
                                   Criterio As Int16, _
                                   Desde_Numero As Long, Hasta_Numero As Long, _
                                   Desde_Fecha_Grabacion As String, Hasta_Fecha_Grabacion As String, _
                                   Desde_Fecha_Comprobante As String, Hasta_Fecha_Comprobante As String, _
                                   Codigo_De_Cliente As Long, _
                                   Nulo As Integer, Ordenar As Integer, _
                                   Desde_Centro_De_Costos As Long, Hasta_Centro_De_Costos As Long, _
                                   Desde_Sucursal As Long, Hasta_Sucursal As Long, _
                                   Tamano_Titulo As String, _
                                   Optional ByVal FactorCambio As Integer = 0, _
                                   Optional ByVal MonInforme As Integer = 1, _
                                   Optional ByVal MonPrincipal As Integer = 0, _
                                   Optional ByVal MonSecundaria As Integer = 0, _
                                   Optional ByVal Redondeo As Integer = 0) As DataSet

        Dim dsAux As New SentLibroVentasMultiCuentas.LibroVentasMC
        Dim Funcion As New Funcion.Funcion
        Dim dsNuevo As DataSet

        Dim valorSUM As Long = 0
        Try
            dsNuevo = New DataSet
        Catch ex As Exception
        End Try

        ' The XML at Direccion must define Cabecera and Detalle tables, because every later NewRow
        ' call looks them up by name and fails if they are absent.
        ds.Dispose()
        ds = New DataSet
        ds.ReadXml(Direccion)


        ' Every fragment added here starts with AND, because it is appended after the fixed WHERE
        ' conditions of both UNION halves.
        Dim donde As String = "" 'PARA AGREGAR FILTROS

        ' The queries run on cnn. ser is then replaced before cnn2 is opened, and both connections
        ' are closed in the final Finally.
        cnn = ser.Abrir
        ser = New BD.ABD
        cnn2 = ser.Abrir
        Dim i_Global As Long = 0
        ' The loop body runs exactly once: i_Global becomes 1 after the first pass, so the
        ' condition i_Global <= 0 is false.
        Do

            Dim dr_cabecera As DataRow = ds.Tables("Cabecera").NewRow
            dr_cabecera("EmpCodigo") = EmpCodigo
            dr_cabecera("EmpDescripcion") = EmpDescripcion

            ' Val returns 0 for an empty or non-numeric text, so "" or "abc" gives the default
            ' title size 14, while "12" keeps 12.
            If Val(Tamano_Titulo) = 0 Then 'si no tiene nada entonses 
                Tamano_Titulo = 14 'por defecto el tamano 14
            End If

            dr_cabecera("Numero15") = Val(Tamano_Titulo)


            dr_cabecera("SucCodigo") = SucCodigo
            dr_cabecera("SucDescripcion") = SucDescripcion

            ' Only values 1 to 4 fill Criterio, Desde and Hasta; any other value leaves those
            ' header columns unset. Case 4 shows the voucher date range in the header, not the
            ' client code.
            Select Case Criterio

                Case 1 'NUMERO DE FACTURA
                    dr_cabecera("Criterio") = "Nro. de Venta"
                    dr_cabecera("Desde") = Desde_Numero
                    dr_cabecera("Hasta") = Hasta_Numero

                Case 2 'FECHA DE FACTURA
                    dr_cabecera("Criterio") = "Fecha de Venta"
                    dr_cabecera("Desde") = Desde_Fecha_Comprobante
                    dr_cabecera("Hasta") = Hasta_Fecha_Comprobante

                Case 3 'FECHA DE GRABACION
                    dr_cabecera("Criterio") = "Fecha de Grabación"
                    dr_cabecera("Desde") = Desde_Fecha_Grabacion
                    dr_cabecera("Hasta") = Hasta_Fecha_Grabacion

                Case 4 'CLIENTE
                    dr_cabecera("Criterio") = "Cliente"
                    dr_cabecera("Desde") = Desde_Fecha_Comprobante
                    dr_cabecera("Hasta") = Hasta_Fecha_Comprobante

            End Select

            sql = ""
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
                  " AND e.codempresa = " & CStr(EmpCodigo) & "						            "

            ' If the query returns several rows, the last one wins. If it returns none,
            ' EmpDescripcion keeps the value passed in and RUC stays unset. An error is only shown
            ' in a message box, and the header row is still added below.
            Try
                cmd = New SqlClient.SqlCommand(sql, cnn)
                cmd.CommandTimeout = 0
                dar = cmd.ExecuteReader()
                Try
                    While dar.Read
                        dr_cabecera("EmpDescripcion") = dar("NOMCONTRIBUYENTE")
                        dr_cabecera("RUC") = dar("RUCCONTRIBUYENTE")
                    End While
                Finally
                    dar.Close()
                End Try
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
            '' cargar cuadros 
            dr_cabecera("Numero10") = 0
            ' The header row is added after the company lookup so that it carries the contributor
            ' name and RUC that were read from the database.
            dr_cabecera("Numero11") = 0
            ds.Tables("Cabecera").Rows.Add(dr_cabecera)

            i_Global += 1
        Loop While i_Global <= 0


        Dim contador As Long = 0

        '============================================================================================
        Select Case Criterio
            ' The sale numbers are concatenated into the SQL text. This case also applies the
            ' voucher date range, so valid comprobante dates are needed even when filtering by
            ' number.
            Case 1 'NUMERO DE FACTURA
                donde = donde & "  AND CV.NUMVENTA BETWEEN " & CStr(Desde_Numero) & " AND " & CStr(Hasta_Numero) & " "
                ' Adding 00:00:00.000 to the start and 23:59:59.000 to the end makes BETWEEN cover
                ' the whole of the last day, not just its first instant.
                Desde_Fecha_Comprobante += " 00:00:00.000"
                Hasta_Fecha_Comprobante += " 23:59:59.000"
                donde = donde & " AND CV.FECCOMPROBANTE BETWEEN @DesdeComprobante AND @HastaComprobante  "
                ' Cases 1 to 3 append to the class member RangoFecha, while case 4 assigns it
                ' outright. The appended copy embeds the dates as literals instead of parameters.
                Me.RangoFecha = Me.RangoFecha & " AND CV.FECCOMPROBANTE BETWEEN '" & Desde_Fecha_Comprobante & "' AND '" & Hasta_Fecha_Comprobante & "'  "
            Case 2 'FECHA DE FACTURA
                Desde_Fecha_Comprobante += " 00:00:00.000"
                Hasta_Fecha_Comprobante += " 23:59:59.000"
                donde = donde & " AND CV.FECCOMPROBANTE BETWEEN @DesdeComprobante AND @HastaComprobante  "
                Me.RangoFecha = Me.RangoFecha & " AND CV.FECCOMPROBANTE BETWEEN '" & Desde_Fecha_Comprobante & "' AND '" & Hasta_Fecha_Comprobante & "'  "
            Case 3 'FECHA DE GRABACION
                Desde_Fecha_Grabacion += " 00:00:00.000"
                Hasta_Fecha_Grabacion += " 23:59:59.000"
                donde = donde & "  AND CV.FECGRA BETWEEN @DesdeGrabacion AND @HastaGrabacion "
                Me.RangoFecha = Me.RangoFecha & "  AND CV.FECGRA BETWEEN '" & Desde_Fecha_Grabacion & "' AND '" & Hasta_Fecha_Grabacion & "' "
            Case 4 'CLIENTE
                ' This case adds no time suffix. The voucher date is converted with style 103 and
                ' compared against the cast parameters, and the client code is concatenated into
                ' the text.
                donde = donde & "  AND CONVERT(DATETIME, CV.FECCOMPROBANTE, 103) BETWEEN (CAST(@DesdeComprobante AS DATETIME)) AND (CAST(@HastaComprobante AS DATETIME)) AND CV.CODCLIENTE =  " & CStr(Codigo_De_Cliente) & ""
                Me.RangoFecha = " AND CONVERT(DATETIME, CV.FECCOMPROBANTE, 103) BETWEEN (CAST('" & Desde_Fecha_Comprobante & "' AS DATETIME)) AND (CAST('" & Hasta_Fecha_Comprobante & "' AS DATETIME)) "
        End Select

        '============================================================================================
        Select Case Nulo
            Case 1
            Case 2
        End Select
        '============================================================================================
        If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then
            ' The filter is applied only when both bounds are nonzero. For example, Desde 0 and
            ' Hasta 5 add no cost-centre filter at all.
            donde = donde & " AND CV.CODCENTRO BETWEEN " & CStr(Desde_Centro_De_Costos) & " AND " & CStr(Hasta_Centro_De_Costos) & ""
        End If

        '----------------------------------------------------
        If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then
            ' The same rule applies here: a zero at either end leaves every branch included.
            donde = donde & " AND CV.CODSUCURSAL BETWEEN " & CStr(Desde_Sucursal) & " AND " & CStr(Hasta_Sucursal) & ""
        End If


        ''aqui estaria la consulta normal 


        If FactorCambio = 0 Then
            ' A zero factor becomes 1, so the later division by FactorCambio leaves amounts
            ' unchanged instead of dividing by zero.
            FactorCambio = 1
        End If

        sql = ""
        ' Both halves of the UNION ALL take the same donde filter, the same company and ANULADO =
        ' 0. The second half adds one credit line (TIPOMOVI 1) per MAGICIVA tax row, posted to the
        ' IVA.CUENTADEBE account. ISNULL wraps each of CVD.IMPORTEEXENTO and
        ' CVD.IMPORTENETOGRAVADO, so a NULL in either counts as 0 in IMPORTE for that line.
        sql = " SELECT CV.NUMVENTA,RTRIM((SELECT PLA.NUMPLANCUENTA FROM PLANCUENTAS PLA WHERE PLA.CODPLANCUENTA = CVD.CODPLANCUENTA )) AS NUMPLANCUENTA, " & vbCrLf & _
              " RTRIM((SELECT PLA.DESPLANCUENTA FROM PLANCUENTAS PLA WHERE PLA.CODPLANCUENTA = CVD.CODPLANCUENTA )) AS DESPLANCUENTA, " & vbCrLf & _
              " CVD.CODPLANCUENTA, ISNULL(CVD.IMPORTEEXENTO,0) + ISNULL(CVD.IMPORTENETOGRAVADO,0) AS IMPORTE, " & vbCrLf & _
              " ISNULL(CVD.TIPOMOVIMIENTO,0)AS TIPOMOVI, ISNULL(CVD.COMENTARIO,'') AS COMENTARIO, " & vbCrLf & _
              " CV.COTIZACION1, CV.COTIZACION2, " & vbCrLf & _
              " CV.CODCONVENTAS,CV.CODMONEDA, CV.CODCLIENTE, CV.CODCENTRO, CV.FECCOMPROBANTE, CV.CODSUCURSAL " & vbCrLf & _
              " FROM CONVENTASDETALLE CVD, CONVENTAS CV " & vbCrLf & _
              " WHERE CVD.CODCONVENTAS = CV.CODCONVENTAS " & vbCrLf & _
              " AND CV.CODEMPRESA =     " & CStr(EmpCodigo) & " " & vbCrLf & _
              " AND CV.ANULADO  = 0 " & vbCrLf & _
              " " & donde & " " & vbCrLf & _
              " UNION ALL " & vbCrLf & _
              " SELECT CV.NUMVENTA,RTRIM((SELECT PLA.NUMPLANCUENTA FROM PLANCUENTAS PLA, IVA I WHERE PLA.CODPLANCUENTA = I.CUENTADEBE AND I.CODIVA = MI.CODIVA)) AS NUMPLANCUENTA, " & vbCrLf & _
              " RTRIM((SELECT PLA.DESPLANCUENTA FROM PLANCUENTAS PLA, IVA I WHERE PLA.CODPLANCUENTA = I.CUENTADEBE AND I.CODIVA = MI.CODIVA)) AS DESPLANCUENTA, " & vbCrLf & _
              " RTRIM((SELECT PLA.CODPLANCUENTA FROM PLANCUENTAS PLA, IVA I WHERE PLA.CODPLANCUENTA = I.CUENTADEBE AND I.CODIVA = MI.CODIVA)) AS CODPLANCUENTA, " & vbCrLf & _
              " ISNULL(MI.IMPUESTO,0) AS IMPORTE, 1 AS TIPOMOVI, RTRIM(CV.COMENTARIOD) AS COMENTARIO, " & vbCrLf & _
              " CV.COTIZACION1,CV.COTIZACION2, " & vbCrLf & _
              " CV.CODCONVENTAS, CV.CODMONEDA, CV.CODCLIENTE,CV.CODCENTRO, " & vbCrLf & _
              " CV.FECCOMPROBANTE, CV.CODSUCURSAL " & vbCrLf & _
              " FROM CONVENTAS CV, MAGICIVA MI " & vbCrLf & _
              " WHERE MI.CODCONVENTAS = CV.CODCONVENTAS " & vbCrLf & _
              " AND CV.ANULADO  = 0 " & vbCrLf & _
              "  " & donde & " " & vbCrLf & _
              " AND CV.CODEMPRESA =  " & CStr(EmpCodigo) & " "


        '============================================================================================
        Select Case Ordenar
            ' The ORDER BY applies to the whole UNION. TIPOMOVI as the last key puts the debit
            ' lines (0) before the credit and tax lines (1) within a sale. An Ordenar other than 0
            ' or 1 adds no ORDER BY, so the row order is not defined.
            Case 0 'FECHA-NUMERO
                sql = sql & " ORDER BY CV.FECCOMPROBANTE, CV.NUMVENTA, TIPOMOVI  "
            Case 1 'NUMERO-FECHA
                sql = sql & "  ORDER BY CV.NUMVENTA, CV.FECCOMPROBANTE ,TIPOMOVI  "
        End Select

        Try
            ' All four parameters are always added, whichever ones the donde text uses. If() turns
            ' a Nothing date into an empty string before it is sent.
            cmd = New SqlCommand(sql, cnn)
            cmd.CommandTimeout = 0
            cmd.Parameters.AddWithValue("@DesdeComprobante", If(Desde_Fecha_Comprobante, ""))
            cmd.Parameters.AddWithValue("@HastaComprobante", If(Hasta_Fecha_Comprobante, ""))
            cmd.Parameters.AddWithValue("@DesdeGrabacion", If(Desde_Fecha_Grabacion, ""))
            cmd.Parameters.AddWithValue("@HastaGrabacion", If(Hasta_Fecha_Grabacion, ""))
            dar = cmd.ExecuteReader()
            Try
                ' contador numbers the lines sequentially across the whole result, so Linea does
                ' not restart at 1 for each sale.
                contador = 0
                While dar.Read = True
                    contador += 1
                    Dim dr1 As DataRow = ds.Tables("Detalle").NewRow
                    dr1("Fecha") = dar("FECCOMPROBANTE")
                    dr1("NroAsiento") = dar("NUMVENTA")
                    dr1("Linea") = contador

                    'Codigo de Cuenta
                    dr1("Codigo") = dar("NUMPLANCUENTA")

                    'Descripcion de Cuenta
                    dr1("Descripcion") = dar("DESPLANCUENTA")

                    'Detello de asiento 
                    dr1("DetalleAsiento") = dar("COMENTARIO")

                    'Moneda
                    tempCODMONEDA = dar("CODMONEDA")

                    ' tempCODMONEDA and tempCotizacion2 are class members overwritten on every
                    ' row, so after the loop they hold the last row's values.
                    tempCotizacion2 = dar("COTIZACION2")

                    Dim temp As Double

                    ' Both branches compute the same converted amount; TIPOMOVI only decides
                    ' whether it goes to Debito or to Haber, and the other column gets 0. Example:
                    ' IMPORTE 1000 with COTIZACION1 7000 and FactorCambio 7000 gives 1000, and
                    ' with FactorCambio 1 gives 7000000. Math.Round uses banker's rounding here,
                    ' so with Redondeo 0 a value of 2.5 becomes 2.
                    If dar("TIPOMOVI") = 0 Then
                        temp = (dar("IMPORTE") * dar("COTIZACION1")) / FactorCambio

                        dr1("Debito") = Math.Round(temp, Redondeo)
                        dr1("Haber") = 0
                    Else
                        temp = (dar("IMPORTE") * dar("COTIZACION1")) / FactorCambio

                        dr1("Haber") = Math.Round(temp, Redondeo)
                        dr1("Debito") = 0
                    End If

                    ds.Tables("Detalle").Rows.Add(dr1)

                    aux2.Text = 0
                End While
            Catch ex As Exception
                ' A read error stops the loop, but the Detalle rows already added stay in ds and
                ' are returned.
                MsgBox(ex.ToString)
            Finally
                ' The reader and cnn are closed and handed to ser.Cerrar before the outer Finally
                ' closes cnn and cnn2 again.
                dar.Close() : cnn.Close() : cnn.Close() : ser.Cerrar(cnn)
            End Try
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cnn.Close() : cnn2.Close()
        End Try


        ' This returns the shared ds field itself, which the next call to either builder disposes
        ' and replaces.
        Return ds

    End Function

    ''' <summary>
    ''' Builds the per-supplier purchase summary for company codigo_de_busqueda between desde and
    ''' hasta, leaving out purchases with ACCION 1. Each supplier row is placed in the "menores"
    ''' bucket when BASEIMPONIBLE is below 500000 and in the "mayores" bucket otherwise. A
    ''' supplier's totals are written when the next supplier appears and once more after the loop.
    ''' </summary>
    Function InfCoaQUENOANDAENROBLES(Direccion As String, codigo_de_busqueda As Long, EmpDescripcion As String, desde As String, hasta As String) As DataSet

        Dim mes As String
        ' Month, MonthName and Year parse desde as a date in the current culture, so an unparsable
        ' desde throws here before any connection opens. The month name is in the culture's
        ' language, then upper-cased.
        mes = MonthName(Month(desde))
        Dim ano As Integer
        ano = Year(desde)
        mes = mes.ToUpper

        ds.Dispose()
        ds = New DataSet
        ds.ReadXml(Direccion)

        '-------------------------------------------------------------------------


        cnn = ser.Abrir
        sql = ""
        sql = ""
        ' GROUP BY C.CODPROVEEDOR returns one row per supplier. Each amount is multiplied by
        ' COTIZACION1 and rounded to 0 decimals per voucher before summing. The correlated
        ' subqueries total the ACCION 2 (importacion) and ACCION 0 (NACIONALES) bases and the
        ' MAGICIVA tax separately. The company code appears both concatenated and as @codempresa.
        sql = " select 0 AS M, MAX(C.CODCONCOMPRA) AS CODCONCOMPRAS , MAX(C.NUMCOMPROBANTE) AS NUMCOMPROBANTE, " & vbCrLf & _
              " MAX(C.CODPROVEEDOR) AS CODPROVEEDOR, MAX(P.NUMPROVEEDOR) AS NUMPROVEEDOR, MAX(P.RUC) AS RUC, " & vbCrLf & _
              " MAX(RTRIM(P.APELLIDO)+RTRIM(P.NOMBRE)) AS NOMPROVEEDOR, MAX(E.RUCCONTRIBUYENTE) AS RUCEMPRESA, " & vbCrLf & _
              " MAX(C.FECCOMPROBANTE) AS FECHACOMPROBANTE, SUM(ROUND(C.IMPORTEGRABADA*C.COTIZACION1,0)) AS TOTALGRAVADA," & vbCrLf & _
              " SUM(ROUND(C.IMPORTEEXENTA*C.COTIZACION1,0)) AS TOTALEXENTA, SUM(ROUND(C.IMPORTEBASEIMPO*C.COTIZACION1,0)) AS BASEIMPONIBLE," & vbCrLf & _
              " isnull((select sum(round(cc.importebaseimpo* cc.cotizacion1,0))  from concompras cc where cc.codproveedor = max(p.codproveedor) and cc.accion = 2 and cc.codempresa = @codempresa and cc.FECCOMPROBANTE BETWEEN CAST(@desde AS DATETIME) AND CAST(@hasta AS DATETIME) group by cc.codproveedor),0) as importacion," & vbCrLf & _
              " isnull((select sum(round(cc.importebaseimpo* cc.cotizacion1,0))  from concompras cc where cc.codproveedor = max(p.codproveedor) and cc.accion = 0 and cc.codempresa = @codempresa and cc.FECCOMPROBANTE BETWEEN CAST(@desde AS DATETIME) AND CAST(@hasta AS DATETIME) group by cc.codproveedor),0) as NACIONALES,   " & vbCrLf & _
              " isnull((select sum(round(i.impuesto* cc.cotizacion1,0))  from concompras cc, magiciva i where cc.codconcompra= i.codconcompra and cc.codproveedor = max(p.codproveedor) and cc.accion <> 1 and cc.codempresa = @codempresa and cc.feccomprobante BETWEEN CAST(@desde AS DATETIME) AND CAST(@hasta AS DATETIME) group by cc.codproveedor),0) as iva," & vbCrLf & _
              " MAX(C.COTIZACION1) AS COTIZACION1, MAX(C.COTIZACION2) AS COTIZACION2," & vbCrLf & _
              " MAX(C.CODMONEDA) AS CODMONEDA, MAX(C.ACCION) AS ACCION " & vbCrLf & _
              " FROM CONCOMPRAS C, PROVEEDOR P, Empresa E" & vbCrLf & _
              " WHERE P.CODPROVEEDOR = C.CODPROVEEDOR" & vbCrLf & _
              " AND C.CODEMPRESA = E.CODEMPRESA " & vbCrLf & _
              " AND FECCOMPROBANTE BETWEEN CAST(@desde AS DATETIME) AND CAST(@hasta AS DATETIME)" & vbCrLf & _
              " AND C.CODEMPRESA = " & CStr(codigo_de_busqueda) & " " & vbCrLf & _
              " AND C.ACCION <> 1 " & vbCrLf & _
              " GROUP BY C.CODPROVEEDOR " & vbCrLf & _
              " ORDER BY BASEIMPONIBLE DESC, NOMPROVEEDOR,CODPROVEEDOR, CODCONCOMPRAS"
        Try
            cmd = New SqlCommand(sql, cnn)
            cmd.CommandTimeout = 0
            ' The strings are cast to DATETIME inside SQL. A hasta without a time becomes the
            ' start of that day, so BETWEEN only reaches vouchers stamped at that instant on the
            ' last day.
            cmd.Parameters.AddWithValue("@desde", If(desde, ""))
            cmd.Parameters.AddWithValue("@hasta", If(hasta, ""))
            cmd.Parameters.AddWithValue("@codempresa", codigo_de_busqueda)
            dar = cmd.ExecuteReader()
            Try
                ' This counts the Detalle rows added by either bucket.
                Dim VARIABLE_GLOBAL_PARA_SUMAR_LOS_DETALLES As Long = 0
                Dim mayor500000 As String = ""
                Dim tot_importe_G10, tot_importeExenta_G10, tot_iva_G10, importe_G10, tot_totalLinea_G10, baseimponible As Decimal
                Dim tot_importe_G5, tot_importeExenta_G5, tot_iva_G5, importe_G5, tot_totalLinea_G5, totalAcumulado As Decimal

                tot_importe_G10 = 0
                tot_importeExenta_G10 = 0
                tot_iva_G10 = 0
                importe_G10 = 0
                tot_totalLinea_G10 = 0
                baseimponible = 0

                tot_importe_G5 = 0
                tot_importeExenta_G5 = 0
                tot_iva_G5 = 0
                importe_G5 = 0
                tot_totalLinea_G5 = 0
                totalAcumulado = 0
                Dim rucEmpr As String
                Dim datos As Integer
                Dim proveedor As Long
                Dim nombre, ruc As String
                proveedor = 0
                ' With one row per supplier, the change-of-supplier test is true on every row
                ' after the first, so each pass writes the previous supplier's totals before
                ' accumulating the current one.
                While dar.Read
                    rucEmpr = dar("RUCEMPRESA")
                    ' datos starts at 0, so the first row only records the supplier, name and RUC
                    ' without writing anything.
                    If datos = 0 Then
                        datos = 1
                        proveedor = dar("CODPROVEEDOR")
                        nombre = dar("NOMPROVEEDOR")
                        ruc = dar("RUC")
                    End If
                    If dar("CODPROVEEDOR") <> proveedor Then
                        'DE MAYOR Gs. 500.000
                        If (tot_importe_G10 + tot_iva_G10 + tot_importeExenta_G10 + tot_totalLinea_G10) > 0 Then
                            Dim drDe1 As DataRow = ds.Tables("Detalle").NewRow
                            drDe1("Numero5") = 0
                            drDe1("campo4") = nombre
                            drDe1("campo5") = ruc
                            drDe1("numero1") = tot_importe_G10

                            drDe1("Numero2") = tot_iva_G10
                            drDe1("Numero3") = tot_importeExenta_G10
                            drDe1("Numero6") = tot_totalLinea_G10
                            drDe1("Numero4") = (tot_importe_G10 + tot_importeExenta_G10 + tot_iva_G10 + tot_totalLinea_G10)
                            drDe1("campo6") = "TOTAL DE PROVEEDORES MAYORES A Gs.500.000."
                            ds.Tables("Detalle").Rows.Add(drDe1)
                            VARIABLE_GLOBAL_PARA_SUMAR_LOS_DETALLES = VARIABLE_GLOBAL_PARA_SUMAR_LOS_DETALLES + 1
                        End If
                        'DE MENOR Gs. 500.000
                        If (tot_importe_G5 + tot_iva_G5 + tot_importeExenta_G5 + tot_totalLinea_G5) > 0 Then
                            Dim drDe As DataRow = ds.Tables("Detalle").NewRow
                            drDe("Numero5") = 1

                            drDe("campo4") = nombre
                            drDe("campo5") = ruc
                            drDe("numero1") = tot_importe_G5

                            drDe("Numero2") = tot_iva_G5
                            drDe("Numero3") = tot_importeExenta_G5
                            drDe("Numero6") = tot_totalLinea_G5
                            drDe("Numero4") = (tot_importe_G5 + tot_importeExenta_G5 + tot_iva_G5 + tot_totalLinea_G5)
                            drDe("campo6") = "TOTAL DE PROVEEDORES MENORES A Gs.500.000."
                            ds.Tables("Detalle").Rows.Add(drDe)
                            VARIABLE_GLOBAL_PARA_SUMAR_LOS_DETALLES += 1
                        End If


                        ' The new supplier's identity is captured and every accumulator reset
                        ' before its amounts are added below.
                        proveedor = dar("CODPROVEEDOR")
                        nombre = dar("NOMPROVEEDOR")
                        ruc = dar("RUC")
                        tot_importe_G10 = 0
                        tot_importeExenta_G10 = 0
                        tot_iva_G10 = 0
                        importe_G10 = 0
                        tot_totalLinea_G10 = 0
                        baseimponible = 0

                        tot_importe_G5 = 0
                        tot_importeExenta_G5 = 0
                        tot_iva_G5 = 0
                        importe_G5 = 0
                        tot_totalLinea_G5 = 0
                        totalAcumulado = 0

                    End If
                    ' The bucket is chosen from this row's base. For example, 499999 goes to the
                    ' G5 "menores" totals and 500000 to the G10 "mayores" totals.
                    baseimponible = dar("baseimponible")

                    ' Import and national amounts are added only when positive, so a zero or
                    ' negative subtotal is skipped. Exempt amounts and IVA below are added
                    ' whatever their sign.
                    If dar("IMPORTACION") > 0 Then
                        If baseimponible < 500000 Then
                            tot_totalLinea_G5 += dar("importacion")
                        Else
                            tot_totalLinea_G10 += dar("importacion")
                        End If
                    End If

                    If dar("Nacionales") > 0 Then
                        If baseimponible < 500000 Then
                            tot_importe_G5 += dar("nacionales")
                        Else
                            tot_importe_G10 += dar("nacionales")
                        End If
                    End If


                    If baseimponible < 500000 Then
                        tot_importeExenta_G5 += dar("TOTALEXENTA")
                        tot_iva_G5 += dar("IVA")
                    Else
                        tot_importeExenta_G10 += dar("TOTALEXENTA")
                        tot_iva_G10 += dar("IVA")
                    End If

                End While
                ' datos = 1 means at least one row was read. The last supplier is never followed
                ' by a change, so its totals are written here with the same rules as inside the
                ' loop.
                If datos = 1 Then
                    'DE MAYOR Gs. 500.000
                    If (tot_importe_G10 + tot_iva_G10 + tot_importeExenta_G10 + tot_totalLinea_G10) > 0 Then
                        Dim drDe1 As DataRow = ds.Tables("Detalle").NewRow
                        drDe1("Numero5") = 0
                        drDe1("campo4") = nombre
                        drDe1("campo5") = ruc
                        drDe1("numero1") = tot_importe_G10

                        drDe1("Numero2") = tot_iva_G10
                        drDe1("Numero3") = tot_importeExenta_G10
                        drDe1("Numero6") = tot_totalLinea_G10
                        drDe1("Numero4") = (tot_importe_G10 + tot_importeExenta_G10 + tot_iva_G10 + tot_totalLinea_G10)
                        drDe1("campo6") = "TOTAL DE PROVEEDORES MAYORES A Gs.500.000."
                        ds.Tables("Detalle").Rows.Add(drDe1)
                        VARIABLE_GLOBAL_PARA_SUMAR_LOS_DETALLES = VARIABLE_GLOBAL_PARA_SUMAR_LOS_DETALLES + 1
                    End If
                    'DE MENOR Gs. 500.000
                    If (tot_importe_G5 + tot_iva_G5 + tot_importeExenta_G5 + tot_totalLinea_G5) > 0 Then
                        Dim drDe As DataRow = ds.Tables("Detalle").NewRow
                        drDe("Numero5") = 1

                        drDe("campo4") = nombre
                        drDe("campo5") = ruc
                        drDe("numero1") = tot_importe_G5

                        drDe("Numero2") = tot_iva_G5
                        drDe("Numero3") = tot_importeExenta_G5
                        drDe("Numero6") = tot_totalLinea_G5
                        drDe("Numero4") = (tot_importe_G5 + tot_importeExenta_G5 + tot_iva_G5 + tot_totalLinea_G5)
                        drDe("campo6") = "TOTAL DE PROVEEDORES MENORES A Gs.500.000."
                        ds.Tables("Detalle").Rows.Add(drDe)
                        VARIABLE_GLOBAL_PARA_SUMAR_LOS_DETALLES += 1
                    End If
                End If

                ' The header is added even when no row was read. Campo6 and Campo7 carry the
                ' upper-case month name and the year taken from desde.
                Dim dr As DataRow = ds.Tables("Cabecera").NewRow
                dr("Campo1") = EmpDescripcion
                dr("Campo2") = rucEmpr
                dr("Campo6") = mes
                dr("Campo7") = ano
                ds.Tables("Cabecera").Rows.Add(dr)

            Catch
            Finally
                ' Exceptions in either Try are caught with no message, so the caller gets ds with
                ' whatever rows were added before the failure.
                dar.Close() : cnn.Close() : ser.Cerrar(cnn)
            End Try
        Catch
        Finally
            cnn.Close()
        End Try


        ' This returns the shared ds, which the next builder call disposes and replaces.
        Return ds
    End Function


End Class
