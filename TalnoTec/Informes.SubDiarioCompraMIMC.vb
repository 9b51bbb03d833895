' Builds the purchase sub-journal report as a DataSet. The XML at Direccion supplies the Cabecera
' and Detalle tables. One header row is filled from the arguments plus the company's contributor
' name and RUC. Each account line and each IVA line of the selected purchases then becomes a
' Detalle row. Criterio chooses the main filter (purchase number, voucher date, recording date or
' provider), and optional cost-center and branch ranges narrow it. Amounts are converted by
' COTIZACION1 divided by FactorCambio, rounded to Redondeo decimals and placed in debit or credit
' by movement type. The work runs on class-level ds, cnn, ser, cmd, dar and sql rather than
' locals.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient

Partial Public Class Informes

    Function InfSubDiarioCompraMIMC(ByVal Direccion As String, ByVal EmpCodigo As Long,
                                ByVal EmpDescripcion As String, ByVal SucCodigo As Long,
                                ByVal SucDescripcion As String, ByVal Criterio As Short, ByVal Desde_Numero As Long,
                                ByVal Hasta_Numero As Long, ByVal Desde_Fecha_Grabacion As String,
                                ByVal Hasta_Fecha_Grabacion As String, ByVal Desde_Fecha_Comprobante As String,
                                ByVal Hasta_Fecha_Comprobante As String, ByVal Codigo_De_Proveedor As Long,
                                ByVal Nulo As Integer, ByVal Ordenar As Integer, ByVal Filtro_No_Generar As Integer,
                                ByVal Mostrar_Marca_No_Generar As Boolean, ByVal Desde_Centro_De_Costos As Long,
                                ByVal Hasta_Centro_De_Costos As Long, ByVal Desde_Sucursal As Long,
                                ByVal Hasta_Sucursal As Long, ByVal Tamano_Titulo As String, Optional ByVal FactorCambio As Integer = 0,
                                Optional ByVal MonInforme As Integer = 1,
                                Optional ByVal MonPrincipal As Integer = 0, Optional ByVal MonSecundaria As Integer = 0, Optional ByVal Redondeo As Integer = 0) As DataSet

        Dim Infpresupuesto As New SentLibroVentasMultiCuentas.LibroVentasMC
        Dim Funcion As New Funcion.Funcion
        Dim lineas As Long = 0
        Dim la_fila As DataRow
        Dim i As Long
        Dim Inicion As String
        Dim Datos As DataSet
        Dim Moneda_Fecha As Boolean
        Dim tmoneda As Integer
        Dim tmonto As Double
        Dim linea As New Decimal

        Try

            Datos = New DataSet
        Catch ex As Exception

        End Try
        ' Disposes the DataSet returned by the previous call, since ds is class-level and is
        ' replaced just below, so callers must not keep using an earlier result after calling this
        ' again.
        ds.Dispose()

        '        Carga el dataset
        ds = New DataSet
        ' The XML at Direccion must define Cabecera and Detalle with every column written below;
        ' if a table is missing, NewRow throws outside any Try and the error reaches the caller.
        ds.ReadXml(Direccion)
        Inicion = ""
        ' The connection is opened through the current ser before ser is replaced, so the later
        ' Cerrar calls go to the new instance.
        cnn = ser.Abrir
        ser = New BD.ABD
        ' Both aux controls take the same decimal count that Math.Round uses for the amounts
        ' below.
        aux1.TxtMonedaDecimales = Redondeo
        aux2.TxtMonedaDecimales = Redondeo

        ' Runs exactly once, producing a single header row.
        For i = 0 To 0
            la_fila = ds.Tables("Cabecera").NewRow
            la_fila("EmpCodigo") = EmpCodigo
            la_fila("EmpDescripcion") = EmpDescripcion
            ' Val returns 0 for an empty or non-numeric title size, so "" or "abc" becomes 14,
            ' while "18" stays 18.
            If Val(Tamano_Titulo) = 0 Then Tamano_Titulo = 14
            la_fila("Numero15") = Val(Tamano_Titulo)
            la_fila("SucCodigo") = SucCodigo
            la_fila("SucDescripcion") = SucDescripcion
            ' Criterio 4 shows the voucher date range in the header; any value outside 1 to 4
            ' leaves Criterio, Desde and Hasta unset.
            Select Case Criterio
                Case 1
                    la_fila("Criterio") = "Nro. de Compra"
                    la_fila("Desde") = Desde_Numero
                    la_fila("Hasta") = Hasta_Numero
                Case 2
                    la_fila("Criterio") = "Fecha de Compra"
                    la_fila("Desde") = Desde_Fecha_Comprobante
                    la_fila("Hasta") = Hasta_Fecha_Comprobante
                Case 3
                    la_fila("Criterio") = "Fecha de Grabación"
                    la_fila("Desde") = Desde_Fecha_Grabacion
                    la_fila("Hasta") = Hasta_Fecha_Grabacion
                Case 4
                    la_fila("Criterio") = "Por Proveedor"
                    la_fila("Desde") = Desde_Fecha_Comprobante
                    la_fila("Hasta") = Hasta_Fecha_Comprobante
            End Select

            sql = ""

            sql = " SELECT 							                                " & vbCrLf _
                  & " RTRIM(isnull(e.nomfantasia,        ''))       AS NOMFANTASIA,	        " & vbCrLf _
                  & " RTRIM(isnull(e.nomcontribuyente,   '')) 		AS NOMCONTRIBUYENTE,	" & vbCrLf _
                  & " RTRIM(isnull(e.ruccontribuyente,   '')) 		AS RUCCONTRIBUYENTE, 	" & vbCrLf _
                  & " RTRIM(isnull(e.nomrepresentante,   '')) 		AS NOMREPRESENTANTE, 	" & vbCrLf _
                  & " RTRIM(isnull(e.rucrepresentante,   ''))		AS RUCREPRESENTANTE, 	" & vbCrLf _
                  & " RTRIM(isnull(c.nomcontador,        '')) 		AS NOMCONTADOR,    	    " & vbCrLf _
                  & " RTRIM(isnull(c.ruccontador,        '')) 		AS RUCONTADOR,     	    " & vbCrLf _
                  & " RTRIM(isnull(c.formularionro,      '')) 		AS FORMULARIONRO,   	" & vbCrLf _
                  & " RTRIM(isnull(c.nroorden2,          ''))    	AS NROORDEN,		    " & vbCrLf _
                  & " RTRIM(isnull(c.inicio,		     ''))	    AS INICIO,		        " & vbCrLf _
                  & " RTRIM(isnull(c.fin,		         ''))       AS FIN   			    " & vbCrLf _
                  & " FROM empresa e, conparametro c                      			        " & vbCrLf _
                  & " WHERE e.codempresa =  c.codempresa               				        " & vbCrLf _
                  & " AND e.codempresa = " & EmpCodigo & "						            "
            Try

                cmd = New SqlCommand(sql, cnn)
                cmd.CommandTimeout = 0
                dar = cmd.ExecuteReader
                Try
                    ' Each row read overwrites the header's name and RUC, so the last row wins;
                    ' with no row, the EmpDescripcion argument stays. Query errors are swallowed
                    ' and the header row is still added.
                    Do While dar.Read()

                        la_fila("EmpDescripcion") = dar.Item("NOMCONTRIBUYENTE")
                        la_fila("RUC") = dar.Item("RUCCONTRIBUYENTE")

                    Loop
                    dar.Close()
                Catch ex As Exception
                End Try
            Catch ex As Exception
            End Try
            la_fila("Numero10") = 0
            la_fila("Numero11") = 0
            ds.Tables("Cabecera").Rows.Add(la_fila)
        Next i

        ' Keeps the divisor used for every amount non-zero, since 0 would make each conversion
        ' divide by zero.
        If FactorCambio = 0 Then FactorCambio = 1

        ' Each date bound gets a time of day so whole days are included: a date d becomes "d
        ' 00:00:00.000" for the start and "d 23:59:59.000" for the end.
        Select Case Criterio
            Case 1
                ' Criterio 1 combines the purchase number range with the voucher date range.
                Inicion = Inicion & "  AND CV.NUMCOMPRA BETWEEN " & Desde_Numero & " AND " & Hasta_Numero & " "
                Desde_Fecha_Comprobante = Desde_Fecha_Comprobante & " 00:00:00.000"
                Hasta_Fecha_Comprobante = Hasta_Fecha_Comprobante & " 23:59:59.000"
                Inicion = Inicion & " AND Cv.FECCOMPROBANTE BETWEEN @DesdeFechaComprobante AND @HastaFechaComprobante  "
                ' RangoFecha is a class-level string that receives the same filter with literal
                ' dates; it is appended to here, while Criterio 4 assigns it outright.
                RangoFecha = RangoFecha & " AND CV.FECCOMPROBANTE BETWEEN '" & Desde_Fecha_Comprobante & "' AND '" & Hasta_Fecha_Comprobante & "'  "
            Case 2
                Desde_Fecha_Comprobante = Desde_Fecha_Comprobante & " 00:00:00.000"
                Hasta_Fecha_Comprobante = Hasta_Fecha_Comprobante & " 23:59:59.000"
                Inicion = Inicion & " AND CV.FECCOMPROBANTE BETWEEN @DesdeFechaComprobante AND @HastaFechaComprobante  "
                RangoFecha = RangoFecha & " AND CV.FECCOMPROBANTE BETWEEN '" & Desde_Fecha_Comprobante & "' AND '" & Hasta_Fecha_Comprobante & "'  "
            Case 3
                Desde_Fecha_Grabacion = Desde_Fecha_Grabacion & " 00:00:00.000"
                Hasta_Fecha_Grabacion = Hasta_Fecha_Grabacion & " 23:59:59.000"
                Inicion = Inicion & "  and CV.FECGRA between @DesdeFechaGrabacion and @HastaFechaGrabacion "
                RangoFecha = RangoFecha & "  and CV.FECGRA between '" & Desde_Fecha_Grabacion & "' and '" & Hasta_Fecha_Grabacion & "' "

            Case 4
                ' Criterio 4 adds no time of day; both bounds and the stored voucher date are
                ' converted to DATETIME, the stored one with style 103, and the provider code is
                ' appended as a number.
                Inicion = Inicion & "  AND CONVERT(DATETIME, CV.FECCOMPROBANTE, 103) BETWEEN (CAST(@DesdeFechaComprobante AS DATETIME)) AND (cast(@HastaFechaComprobante AS DATETIME)) AND CV.CODPROVEEDOR =  " & Codigo_De_Proveedor & ""
                RangoFecha = " AND CONVERT(DATETIME, CV.FECCOMPROBANTE, 103) BETWEEN (CAST('" & Desde_Fecha_Comprobante & "' AS DATETIME)) AND (cast('" & Hasta_Fecha_Comprobante & "' AS DATETIME)) "

        End Select

        ' Neither value of Nulo changes the filter.
        Select Case Nulo 'Verifica si se van a imprimir todos los items o solos los activos
            Case 1
                ' Sin modificacion
            Case 2
                ' Sin modificación
        End Select

        ' Applied only when both bounds are non-zero: a range of 0 to 50 adds no cost-center
        ' filter at all.
        If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then 'Verifica el ingreso de codigo de centro de costos
            Inicion = Inicion & " AND CV.codcentro between " & Desde_Centro_De_Costos & " AND " & Hasta_Centro_De_Costos & ""
        End If

        ' As with cost centers, a zero on either side skips the branch filter.
        If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then 'Verifica el ingreso de codigo de Sucursal
            Inicion = Inicion & " AND CV.codsucursal between " & Desde_Sucursal & " AND " & Hasta_Sucursal & ""
        End If

        If FactorCambio = 0 Then FactorCambio = 1

        sql = ""
        ' The first branch gives one row per purchase detail line, with exempt plus net taxed as
        ' the amount; a NULL in either makes the sum NULL and ISNULL turns it into 0. The second
        ' gives one row per magiciva row, taking the account from that IVA code's cuentahaber, the
        ' tax as amount, movement type 0 and the largest detail comment. Column names come from
        ' the first SELECT, so DESPLANCUENTA reads for both. Inicion appears in both halves, so
        ' they share the filter and its parameters.
        sql = " select cv.numcompra,RTRIM((SELECT PLA.NUMPLANCUENTA FROM PLANCUENTAS PLA WHERE PLA.CODPLANCUENTA = CVD.codplancuenta )) AS NUMPLANCUENTA, " & vbNewLine _
              & " RTRIM((SELECT PLA.DESPLANCUENTA FROM PLANCUENTAS PLA WHERE PLA.CODPLANCUENTA = CVD.codplancuenta )) AS DESPLANCUENTA, " & vbNewLine _
              & " cvd.codplancuenta, isnull(cvd.importeexento +cvd.importenetogravado,0) as importe, " & vbNewLine _
              & " isnull(cvd.tipomovimiento,0)as tipomovi, isnull(CVD.comentario,'') as comentario, " & vbNewLine _
              & " cv.cotizacion1, cv.cotizacion2, " & vbNewLine _
              & " cv.codconcompra,cv.codmoneda, cv.codproveedor, cv.codcentro, cv.feccomprobante, cv.codsucursal " & vbNewLine _
              & " from concomprasdetalle cvd, concompras cv " & vbNewLine _
              & " where cvd.codconcompra = cv.codconcompra " & vbNewLine _
              & " AND CV.CODEMPRESA =     " & EmpCodigo & " " & vbNewLine _
              & " " & Inicion & " " & vbNewLine _
              & " union all " & vbNewLine _
              & " select cv.numcompra,RTRIM((SELECT PLA.NUMPLANCUENTA FROM PLANCUENTAS PLA, iva i WHERE PLA.CODPLANCUENTA = i.cuentahaber and i.codiva = mi.codiva)) AS NUMPLANCUENTA, " & vbNewLine _
              & " RTRIM((SELECT PLA.DESPLANCUENTA FROM PLANCUENTAS PLA, iva i WHERE PLA.CODPLANCUENTA = i.cuentahaber and i.codiva = mi.codiva)) AS NUMPLANCUENTA, " & vbNewLine _
              & " RTRIM((SELECT PLA.CODPLANCUENTA FROM PLANCUENTAS PLA, iva i WHERE PLA.CODPLANCUENTA = i.cuentahaber and i.codiva = mi.codiva)) AS CODPLANCUENTA, " & vbNewLine _
              & " ISNULL(mi.impuesto,0) AS IMPORTE, 0 as tipomovi,ISNULL((SELECT MAX(cd.comentario) as comen from concomprasdetalle cd where cd.codconcompra = cv.codconcompra group by cd.codconcompra ) ,'') as comentario,  " & vbNewLine _
              & " cv.cotizacion1,cv.cotizacion2, " & vbNewLine _
              & " cv.codconcompra, cv.codmoneda, cv.codproveedor,cv.codcentro, " & vbNewLine _
              & " cv.feccomprobante, cv.codsucursal " & vbNewLine _
              & " from concompras cv, magiciva mi " & vbNewLine _
              & " where mi.codconcompra = cv.codconcompra " & vbNewLine _
              & "  " & Inicion & " " & vbNewLine _
              & " AND CV.CODEMPRESA =  " & EmpCodigo & " "

        ' Sorts the whole union; any other Ordenar value leaves row order to the server.
        Select Case Ordenar
            Case 0
                sql = sql & " ORDER BY CV.FECCOMPROBANTE, CV.NUMCOMPRA, TIPOMOVI  "
            Case 1
                sql = sql & "  ORDER BY CV.NUMCOMPRA, CV.FECCOMPROBANTE ,TIPOMOVI  "

        End Select

        Try
            cmd = New SqlCommand(sql, cnn)
            ' A CommandTimeout of 0 makes the command wait without limit.
            cmd.CommandTimeout = 0
            ' Only the parameters named in Inicion for this criterion are added, and If(x, "")
            ' passes an empty string when a date is Nothing. Other Criterio values add none, since
            ' Inicion then holds no placeholders.
            Select Case Criterio
                Case 1, 2, 4
                    cmd.Parameters.AddWithValue("@DesdeFechaComprobante", If(Desde_Fecha_Comprobante, ""))
                    cmd.Parameters.AddWithValue("@HastaFechaComprobante", If(Hasta_Fecha_Comprobante, ""))
                Case 3
                    cmd.Parameters.AddWithValue("@DesdeFechaGrabacion", If(Desde_Fecha_Grabacion, ""))
                    cmd.Parameters.AddWithValue("@HastaFechaGrabacion", If(Hasta_Fecha_Grabacion, ""))
            End Select
            dar = cmd.ExecuteReader
            Try

                lineas = 0

                While dar.Read()
                    ' Linea numbers rows across the whole report, starting at 1, not per purchase.
                    lineas = lineas + 1
                    la_fila = ds.Tables("Detalle").NewRow
                    la_fila("Fecha") = dar.Item("FECCOMPROBANTE")
                    la_fila("NroAsiento") = dar.Item("NUMCOMPRA")
                    la_fila("Linea") = lineas
                    la_fila("Codigo") = dar.Item("NUMPLANCUENTA")
                    la_fila("Descripcion") = dar.Item("DESPLANCUENTA")
                    la_fila("DetalleAsiento") = dar.Item("COMENTARIO")

                    ' CInt rounds COTIZACION2 to a whole number and throws on NULL; the inner
                    ' Catch then shows the error and reading stops, keeping rows already added.
                    tempCODMONEDA = CInt(dar.Item("CODMONEDA"))
                    tempCotizacion2 = CInt(dar.Item("COTIZACION2"))

                    ' Movement type 0, which every IVA row has, goes to debit and anything else to
                    ' credit. Example: IMPORTE 100, COTIZACION1 7000, FactorCambio 1000 and
                    ' Redondeo 0 give 100 * 7000 / 1000 = 700. Math.Round rounds halves to even,
                    ' so 2.5 becomes 2.
                    If dar.Item("TIPOMOVI") = 0 Then
                        tmonto = (dar.Item("IMPORTE") * dar.Item("COTIZACION1") / FactorCambio)
                        la_fila("Debito") = Math.Round(tmonto, Redondeo)
                        la_fila("Haber") = 0
                    Else
                        tmonto = (dar.Item("IMPORTE") * dar.Item("COTIZACION1") / FactorCambio)
                        la_fila("Haber") = Math.Round(tmonto, Redondeo)
                        la_fila("Debito") = 0
                    End If

                    ds.Tables("Detalle").Rows.Add(la_fila)
                    aux2.Text = 0

                End While
            Catch ex As Exception
                ' Errors are shown to the user and not rethrown, so ds is returned with whatever
                ' rows were added.
                MsgBox(ex.ToString)
            Finally

                ' The reader closes before its connection; closing a SqlConnection that is already
                ' closed raises no error.
                dar.Close()

                cnn.Close()
                cnn.Close()

                ser.Cerrar(cnn)
            End Try
        Catch ex As Exception

            ' Catches failures in building or executing the main query, before any Detalle row
            ' exists; the header row is still returned.
            MsgBox(ex.ToString)
        Finally
            ser.Cerrar(cnn)
        End Try

        ' Returns the class-level DataSet itself, which the next call disposes.
        Return ds

    End Function
End Class
