' Fills report DataSets for a purchase ledger control listing and a communication form, and
' computes an account balance from journal entries. The two report builders reload the shared
' field ds from an XML file at Direccion, add rows to its Cabecera and Detalle tables, and return
' it, so each call replaces the DataSet the previous call returned. InfLibroCompraControl and
' FormularioDeComunicacion open the class connection cnn through BD.ABD and build SQL by
' concatenating filter values. The first closes what it opened; the second hands back an open
' reader. Saldo runs on the separate connection cnnPer, which it keeps across calls, and returns a
' six-element Decimal array holding balance, debits, credits and side.
Imports System.Data.SqlClient
Imports System.Windows.Forms

Partial Public Class Informes



    ''' <summary>
    ''' Builds the purchase ledger control report. Each purchase of company EmpCodigo that passes
    ''' the filters becomes one Detalle row, and one Cabecera row describes the filters used. A
    ''' range filter is applied only when both of its bounds are non-empty or non-zero, so giving
    ''' one bound alone leaves that range unfiltered.
    ''' </summary>
    Public Function InfLibroCompraControl(ByVal Direccion As String, ByVal EmpCodigo As Int64, ByVal EmpDescripcion As String, ByVal SucCodigo As Int64, ByVal SucDescripcion As String, ByVal Desde_Fecha_Comprobante As String, ByVal Hasta_Fecha_Comprobante As String, ByVal Desde_Numero_Comprobante As Int64, ByVal Hasta_Numero_Comprobante As Int64, ByVal Desde_Numero_Compra As Int64, ByVal Hasta_Numero_Compra As Int64, ByVal Desde_Fecha_Grabacion As String, ByVal Hasta_Fecha_Grabacion As String, ByVal Nulo As Int32, ByVal NumeroDePagina As Boolean, ByVal Filtro_No_Generar As Int32, ByVal Mostrar_Marca_No_Generar As Boolean, ByVal Desde_Centro_De_Costos As Int64, ByVal Hasta_Centro_De_Costos As Int64, ByVal Desde_Sucursal As Int64, ByVal Hasta_Sucursal As Int64, ByVal Tamano_Titulo As String, Optional ByVal FactorCambio As Int32 = 0, Optional ByVal MonInforme As Int32 = 1, Optional ByVal MonPrincipal As Int32 = 0, Optional ByVal MonSecundaria As Int32 = 0) As DataSet

        ' ds is the class field that is also returned by InfFormularioDeComunicacion, so the
        ' DataSet handed to the previous caller is disposed here.
        ds.Dispose()

        ds = New DataSet()
        ' The XML file at Direccion supplies the Cabecera and Detalle tables and the Campo/Numero
        ' columns that the rows below are written into.
        ds.ReadXml(Direccion)
        ser = New BD.ABD
        cnn = ser.Abrir()

        ' Any error from here on is passed on to the caller. The reader and the connection are
        ' closed either way.
        Try

            ' RangoFecha is a class field used in two places in the query: the outer WHERE and the
            ' subquery that averages COTIZACION2 into COTIZACION3. The average therefore covers
            ' the company's purchases in the same date ranges. The dates are embedded as text with
            ' quotes doubled and cast by SQL Server, so the formats it accepts depend on the
            ' server's date settings.
            Me.RangoFecha = ""
            If Desde_Fecha_Comprobante <> "" And Hasta_Fecha_Comprobante <> "" Then
                Me.RangoFecha = Me.RangoFecha & "AND CONVERT(datetime, COM.FECCOMPROBANTE, 103) BETWEEN (cast('" & Replace(Desde_Fecha_Comprobante, "'", "''") & "' AS DATETIME)) AND (cast('" & Replace(Hasta_Fecha_Comprobante, "'", "''") & "' AS DATETIME)) "
            End If
            If Desde_Fecha_Grabacion <> "" And Hasta_Fecha_Grabacion <> "" Then
                Me.RangoFecha = Me.RangoFecha & "AND CONVERT(DATETIME, COM.FECGRA, 103) BETWEEN (CAST('" & Replace(Desde_Fecha_Grabacion, "'", "''") & "' AS DATETIME)) AND (CAST('" & Replace(Hasta_Fecha_Grabacion, "'", "''") & "' AS DATETIME)) "
            End If

            sql = ""
            ' The *INF columns are the amounts multiplied by COTIZACION1 and turned into text by
            ' STR, right-aligned in 15 characters with 3 decimals, except EXENTASINF, which uses 0
            ' decimals. DEBITO and CREDITO are the account numbers of CUENTAD and CUENTAH, and NRO
            ' is the journal entry number; each is 0 when not found. COTIZACION3 is filtered by
            ' company and RangoFecha only, not by the conditions appended below.
            sql = " DECLARE @EMPRE AS NUMERIC(9) " & vbCrLf & _
            " SET @EMPRE = " & EmpCodigo & " " & vbCrLf & _
            "  SELECT COM.NUMCOMPROBANTE, COM.CODCOMPROBANTE, RTRIM(COMPRO.DESCOMPROBANTE) AS DESCOMPROBANTE, " & vbCrLf & _
            " ISNULL (COM.COTIZACION1,0) AS COTIZACION1,ISNULL (COM.COTIZACION2,0) AS COTIZACION2, ISNULL (COM.CODMONEDA,0) AS CODMONEDA,  " & vbCrLf & _
            " CONVERT(char(10), COM.FECCOMPROBANTE, 103) AS FECCOMPROBANTE, COM.CODCONCOMPRA, COM.NUMCOMPRA,  " & vbCrLf & _
            " (RTRIM(PRO.APELLIDO) + ' ' + RTRIM(PRO.NOMBRE)) AS PROVEEDOR, PRO.RUC, " & vbCrLf & _
            " COM.IMPORTEBASEIMPO AS GRAVADAS, COM.IMPORTEIVA AS IMPUESTOS, COM.IMPORTEEXENTA AS EXENTAS, " & vbCrLf & _
            " (COM.IMPORTEBASEIMPO + COM.IMPORTEIVA + COM.IMPORTEEXENTA) AS TOTAL," & vbCrLf & _
            " ISNULL((SELECT PLA.NUMPLANCUENTA FROM PLANCUENTAS PLA WHERE PLA.CODPLANCUENTA = COM.CUENTAD AND PLA.CODEMPRESA = @EMPRE),0) AS DEBITO, " & vbCrLf & _
            " ISNULL((SELECT PLA.NUMPLANCUENTA FROM PLANCUENTAS PLA WHERE PLA.CODPLANCUENTA = COM.CUENTAH AND PLA.CODEMPRESA = @EMPRE),0) AS CREDITO, " & vbCrLf & _
            " ISNULL((SELECT A.NUMASIENTO FROM ASIENTOS A WHERE A.CODEMPRESA = " & EmpCodigo & " AND A.CODASIENTO = COM.CODASIENTO)              ,0) AS NRO, COM.ACCION, " & vbCrLf & _
            " ISNULL (STR ((COM.IMPORTEBASEIMPO * COM.COTIZACION1),15,3),0) AS GRAVADASINF,ISNULL (STR ((COM.IMPORTEIVA * COM.COTIZACION1),15,3),0) AS IMPUESTOSINF, " & vbCrLf & _
            " ISNULL (STR (((COM.IMPORTEBASEIMPO + COM.IMPORTEIVA + COM.IMPORTEEXENTA)* (COM.COTIZACION1)),15,3),0) AS TOTALINF, " & vbCrLf & _
            " ISNULL (STR ((COM.IMPORTEEXENTA * COM.COTIZACION1),15,0),0)  AS EXENTASINF," & vbCrLf & _
            " ISNULL ((select AVG (com.cotizacion2) " & vbCrLf & _
            "  FROM CONCOMPRAS COM, PROVEEDOR PRO  " & vbCrLf & _
            "  WHERE COM.CODEMPRESA = @EMPRE And PRO.CODPROVEEDOR = COM.CODPROVEEDOR " & vbCrLf & _
            "  " & Me.RangoFecha & "  ),0) AS COTIZACION3 " & vbCrLf & _
            "  FROM CONCOMPRAS COM, PROVEEDOR PRO, TIPOCOMPROBANTE COMPRO" & vbTab & vbCrLf & _
            "  WHERE COM.CODEMPRESA = @EMPRE AND PRO.CODPROVEEDOR = COM.CODPROVEEDOR" & vbTab & vbCrLf & _
            "  AND COM.CODCOMPROBANTE = COMPRO.CODCOMPROBANTE" & vbTab

            ' Nulo 1 keeps only purchases that have a journal entry and 2 only those without one;
            ' any other value adds no condition.
            Select Case Nulo
                Case 1
                    sql = sql & " AND COM.CODASIENTO IS NOT NULL "

                Case 2
                    sql = sql & " AND COM.CODASIENTO IS NULL "
            End Select

            ' Filtro_No_Generar 1, or any value other than 2 and 3, adds nothing. 2 keeps ACCION 1
            ' or 2, the same values later marked with '*', and 3 keeps ACCION 0.
            Select Case Filtro_No_Generar
                Case 1
                Case 2
                    sql = sql & " AND (COM.ACCION = 1 OR COM.ACCION = 2 )"
                Case 3
                    sql = sql & " AND COM.ACCION = 0 "

            End Select

            ' Zero means unset for each numeric range. With either bound zero, the whole condition
            ' is skipped.
            If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then

                sql = sql & " AND COM.codcentro between " & Desde_Centro_De_Costos & " AND " & Hasta_Centro_De_Costos & ""
            End If

            If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then

                sql = sql & " AND COM.codsucursal between " & Desde_Sucursal & " AND " & Hasta_Sucursal & ""
            End If

            If Desde_Numero_Comprobante <> 0 And Hasta_Numero_Comprobante <> 0 Then
                sql = sql & " AND COM.NUMCOMPROBANTE BETWEEN " & Desde_Numero_Comprobante & "  AND " & Hasta_Numero_Comprobante & ""
            End If

            If Desde_Numero_Compra <> 0 And Hasta_Numero_Compra <> 0 Then
                sql = sql & " AND COM.NUMCOMPRA      BETWEEN " & Desde_Numero_Compra & " AND " & Hasta_Numero_Compra & "   "
            End If

            ' The date conditions are appended last, after the numeric ranges. Rows are then
            ' sorted by date, voucher type and voucher number.
            sql = sql & Me.RangoFecha & " ORDER BY COM.FECCOMPROBANTE, COM.CODCOMPROBANTE,  COM.NUMCOMPROBANTE  "

            cmd = New SqlCommand(sql, cnn)
            ' A timeout of 0 lets the query run without a time limit.
            cmd.CommandTimeout = 0
            dar = cmd.ExecuteReader()
            Dim Au As DateTime
            ' The purchase's rate keeps its decimals here; the class field of the same name is an Integer.
            Dim tempCotizacion2 As Decimal
            Dim dr As DataRow

            While dar.Read()
                dr = ds.Tables("Detalle").NewRow()

                ' FECCOMPROBANTE arrives as dd/mm/yyyy text (style 103). Assigning it to a
                ' DateTime uses VB's string-to-date conversion under the current culture. Numero10
                ' and Campo10 then take the month number and the month name from that date.
                Au = dar.Item("FECCOMPROBANTE")
                dr("Numero10") = Format(Au, "MM")
                dr("Campo10") = Format(Au, "MMMM")
                dr("Numero11") = dar.Item("CODCOMPROBANTE")
                dr("Campo11") = dar.Item("DESCOMPROBANTE")
                dr("Campo1") = dar.Item("NUMCOMPROBANTE")
                dr("Campo2") = dar.Item("FECCOMPROBANTE")
                dr("Campo3") = dar.Item("PROVEEDOR")
                dr("Campo4") = dar.Item("RUC")
                dr("Campo5") = dar.Item("NUMCOMPRA")
                dr("Campo9") = EmpDescripcion
                dr("Numero4") = dar.Item("DEBITO")
                dr("Numero5") = dar.Item("CREDITO")
                dr("Numero6") = dar.Item("NRO")

                ' Numero1 to Numero3 receive the taxed, tax and exempt amounts. A purchase already
                ' in MonInforme keeps its raw amounts. Otherwise the *INF text, which is the
                ' amount times COTIZACION1, is passed through aux.TextoSQL and divided by
                ' FactorCambio when that is non-zero. Example: taxed 100 at COTIZACION1 7000 gives
                ' GRAVADASINF 700000.000, and with FactorCambio 7000 Numero1 becomes 100.
                If FactorCambio <> 0 Then
                    If MonInforme = dar.Item("CODMONEDA") Then
                        dr("Numero1") = dar.Item("GRAVADAS")
                        dr("Numero2") = dar.Item("IMPUESTOS")
                        dr("Numero3") = dar.Item("EXENTAS")
                    Else
                        ' aux is a class field reused for each amount; its Text is reset before
                        ' the three values are read into it one by one.
                        aux.Text = 0
                        aux.Text = dar.Item("GRAVADASINF")
                        aux.TextoSQL(aux.Text)
                        dr("Numero1") = aux.Text / FactorCambio
                        aux.Text = dar.Item("IMPUESTOSINF")
                        aux.TextoSQL(aux.Text)
                        dr("Numero2") = aux.Text / FactorCambio
                        aux.Text = dar.Item("EXENTASINF")
                        aux.TextoSQL(aux.Text)
                        dr("Numero3") = aux.Text / FactorCambio
                    End If
                Else
                    ' COTIZACION2 keeps the decimals of the stored rate. When it is zero, the average rate
                    ' COTIZACION3 takes its place for the divisions below.
                    tempCotizacion2 = dar.Item("COTIZACION2")
                    If tempCotizacion2 = 0 Then
                        tempCotizacion2 = dar.Item("cotizacion3")
                    End If
                    If MonInforme = dar.Item("CODMONEDA") Then
                        dr("Numero1") = dar.Item("GRAVADAS")
                        dr("Numero2") = dar.Item("IMPUESTOS")
                        dr("Numero3") = dar.Item("EXENTAS")
                    Else
                        ' For a purchase in MonSecundaria, the converted amount is stored as it
                        ' is, with no division.
                        If MonSecundaria = dar.Item("CODMONEDA") Then
                            aux.Text = 0
                            aux.Text = dar.Item("GRAVADASINF")
                            aux.TextoSQL(aux.Text)
                            dr("Numero1") = aux.Text
                            aux.Text = dar.Item("IMPUESTOSINF")
                            aux.TextoSQL(aux.Text)
                            dr("Numero2") = aux.Text
                            aux.Text = dar.Item("EXENTASINF")
                            aux.TextoSQL(aux.Text)
                            dr("Numero3") = aux.Text
                        Else
                            ' Any other currency is divided by the purchase's own rate. Example:
                            ' taxed 100 with COTIZACION1 7000 and COTIZACION2 7000 gives 700000 /
                            ' 7000 = 100.
                            aux.Text = 0
                            aux.Text = dar.Item("GRAVADASINF")
                            aux.TextoSQL(aux.Text)
                            dr("Numero1") = aux.Text / tempCotizacion2
                            aux.Text = dar.Item("IMPUESTOSINF")
                            aux.TextoSQL(aux.Text)
                            dr("Numero2") = aux.Text / tempCotizacion2
                            aux.Text = dar.Item("EXENTASINF")
                            aux.TextoSQL(aux.Text)
                            dr("Numero3") = aux.Text / tempCotizacion2
                        End If
                    End If
                End If

                ' The '*' mark goes only on rows with ACCION 1 or 2, and only when
                ' Mostrar_Marca_No_Generar is set; on other rows Campo15 is left unset.
                If Val(dar.Item("ACCION")) = 1 Or Val(dar.Item("ACCION")) = 2 Then
                    If Mostrar_Marca_No_Generar = True Then
                        dr("Campo15") = "*"
                    End If
                End If
                ds.Tables("Detalle").Rows.Add(dr)

            End While
            'SECCION DE CABECERA
            dr = ds.Tables("Cabecera").NewRow()
            ' Header texts are written only for ranges that were applied to the query, using the
            ' same both-bounds test.
            If Desde_Fecha_Comprobante <> "" And Hasta_Fecha_Comprobante <> "" Then
                dr("Campo1") = "Desde Fecha " & Desde_Fecha_Comprobante
                dr("Campo2") = "Hasta Fecha " & Hasta_Fecha_Comprobante
            End If

            If Desde_Numero_Comprobante <> 0 And Hasta_Numero_Comprobante <> 0 Then
                dr("Campo3") = "Desde Nº Comprobante " & Desde_Numero_Comprobante
                dr("Campo4") = "Hasta Nº Comprobante " & Hasta_Numero_Comprobante
            End If

            If Desde_Numero_Compra <> 0 And Hasta_Numero_Compra <> 0 Then
                dr("Campo5") = "Desde Nº Compra " & Desde_Numero_Compra
                dr("Campo6") = "Hasta Nº Compra " & Hasta_Numero_Compra
            End If

            If Desde_Fecha_Grabacion <> "" And Hasta_Fecha_Grabacion <> "" Then
                dr("Campo7") = "Desde Fecha de Grabación " & Desde_Fecha_Grabacion
                dr("Campo8") = "Hasta Fecha de Grabación " & Hasta_Fecha_Grabacion
            End If

            ' Numero10 is set to 1 only when page numbers are turned off; otherwise it stays
            ' unset.
            If NumeroDePagina = False Then
                dr("Numero10") = 1
            End If
            ' Val returns 0 for empty or non-numeric text, so any such title size becomes 14. A
            ' value like '16pt' gives 16, because Val reads the leading digits.
            If Val(Tamano_Titulo) = 0 Then
                Tamano_Titulo = 14
            End If
            dr("Numero15") = Val(Tamano_Titulo)

            ds.Tables("Cabecera").Rows.Add(dr)
        Finally
            If dar IsNot Nothing Then dar.Close()
            If cnn IsNot Nothing Then cnn.Close()
        End Try
        ' By this point the Finally block has closed the reader and the connection. The DataSet
        ' itself stays referenced by field ds.
        Return ds
    End Function

    ''' <summary>
    ''' Returns an open reader over the company's name, RUC, address, zone, city, department, phone,
    ''' e-mail, parameter accounts and form data for Codigo_De_Empresa. The join passes through
    ''' sucursal, so there is one row for each branch that has a zone, city and department, times
    ''' each CONPARAMETRO row for the company. A company with no branches gives no rows.
    ''' </summary>
    Public Function FormularioDeComunicacion(ByVal Codigo_De_Empresa As Int64) As SqlDataReader
        ser = New BD.ABD
        cnn = ser.Abrir()

        sql = ""
        sql = " select rtrim(e.nomcontribuyente) as nomcontribuyente, rtrim(e.ruccontribuyente) as ruccontribuyente, " & _
        "ISNULL(CUENTARESULTADO, 0) AS CUENTARESULTADO,ISNULL(CUENTAREVALUO, 0) AS CUENTAREVALUO, ISNULL(CUENTAVENTA, 0) AS CUENTAVENTA, ISNULL(CUENTADEPRECIACION, 0) AS CUENTADEPRECIACION, " & vbCrLf & _
        " rtrim(e.direccion) as direccion, rtrim(z.DESZONA) as DESZONA, RTRIM(C.DESCIUDAD) AS DESCIUDAD,  " & vbCrLf & _
        " rtrim(d.desdepartamento) as desdepartamento, rtrim(e.telefono) as telefono, rtrim(e.email) as email, RTRIM(P.FORMULARIONRO) AS FORMULARIONRO, RTRIM(P.NROORDEN2) AS NROORDEN2,  " & vbCrLf & _
        " RTRIM(P.NOMCONTADOR) AS NOMCONTADOR, RTRIM(P.RUCCONTADOR) AS RUCCONTADOR  " & vbCrLf & _
        " from empresa e, zona z, sucursal s, departamento d, ciudad c, CONPARAMETRO P  " & vbCrLf & _
        " where s.codempresa = e.codempresa and s.codzona = z.codzona AND Z.CODCIUDAD = C.CODCIUDAD " & vbCrLf & _
        " AND C.CODDEPARTAMENTO = D.CODDEPARTAMENTO AND P.CODEMPRESA = E.CODEMPRESA AND E.CODEMPRESA = " & Codigo_De_Empresa & "  "

        Try
            cmd = New SqlCommand(sql, cnn)
            ' The timeout is in seconds, and 99999999 seconds is more than three years.
            cmd.CommandTimeout = 99999999
            ' The reader is returned still open, and the connection cnn is left open too. The
            ' empty Finally block closes nothing, so both stay with the caller.
            dr = cmd.ExecuteReader
            Return dr

        Finally

        End Try

    End Function


    ''' <summary>
    ''' Copies the given values unchanged into one Cabecera row (15 Campo columns) and one Detalle
    ''' row (14 Campo and 14 Numero columns) of a DataSet reloaded from the XML file at Direccion.
    ''' No database access takes place.
    ''' </summary>
    Public Function InfFormularioDeComunicacion(ByVal Direccion As String, ByVal EmpCodigo As Int64, ByVal EmpDescripcion As String, _
    ByVal SucCodigo As Int64, ByVal SucDescripcion As String, ByVal CCampo1 As String, ByVal CCampo2 As String, ByVal CCampo3 As String, _
    ByVal CCampo4 As String, ByVal CCampo5 As String, ByVal CCampo6 As String, ByVal CCampo7 As String, ByVal CCampo8 As String, _
    ByVal CCampo9 As String, ByVal CCampo10 As String, ByVal CCampo11 As String, ByVal CCampo12 As String, ByVal CCampo13 As String, _
    ByVal CCampo14 As String, ByVal CCampo15 As String, _
    ByVal DCampo1 As String, ByVal DCampo2 As String, ByVal DCampo3 As String, _
    ByVal DCampo4 As String, ByVal DCampo5 As String, ByVal DCampo6 As String, ByVal DCampo7 As String, ByVal DCampo8 As String, _
    ByVal DCampo9 As String, ByVal DCampo10 As String, ByVal DCampo11 As String, ByVal DCampo12 As String, ByVal DCampo13 As String, _
    ByVal DCampo14 As String, _
    ByVal DNumero1 As Int64, ByVal DNumero2 As Int64, ByVal DNumero3 As Int64, ByVal DNumero4 As Int64, _
    ByVal DNumero5 As Int64, ByVal DNumero6 As Int64, ByVal DNumero7 As Int64, ByVal DNumero8 As Int64, _
    ByVal DNumero9 As Int64, ByVal DNumero10 As Int64, ByVal DNumero11 As Int64, ByVal DNumero12 As Int64, _
    ByVal DNumero13 As Int64, ByVal DNumero14 As Int64) As DataSet

        Dim dr As DataRow

        ' As in InfLibroCompraControl, this replaces the shared field ds and disposes the DataSet
        ' returned by the previous call.
        ds.Dispose()

        ds = New DataSet()
        ds.ReadXml(Direccion)
        'SECCION DE CABECERA
        dr = ds.Tables("Cabecera").NewRow()

        dr("Campo1") = CCampo1
        dr("Campo2") = CCampo2
        dr("Campo3") = CCampo3
        dr("Campo4") = CCampo4
        dr("Campo5") = CCampo5
        dr("Campo6") = CCampo6
        dr("Campo7") = CCampo7
        dr("Campo8") = CCampo8
        dr("Campo9") = CCampo9
        dr("Campo10") = CCampo10
        dr("Campo11") = CCampo11
        dr("Campo12") = CCampo12
        dr("Campo13") = CCampo13
        dr("Campo14") = CCampo14
        dr("Campo15") = CCampo15
        ds.Tables("Cabecera").Rows.Add(dr)
        'SECCION DE DETALLE
        dr = ds.Tables("Detalle").NewRow()
        dr("Campo1") = DCampo1
        dr("Campo2") = DCampo2
        dr("Campo3") = DCampo3
        dr("Campo4") = DCampo4
        dr("Campo5") = DCampo5
        dr("Campo6") = DCampo6
        dr("Campo7") = DCampo7
        dr("Campo8") = DCampo8
        dr("Campo9") = DCampo9
        dr("Campo10") = DCampo10
        dr("Campo11") = DCampo11
        dr("Campo12") = DCampo12
        dr("Campo13") = DCampo13
        dr("Campo14") = DCampo14
        dr("Numero1") = DNumero1
        dr("Numero2") = DNumero2
        dr("Numero3") = DNumero3
        dr("Numero4") = DNumero4
        dr("Numero5") = DNumero5
        dr("Numero6") = DNumero6
        dr("Numero7") = DNumero7
        dr("Numero8") = DNumero8
        dr("Numero9") = DNumero9
        dr("Numero10") = DNumero10
        dr("Numero11") = DNumero11
        dr("Numero12") = DNumero12
        dr("Numero13") = DNumero13
        dr("Numero14") = DNumero14

        ds.Tables("Detalle").Rows.Add(dr)

        Return ds

    End Function
    ''' <summary>
    ''' Sums the converted debits and credits of every journal line posted between Desde and Hasta
    ''' to account Cuenta and the accounts under it, then works out which side the balance sits on.
    ''' In the result, Saldos(1) is the balance, (2) the debits, (3) the credits, and (4) is 1 for a
    ''' debit-side group or 2 for a credit-side group. The array has six elements, numbered 0 to 5.
    ''' </summary>
    Public Function Saldo(ByVal Cuenta As String, ByVal EmpCodigo As Int64, ByVal SucCodigo As Int64, ByVal Desde As String, ByVal Hasta As String, ByVal Activo As String, ByVal Pasivo As String, ByVal Patrimonio As String, ByVal Ingresos As String, ByVal Egresos As String, ByVal Resultados As String, ByVal Futuro1 As String, ByVal Futuro2 As String, ByVal Desde_Centro_De_Costos As Int64, ByVal Hasta_Centro_De_Costos As Int64, ByVal Desde_Sucursal As Int64, ByVal Hasta_Sucursal As Int64, Optional ByVal FC As Int32 = 0, Optional ByVal Redondeo As Integer = 0) As Decimal()
        Dim dr_Registro As SqlDataReader
        Dim Codigo_A_Buscar As Int64
        Dim Numero_Credito As String
        Dim Descripcion As String
        Dim Debe As Decimal, Haber As Decimal
        Dim Lugar As Integer
        Dim Saldos(5) As Decimal
        Dim Ubicacion_Del_Saldo As Int32 = 0
        Try
            ' cnnPer is kept across calls, and a new connection is opened only when its Database
            ' is empty. Any exception raised by this check or by the opening is caught and
            ' ignored, so the query below runs on whatever cnnPer then holds.
            If cnnPer.Database = "" Then
                cnnPer = New SqlConnection
                ser = New BD.ABD
                cnnPer = ser.Abrir()
            End If
        Catch ex As Exception

        End Try
        Try
            sql = ""
            ' The dates and the account prefix are passed as parameters and cast inside the batch,
            ' while the company code is concatenated. Only entries with eliminado = 0 and
            ' marcacierre = 0 count, and each line is converted by multiplying it by its entry's
            ' cotizacion1.
            sql = " DECLARE @Desde datetime, @Hasta datetime, @Cuenta char(30), @Empre  numeric(9)" & vbTab & vbTab & vbTab & vbTab & vbTab & "                        " & vbCrLf & _
                  " set @Empre " & vbTab & vbTab & "= " & EmpCodigo & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "                                                    " & vbCrLf & _
                  " set @Desde" & vbTab & vbTab & "= cast(@pDesde AS DATETIME)" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "                                                            " & vbCrLf & _
                  " set @Hasta" & vbTab & vbTab & "= cast(@pHasta AS DATETIME)" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "                                                                " & vbCrLf & _
                  " set @Cuenta       = @pCuenta" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "                                                    " & vbCrLf & _
                  " select d.codplancuenta, rtrim(p.desplancuenta) as DesPlanCuenta, p.numplancuenta, (d.Imported * a.cotizacion1) as Debe, (a.cotizacion1 * d.ImporteH) as Haber" & vbTab & "    " & vbCrLf & _
                  " from detasiento d, asientos a, plancuentas p" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "                                                " & vbCrLf & _
                  " where d.codasiento = a.codasiento and d.codplancuenta =  p.codplancuenta" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "                                " & vbCrLf & _
                  " AND a.eliminado = 0 AND a.marcacierre = 0 AND a.codempresa = @empre" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "                            " & vbCrLf & _
                  " and (CONVERT(datetime, a.fechaasiento, 103) BETWEEN" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "                                                " & vbCrLf & _
                  " (cast(@Desde AS DATETIME)) AND (cast(@Hasta AS DATETIME)))" & vbTab & " "

            ' As in the purchase report, a range applies only when both of its bounds are
            ' non-zero.
            If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then

                sql = sql & " AND a.codcentro between " & Desde_Centro_De_Costos & " AND " & Hasta_Centro_De_Costos & ""
            End If

            If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then

                sql = sql & " AND a.codsucursal between " & Desde_Sucursal & " AND " & Hasta_Sucursal & ""
            End If

            ' Accounts are matched by prefix on their number right-padded with zeros to 13 digits.
            ' A 1-digit number gets 12 zeros, 3 digits get 10, 5 get 8, 7 get 6 and 10 get 3. Any
            ' other length gives NULL, which never matches. Example: Cuenta '101' matches account
            ' 10101, padded to 1010100000000, and every account whose padded number starts with
            ' 101.
            sql = sql + " AND d.codplancuenta  in ( " & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "                                                        " & vbCrLf & _
                        "  select c.codplancuenta from plancuentas c where c.codempresa = @Empre and " & _
                        "(select case len(p.numplancuenta) when 1 then cast(p.numplancuenta as varchar(18)) + '000000000000' " & _
                        "when 3 then cast(p.numplancuenta as varchar(18)) + '0000000000' " & _
                        "when 5 then cast(p.numplancuenta as varchar(18)) + '00000000' " & _
                        "when 7 then cast(p.numplancuenta as varchar(18)) + '000000' " & _
                        "when 10 then cast(p.numplancuenta as varchar(18)) + '000' " & _
                        "end as Cuenta from plancuentas p where p.codempresa = @Empre and p.codplancuenta = c.codplancuenta ) " & _
                        "like(rtrim(@Cuenta) + '%'))  "

            cmd = New SqlCommand(sql, cnnPer)
            ' If(x, "") sends an empty string for a Nothing argument. An empty date casts to
            ' 1900-01-01, and an empty @pCuenta turns the LIKE pattern into '%', which matches
            ' every padded account.
            cmd.Parameters.AddWithValue("@pDesde", If(Desde, ""))
            cmd.Parameters.AddWithValue("@pHasta", If(Hasta, ""))
            cmd.Parameters.AddWithValue("@pCuenta", If(Cuenta, ""))
            cmd.CommandTimeout = 0
            dr_Registro = cmd.ExecuteReader
            Try
                While dr_Registro.Read()
                    Codigo_A_Buscar = dr_Registro.Item("codplancuenta")
                    Numero_Credito = dr_Registro.Item("numplancuenta")
                    Descripcion = dr_Registro.Item("desplancuenta")
                    ' Each amount is divided by FC, or by 1 when FC is zero. The running totals are
                    ' rounded to Redondeo decimals after every row, not once at the end. With
                    ' Redondeo 0, three rows of 0.4 give 0, not 1. Math.Round rounds a midpoint to
                    ' even, so 2.5 becomes 2.
                    Debe += dr_Registro.Item("debe") / If(FC = 0, 1, FC)
                    Haber += dr_Registro.Item("haber") / If(FC = 0, 1, FC)
                    Debe = Math.Round(Convert.ToDouble(Debe), Redondeo)
                    Haber = Math.Round(Convert.ToDouble(Haber), Redondeo)
                    ' Lugar ends up as the first digit of the last row's account number. The query
                    ' has no ORDER BY, so when a prefix spans several groups, Lugar comes from
                    ' whichever row arrives last. With no rows, Lugar stays 0.
                    Lugar = Numero_Credito.Substring(0, 1)
                End While
            Finally
                dr_Registro.Close()
            End Try

            ' Lugar is compared with each group code in turn, and a later match overwrites an
            ' earlier one. Activo, Egresos and Futuro1 are debit-side (side 1, Debe - Haber);
            ' Pasivo, Patrimonio, Ingresos and Resultados are credit-side (side 2, Haber - Debe).
            ' Example: Debe 500 and Haber 200 on a Pasivo account give Saldos(1) = -300. If no
            ' code matches, Saldos(1) and Saldos(4) stay 0.
            Saldos(2) = Debe
            Saldos(3) = Haber
            If Lugar = Val(Activo) Then
                Saldos(4) = 1
                Saldos(1) = Debe - Haber
            End If
            If Lugar = Val(Pasivo) Then
                Saldos(4) = 2
                Saldos(1) = Haber - Debe
            End If
            If Lugar = Val(Patrimonio) Then
                Saldos(4) = 2
                Saldos(1) = Haber - Debe
            End If
            If Lugar = Val(Ingresos) Then
                Saldos(4) = 2
                Saldos(1) = Haber - Debe
            End If
            If Lugar = Val(Egresos) Then
                Saldos(4) = 1
                Saldos(1) = Debe - Haber
            End If
            If Lugar = Val(Resultados) Then
                Saldos(4) = 2
                Saldos(1) = Haber - Debe
            End If
            If Lugar = Val(Futuro1) Then
                Saldos(4) = 1
                Saldos(1) = Debe - Haber
            End If
        Finally

        End Try

        ' A balance with a positive fraction is reduced by 0.000001, so 10.5 becomes 10.499999.
        ' Whole numbers and negative balances are left unchanged, because their Mod 1 is zero or
        ' negative.
        If Saldos(1) Mod 1 > 0 Then
            Saldos(1) = Saldos(1) - 0.000001
        End If
        Return Saldos
    End Function

End Class
