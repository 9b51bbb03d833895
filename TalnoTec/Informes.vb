Imports BD
Imports System.Data.SqlClient
Partial Public Class Informes

    Public prueba As String

    ''' <summary>
    ''' Holds the statement text built by each report method; every method overwrites it before use,
    ''' so no text carries over between calls.
    ''' </summary>
    Dim sql As String
    Dim sql2 As String
    Dim sql3 As String
    Dim sql4 As String
    ''' <summary>
    ''' Reader shared by the report methods; each one opens it through cmd and closes it in its own
    ''' Finally.
    ''' </summary>
    Private dar As SqlDataReader
    Private dar2 As SqlDataReader
    Private dar3 As SqlDataReader
    Private darTemp As SqlDataReader

    ''' <summary>
    ''' ser.Abrir supplies the connection each report uses and ser.Cerrar takes it back;
    ''' ImpNotaDebitoUltimo declares a local ser of the same type that hides this one.
    ''' </summary>
    Dim ser As New ABD
    Dim ser2 As New ABD
    Dim ser3 As New ABD
    ''' <summary>
    ''' Replaced by the result of ser.Abrir at the start of each report, so the connection created
    ''' here is not the one the reports run on.
    ''' </summary>
    Private cnn As New SqlConnection
    Dim cnn2 As New SqlConnection
    Dim cnn3 As New SqlConnection
    Dim cnn4 As New SqlConnection
    Private cnnTemp As New SqlConnection
    Private cmd As SqlCommand
    Private cmd2 As SqlCommand
    Private cmd3 As SqlCommand
    Private cmd4 As SqlCommand
    Private cmdTemp As SqlCommand
    ''' <summary>
    ''' Used by ImpNotaDebitoUltimo and cargaDetalleNotaDebitoUltimo. It lives as long as the
    ''' Informes instance and nothing clears it, so a second note printed through the same instance
    ''' finds the earlier rows still present. Inf800a declares a local ds that hides this field.
    ''' </summary>
    Private ds As New DataSet
    Private dsTemp As New DataSet
    Private dr As SqlDataReader
    ''' <summary>
    ''' Current row shared by ImpNotaDebitoUltimo and cargaDetalleNotaDebitoUltimo.
    ''' </summary>
    Private drow As DataRow
    Private sentFuncion As New Funcion.Cadenas
    ''' <summary>
    ''' Because this field is named Funcion, code in this class reaches the Funcion namespace as
    ''' Global.Funcion, as in Global.Funcion.Cadenas.Extrae, and reaches the field as Me.Funcion.
    ''' </summary>
    Private Funcion As New Funcion.Funcion
    Private sentAdecuacion As New sentAdecuacion.Adecuacion
    Private aux As New TxtMoneda.TxtMoneda
    Private aux1 As New TxtMoneda.TxtMoneda
    Private aux2 As New TxtMoneda.TxtMoneda
    Private tempCotizacion1 As Integer
    Private tempCotizacion2 As Integer
    Private tempCODMONEDA As Integer
    Private tempImporte As Decimal

    Dim RangoFecha As String = ""

    Dim SqlCabecera As String
    Dim SqlDetalle1 As String
    Dim SqlDetalle2 As String
    Dim SqlDetalle3 As String

    Dim cnnPer As New SqlConnection

    Dim ak As Double
    Dim bk As Double
    Dim OrdenCuenta As String
    Dim Orden As Long
    Dim detalle As New DataTable
    Dim Acumular As New DataTable
    Dim AcumularColumna As New DataTable
    Dim AcumularColumnaTemp As New DataTable

    Public empLogo2 As Byte()
    Public membrete2 As Byte()
    Public empLogo3 As Byte()
    Public membrete3 As Byte()
    Public empLogo4 As Byte()
    Public membrete4 As Byte()
    Public empLogo5 As Byte()
    Public membrete5 As Byte()
    Public empLogo6 As Byte()
    Public membrete6 As Byte()
    Public empLogo8 As Byte()
    Public membrete8 As Byte()
    Private row As DataRow

    '******************** Informe 800a  ********************
    Public Function Inf800a(ByVal Direccion As String, ByVal ORDEN800 As Long,
                        ByVal RUC As Integer, ByVal RAZONSOCIAL As String, ByVal APELLIDO As String, ByVal NOMBRE As String,
                        ByVal RECTIFICACION As String, ByVal MES As String, ByVal ANHO As String,
                        ByVal A1 As String, ByVal B1 As String, ByVal C1 As String, ByVal D1 As String,
                        ByVal A2 As String, ByVal B2 As String, ByVal C2 As String, ByVal D2 As String,
                        ByVal A3 As String, ByVal B3 As String, ByVal C3 As String, ByVal D3 As String,
                        ByVal E3 As String, ByVal F3 As String, ByVal G3 As String, ByVal H3 As String, ByVal BH3 As String,
                        ByVal I3 As String, ByVal J3 As String, ByVal K3 As String, ByVal L3 As String,
                        ByVal M3 As String, ByVal I90 As String, ByVal I91 As String, ByVal I95 As String,
                        ByVal CHEQUE As String, ByVal BANCO As String, ByVal SUCURSAL As String,
                        ByVal LETRA1 As String, ByVal LETRA2 As String, ByVal LETRA3 As String,
                        ByVal CodUSU As Long, ByVal CodEmpresa As Long) As DataSet

        ' Builds a DataSet from the layout at Direccion and fills Detalle with the F801 rows whose
        ' ORDEN801 equals ORDEN800 for CodEmpresa, adding LETRA1 to LETRA3 to each row; no
        ' Cabecera row is added. The local ds hides the class field, so each call starts empty.
        Dim ds As New DataSet
        ds.ReadXml(Direccion)

        cnn = ser.Abrir
        sql = ""

        ' isnull turns missing amounts into 0 so the Numero columns receive numbers, while text
        ' columns such as CHEQUE, BANCO and SUCURSAL pass DBNull through. The inner joins to
        ' SUCURSAL and USUARIO drop any F801 row whose branch or user has no match.
        sql = "SELECT (F.ORDEN801) AS ORDEN801, RTRIM (F.NOMBRE) AS NOMBRE, RTRIM (F.APELLIDO) AS APELLIDO, " &
          "RTRIM (F.RAZONSOCIAL) AS RAZONSOCIAL, " & vbCrLf &
          "  isnull (F.A1, 0) AS A1, isnull (F.B1,0) AS B1, " &
          "isnull (F.C1,0) AS C1,  isnull (F.D1,0) AS D1,  " &
          "isnull (F.E1,0) AS E1,  isnull (F.BA1,0) AS BA1,  " &
          "isnull (F.BB1,0) AS BB1,  isnull (F.BC1,0) AS BC1, " &
          "isnull (F.BD1,0) AS BD1, isnull (F.BE1,0) AS BE1, " & vbCrLf &
          "  (F.ORIGINAL) AS ORIGINAL,  (F.RECTIFICADA) AS RECTIFICADA,  " &
          "(F.RECTIFICACION) AS RECTIFICACION,  (F.MES) AS MES,  (F.ANHO) AS ANHO, " & vbCrLf &
          "  (F.CHEQUE) AS CHEQUE,  (F.BANCO) AS BANCO,  " &
          "(F.SUCURSAL) AS SUCURSAL,  (F.PEFECT) AS PEFECT,  " &
          "(F.PCJECO) AS PCJECO,  (F.PCHEOT) AS PCHEOT, " & vbCrLf &
          "  isnull (F.A2, 0) AS A2,  isnull (F.BA2,0)AS BA2, isnull (F.B2,0) AS B2,  " &
          "isnull (F.BB2,0) AS BB2,  (F.ANTIC) AS ANTIC,  (F.BDIA) AS BDIA,  " &
          "(F.BMES) AS BMES,  (F.BANHO) AS BANHO,  (F.CMES) AS CMES, " & vbCrLf &
          "  isnull (F.C2, 0) AS C2,  isnull (F.BC2,0)" &
          " AS BC2, isnull  (F.D2,0) AS D2, " &
          "isnull  (F.BD2,0) AS BD2,  isnull (F.E2,0) AS E2, isnull  (F.F2,0) AS F2," &
          " isnull  (F.G2,0) AS G2,isnull (F.BG2,0) AS BG2, " & vbCrLf &
          "  isnull (F.I90, 0) AS I90 ,  isnull (F.I91,0) AS I91,  isnull (F.I95,0) AS I95, " &
          "isnull (F.A3,0) AS A3,  isnull (F.B3,0) AS B3,   isnull (F.C3,0) AS C3, (F.CODUSUARIO) AS USUARIO,  (U.CODUSUARIO) " & vbCrLf &
          "   FROM F801 F,  SUCURSAL S, USUARIO U " &
          "WHERE   F.ORDEN801 = " & ORDEN800 &
                      " AND F.CODEMPRESA = " & CodEmpresa &
                      " and  F.codsucursal = s.codsucursal  AND F.CODUSUARIO = U.CODUSUARIO"

        Try
            cmd = New SqlCommand(sql, cnn)
            dar = cmd.ExecuteReader

            Try
                Dim dr As DataRow

                ' Several values land in two columns each: ORDEN801 in Campo1 and Campo11, and the
                ' names, cheque, bank and branch twice. I95 is written both as a number in
                ' Numero28 and as text in Campo15.
                Do While dar.Read
                    dr = ds.Tables("Detalle").NewRow
                    dr("Campo1") = dar("ORDEN801")
                    dr("Campo2") = dar("APELLIDO")
                    dr("Campo3") = dar("RAZONSOCIAL")
                    dr("Campo4") = dar("NOMBRE")
                    dr("Campo5") = dar("RECTIFICACION")
                    dr("Campo6") = dar("MES")
                    dr("Campo7") = dar("ANHO")
                    dr("Numero1") = dar("A1")
                    dr("Numero2") = dar("BA1")
                    dr("Numero3") = dar("B1")
                    dr("Numero4") = dar("BB1")
                    dr("Numero5") = dar("C1")
                    dr("Numero6") = dar("BC1")
                    dr("Numero7") = dar("D1")
                    dr("Numero8") = dar("BD1")
                    dr("Numero9") = dar("E1")
                    dr("Numero10") = dar("BE1")
                    dr("Numero11") = dar("A2")
                    dr("Numero12") = dar("BA2")
                    dr("Numero13") = dar("B2")
                    dr("Numero14") = dar("BB2")
                    dr("Numero15") = dar("C2")
                    dr("Numero16") = dar("BC2")
                    dr("Numero17") = dar("D2")
                    dr("Numero18") = dar("BD2")
                    dr("Numero19") = dar("E2")
                    dr("Numero20") = dar("F2")
                    dr("Numero21") = dar("G2")
                    dr("Numero22") = dar("BG2")
                    dr("Numero23") = dar("A3")
                    dr("Numero24") = dar("B3")
                    dr("Numero25") = dar("C3")
                    dr("Numero26") = dar("I90")
                    dr("Numero27") = dar("I91")
                    dr("Numero28") = dar("I95")
                    dr("Campo8") = dar("CHEQUE")
                    dr("Campo9") = dar("BANCO")
                    dr("Campo10") = dar("SUCURSAL")
                    dr("Campo11") = dar("ORDEN801")
                    dr("Campo12") = dar("RAZONSOCIAL")
                    dr("Campo13") = dar("APELLIDO")
                    dr("Campo14") = dar("NOMBRE")
                    dr("Campo15") = dar("I95")
                    dr("Campo16") = LETRA1
                    dr("Campo17") = LETRA2
                    dr("Campo18") = LETRA3
                    dr("Campo19") = dar("CHEQUE")
                    dr("Campo20") = dar("BANCO")
                    dr("Campo21") = dar("SUCURSAL")

                    ds.Tables("Detalle").Rows.Add(dr)

                Loop

            Catch ex1 As Exception
                ' A failure while reading is shown in a message box and not rethrown; rows added
                ' before it stay in ds, which is still returned.
                MsgBox(ex1.ToString)
            Finally
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try

        Finally
            ser.Cerrar(cnn)
        End Try

        Return ds

    End Function

    '******************************IMPNOTADEBITOULTIMO
    Function textofecha(ByRef fecha As Date) As String
        ' mes(12) declares indices 0 to 12, so Month(fecha), which is 1 to 12, indexes it directly
        ' and slot 0 stays empty.
        Dim mes(12) As String
        mes(1) = "Enero"
        mes(2) = "Febrero"
        mes(3) = "Marzo"
        mes(4) = "Abril"
        mes(5) = "Mayo"
        mes(6) = "Junio"
        mes(7) = "Julio"
        mes(8) = "Agosto"
        mes(9) = "Setiembre"
        mes(10) = "Octubre"
        mes(11) = "Noviembre"
        mes(12) = "Diciembre"
        ' Str puts a leading space before positive numbers, hence the Trim; day 5 of month 3
        ' yields "Asunción, 5 de Marzo de " followed by the year.
        textofecha = "Asunción, " & Str(Day(fecha)).Trim & " de " & mes(Month(fecha)) & " de " & Str(Year(fecha)).Trim
    End Function
    '-------------------------------------------------------CARGA DETALLE
    '**********NOTADEBITOULTIMO****************
    Public Function ImpNotaDebitoUltimo(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String,
                        ByVal sucursal_desde As String, ByVal suc_descripcion_desde As String,
                        ByVal sucursal_hasta As String, ByVal suc_descripcion_hasta As String,
                        ByVal codigo_desde As String, ByVal tipo_descripcion_desde As String,
                        ByVal codigo_hasta As String, ByVal tipo_descripcion_hasta As String,
                        ByVal numero_desde As String, ByVal numero_hasta As String,
                        ByVal fecha_desde As String, ByVal fecha_hasta As String, ByVal candecimalesimporte As Integer, Optional ByVal condiciones As String = "", Optional ByVal orden As String = "") As DataSet

        ' Loads into the class-level ds, not a local one, because cargaDetalleNotaDebitoUltimo
        ' adds its rows to that same field.
        ds.ReadXml(Direccion)

        ' This local ser hides the class field; the connection opened here is returned through the
        ' same local instance in the outer Finally.
        Dim ser As New BD.ABD
        cnn = ser.Abrir
        sql = ""

        ' The same sale-line query runs twice under UNION ALL, tagged GRUPO 1 and GRUPO 2, so
        ' every line appears once in each group. Ordering by sale, group and bar code puts all
        ' group-1 lines of a sale before its group-2 lines, which the control breaks below rely
        ' on. condiciones is inserted into both halves so both copies are filtered alike; it must
        ' be a fragment starting with AND and cannot carry its own ORDER BY.
        sql = "select VD.codventa, VD.codproducto, VD.cantidadventa, isnull(VD.costopromedio,0) as costopromedio, " & vbCrLf &
                "VD.precioventabruto, VD.precioventaneto, VD.precioventalista, VD.costoultimo, VD.iva, VD.[desc], VD.porcencomi, " & vbCrLf &
                "rtrim(p.codigobarra) as codigobarra, isnull(rtrim(p.desproducto),'') as desproducto, " & vbCrLf &
                "p.codmoneda, p.codiva, V.NUMVENTA, V.CODCLIENTE, V.FECHAVENTA, " & vbCrLf &
                "(rtrim(CL.apellido)+', ' + rtrim(CL.nombre)) as nombrecliente, CL.NUMCLIENTE, " & vbCrLf &
                "ISNULL((rtrim(CL.DIRECCION)),'') as DIRECCION, " & vbCrLf &
                "ISNULL((rtrim(CL.TELEFONO)),'') as TELEFONO, ISNULL((rtrim(CL.RUC)),'') as RUC, " & vbCrLf &
                "V.CODVENDEDOR, rtrim(VE.NUMVENDEDOR) AS NUMVENDEDOR, RTRIM(VE.DESVENDEDOR) AS DESVENDEDOR, " & vbCrLf &
                "V.CODMONEDA, rtrim(M.NUMMONEDA) AS NUMMONEDA, RTRIM(M.DESMONEDA) AS DESMONEDA, " & vbCrLf &
                "RTRIM(M.SIMBOLO) AS SIMBOLO, V.TOTALEXENTA, V.TOTALGRAVADA, V.TOTALDESCUENTO, V.TOTALIVA, " & vbCrLf &
                "rtrim(tc.numtipocompro) as numtipocompro, " & vbCrLf &
                "rtrim(tc.descomprobante) as descomprobante, 1 AS GRUPO " & vbCrLf &
                "from ventasdetalle vd, ventas v, productos p, MONEDA M, TIPOCOMPROBANTE TC, CLIENTES CL, VENDEDOR VE " & vbCrLf &
                "where VD.codproducto = p.codproducto AND V.ESTADO <> 9 AND V.ESTADO <> 1 " & vbCrLf &
                "and V.CODVENTA = VD.CODVENTA AND V.CODMONEDA = M.CODMONEDA AND V.CODVENDEDOR = VE.CODVENDEDOR " & vbCrLf &
                "AND v.codcomprobante = tc.codcomprobante AND V.CODCLIENTE = CL.CODCLIENTE " & vbCrLf &
                " " & condiciones & " " & vbCrLf &
                "UNION ALL " & vbCrLf &
                "select VD.codventa, VD.codproducto, VD.cantidadventa, isnull(VD.costopromedio,0) as costopromedio, " & vbCrLf &
                "VD.precioventabruto, VD.precioventaneto, VD.precioventalista, VD.costoultimo, VD.iva, VD.[desc], VD.porcencomi, " & vbCrLf &
                "rtrim(p.codigobarra) as codigobarra, isnull(rtrim(p.desproducto),'') as desproducto, " & vbCrLf &
                "p.codmoneda, p.codiva, V.NUMVENTA, V.CODCLIENTE, V.FECHAVENTA, " & vbCrLf &
                "(rtrim(CL.apellido)+', ' + rtrim(CL.nombre)) as nombrecliente, CL.NUMCLIENTE, " & vbCrLf &
                "ISNULL((rtrim(CL.DIRECCION)),'') as DIRECCION, " & vbCrLf &
                "ISNULL((rtrim(CL.TELEFONO)),'') as TELEFONO, ISNULL((rtrim(CL.RUC)),'') as RUC, " & vbCrLf &
                "V.CODVENDEDOR, rtrim(VE.NUMVENDEDOR) AS NUMVENDEDOR, RTRIM(VE.DESVENDEDOR) AS DESVENDEDOR, " & vbCrLf &
                "V.CODMONEDA, rtrim(M.NUMMONEDA) AS NUMMONEDA, RTRIM(M.DESMONEDA) AS DESMONEDA, " & vbCrLf &
                "RTRIM(M.SIMBOLO) AS SIMBOLO, V.TOTALEXENTA, V.TOTALGRAVADA, V.TOTALDESCUENTO, V.TOTALIVA, " & vbCrLf &
                "rtrim(tc.numtipocompro) as numtipocompro, " & vbCrLf &
                "rtrim(tc.descomprobante) as descomprobante, 2 AS GRUPO " & vbCrLf &
                "from ventasdetalle vd, ventas v, productos p, MONEDA M, TIPOCOMPROBANTE TC, CLIENTES CL, VENDEDOR VE " & vbCrLf &
                "where VD.codproducto = p.codproducto AND V.ESTADO <> 9 AND V.ESTADO <> 1 " & vbCrLf &
                "and V.CODVENTA = VD.CODVENTA AND V.CODMONEDA = M.CODMONEDA AND V.CODVENDEDOR = VE.CODVENDEDOR " & vbCrLf &
                "AND v.codcomprobante = tc.codcomprobante AND V.CODCLIENTE = CL.CODCLIENTE " & vbCrLf &
                " " & condiciones & " " & vbCrLf &
                "ORDER BY VD.CODVENTA, GRUPO, P.CODIGOBARRA "

        Try
            cmd = New SqlCommand(sql, cnn)
            dar = cmd.ExecuteReader

            Try
                ' contcodventa, grupo_actual and parcod are the break keys of the current summary
                ' line; sumcantidad and sumctdvbruto accumulate while all three stay the same.
                Dim contador As Long = 0
                Dim i As Integer = 0
                Dim sumimporte As Decimal
                Dim sumcantidad As Decimal = 0
                Dim parcod As String = " "
                Dim totaldesc As Decimal = 0
                Dim numventa As Long
                Dim preciocosto As Decimal
                Dim digito6 As String
                Dim contcodventa As Long = 0
                Dim eje1 As String
                Dim numeroimpreso As String
                Dim numvendedor As String
                Dim nummoneda As String
                Dim codigoimprime As String
                Dim numcliente As String
                Dim sim370 As String
                Dim fechaventa As String
                Dim nombrecliente As String
                Dim descomprobante As String
                Dim telefono As String
                Dim desproducto As String
                Dim ruc As String
                Dim cantidadventa As Decimal
                Dim precioventabruto As Decimal
                Dim totalexenta As Decimal
                Dim totalgravada As Decimal
                Dim totaliva As Decimal
                Dim gtotaliva As Decimal
                Dim imptotal As Decimal = 0
                Dim impletras As String
                Dim lote As String
                Dim precvbruto, subtotalbruto As Decimal
                Dim sumctdvbruto As Decimal, candecimales As Integer
                Dim grupo_actual As Integer

                While dar.Read()
                    ' On the first row only, seeds the break keys from that row and resolves the
                    ' decimal count for the sale's currency.
                    If i = 0 Then
                        contcodventa = dar("codventa")
                        grupo_actual = dar("grupo")
                        ' The 1,6 extract of the bar code is the key that separates summary lines,
                        ' while the 3,4 extract is what is printed as the product code.
                        parcod = Global.Funcion.Cadenas.Extrae(dar("codigobarra"), 1, 6)
                        eje1 = Global.Funcion.Cadenas.Extrae(dar("codigobarra"), 3, 4)
                        nummoneda = dar("nummoneda")
                        Dim usadecimales As Integer
                        ' DECIMALES of the sale's currency decides the precision: 0 forces 0
                        ' decimals and any other value uses candecimalesimporte. With
                        ' candecimalesimporte 2, a currency whose DECIMALES is 0 gets 0 and any
                        ' other currency gets 2.
                        usadecimales = Me.Funcion.Descripcion_Tabla("DECIMALES", "MONEDA", "NUMMONEDA", nummoneda, EmpCodigo)
                        If usadecimales = 0 Then
                            candecimales = 0
                        Else
                            candecimales = candecimalesimporte
                        End If

                        i = 1
                    End If
                    ' The break checks run before the fields below are reassigned, so each flush
                    ' sends the previous row's values. For one sale with rows (group 1, key A, qty
                    ' 2), (1, A, 3), (1, B, 1) and (2, A, 2), the code flushes A with 5 on the
                    ' third row, B with 1 on the fourth, and A with 2 after the loop.
                    If contcodventa <> dar("codventa") Then
                        Call cargaDetalleNotaDebitoUltimo(fechaventa, nombrecliente, descomprobante, Direccion, telefono, numvendedor,
                                                  ruc, eje1, desproducto, sumcantidad,
                                                  precioventabruto, sumctdvbruto, totaliva, totalexenta, totalgravada, imptotal,
                                                  impletras, numventa, candecimales, contcodventa, numcliente, grupo_actual)
                        ' After a flush the accumulators restart at zero, and every key, the
                        ' currency and its decimal count are taken from the new sale's row.
                        sumcantidad = 0
                        sumctdvbruto = 0
                        parcod = Global.Funcion.Cadenas.Extrae(dar("codigobarra"), 1, 6)
                        eje1 = Global.Funcion.Cadenas.Extrae(dar("codigobarra"), 3, 4)
                        contcodventa = dar("codventa")
                        nummoneda = dar("nummoneda")
                        grupo_actual = dar("grupo")
                        Dim usadecimales As Integer
                        usadecimales = Me.Funcion.Descripcion_Tabla("DECIMALES", "MONEDA", "NUMMONEDA", nummoneda, EmpCodigo)
                        If usadecimales = 0 Then
                            candecimales = 0
                        Else
                            candecimales = candecimalesimporte
                        End If
                    Else
                        ' Within the same sale, a group change flushes and reseeds the group and
                        ' code keys; the currency and decimals stay as the sale's.
                        If grupo_actual <> dar("grupo") Then
                            Call cargaDetalleNotaDebitoUltimo(fechaventa, nombrecliente, descomprobante, Direccion, telefono, numvendedor,
                                                  ruc, eje1, desproducto, sumcantidad,
                                                  precioventabruto, sumctdvbruto, totaliva, totalexenta, totalgravada, imptotal,
                                                  impletras, numventa, candecimales, contcodventa, numcliente, grupo_actual)
                            sumcantidad = 0
                            sumctdvbruto = 0
                            parcod = Global.Funcion.Cadenas.Extrae(dar("codigobarra"), 1, 6)
                            eje1 = Global.Funcion.Cadenas.Extrae(dar("codigobarra"), 3, 4)
                            grupo_actual = dar("grupo")
                        Else
                            ' The same sale and group with a different bar-code key starts a new
                            ' summary line.
                            If Not parcod = Global.Funcion.Cadenas.Extrae(dar("codigobarra"), 1, 6) Then
                                Call cargaDetalleNotaDebitoUltimo(fechaventa, nombrecliente, descomprobante, Direccion, telefono, numvendedor,
                         ruc, eje1, desproducto, sumcantidad,
                         precioventabruto, sumctdvbruto, totaliva, totalexenta, totalgravada, imptotal,
                         impletras, numventa, candecimales, contcodventa, numcliente, grupo_actual)
                                sumcantidad = 0
                                sumctdvbruto = 0
                                parcod = Global.Funcion.Cadenas.Extrae(dar("codigobarra"), 1, 6)
                                eje1 = Global.Funcion.Cadenas.Extrae(dar("codigobarra"), 3, 4)
                            End If
                        End If
                    End If

                    numcliente = dar("numcliente")
                    numventa = dar("numventa")
                    fechaventa = dar("fechaventa")
                    nombrecliente = dar("nombrecliente")
                    descomprobante = dar("descomprobante")
                    ' Direccion is reused for the client address; the layout path it held has
                    ' already been read by ReadXml, so overwriting it does not affect loading.
                    Direccion = dar("DIRECCION")
                    telefono = dar("TELEFONO")
                    numvendedor = dar("numvendedor")
                    ruc = dar("ruc")
                    nummoneda = dar("nummoneda")
                    numeroimpreso = dar("codigobarra")
                    desproducto = dar("desproducto")
                    cantidadventa = dar("cantidadventa")
                    precioventabruto = dar("precioventabruto")
                    ' Each line adds price times quantity, so 3 units at 1500 add 4500 to
                    ' sumctdvbruto. precioventabruto keeps only the last line's price, so the
                    ' flushed row carries that price beside the summed quantity and amount.
                    subtotalbruto = dar("precioventabruto") * dar("cantidadventa")
                    sumcantidad = sumcantidad + dar("cantidadventa")
                    sumctdvbruto = Decimal.Add(sumctdvbruto, subtotalbruto)

                    totalexenta = dar("totalexenta")
                    totalgravada = dar("totalgravada")
                    ' imptotal comes from the sale header totals, so it is the same on every line
                    ' of a sale, and impletras holds that amount in words.
                    imptotal = dar("totalexenta") + dar("totalgravada") + dar("totaliva")
                    impletras = Global.Funcion.Cadenas.NumeroaLetras(imptotal)
                    contador = contador + 1
                End While
                ' Flushes the last summary line, which no key change on a later row would trigger;
                ' with no rows nothing is flushed and the unset locals are never passed on.
                If contador > 0 Then
                    Call cargaDetalleNotaDebitoUltimo(fechaventa, nombrecliente, descomprobante, Direccion, telefono, numvendedor,
                                                  ruc, eje1, desproducto, sumcantidad,
                                                  precioventabruto, sumctdvbruto, totaliva, totalexenta, totalgravada, imptotal,
                                                  impletras, numventa, candecimales, contcodventa, numcliente, grupo_actual)
                End If
                ' The header row is added even when the query returns nothing, so the report
                ' always has one Cabecera row with the company description.
                drow = ds.Tables("Cabecera").NewRow
                drow("Campo1") = EmpDescripcion
                ds.Tables("Cabecera").Rows.Add(drow)

                dar.Close()

            Finally
                dar.Close()
                cnn.Close()
            End Try


        Catch ex As Exception
            ' Any failure in the query or the loop is shown in a message box, and the partly
            ' filled ds is still returned.
            MsgBox("Error" & vbCrLf & ex.Message)
        Finally
            ser.Cerrar(cnn)
        End Try

        Return ds
    End Function
    ''' <summary>
    ''' Appends one summary line to the class-level Detalle table; ds must already hold that table,
    ''' which ImpNotaDebitoUltimo ensures by calling ReadXml first. The caller passes eje1 as
    ''' codigoimprime and the summed price-times-quantity as sumimporte.
    ''' </summary>
    Function cargaDetalleNotaDebitoUltimo(ByVal fechaventa As String, ByVal nombrecliente As String, ByVal descomprobante As String, ByVal direccion As String, ByVal telefono As String, ByVal numvendedor As String, ByVal ruc As String, ByVal codigoimprime As String,
                   ByVal desproducto As String, ByVal sumcantidad As Decimal, ByVal precioventabruto As Decimal, ByVal sumimporte As Decimal, ByVal totaliva As Decimal,
                   ByVal totalexenta As Decimal, ByVal totalgravada As Decimal, ByVal imptotal As Decimal, ByVal impletras As String, ByVal numventa As Long, ByVal candecimales As Integer, ByVal codventa As Long, ByVal numcliente As String, ByVal grupo As Integer)


        drow = ds.Tables("Detalle").NewRow

        drow = ds.Tables("Detalle").NewRow
        drow("Numero6") = codventa
        drow("Numero7") = numventa
        drow("Numero8") = grupo
        drow("Campo8") = codigoimprime
        drow("Campo9") = desproducto
        drow("Numero2") = sumcantidad
        drow("Numero3") = precioventabruto
        drow("Numero5") = sumimporte
        ' fechaventa is text passed to textofecha's ByRef Date parameter, so it is converted on
        ' the call and must parse as a date under the current culture.
        drow("Campo1") = textofecha(fechaventa)
        drow("Campo2") = nombrecliente
        drow("Campo3") = descomprobante
        drow("Campo4") = direccion
        drow("Campo5") = telefono
        drow("Campo10") = numcliente
        ' Numero15 carries the decimal count resolved for the sale's currency, so each row holds
        ' its own precision.
        drow("Numero15") = candecimales
        ds.Tables("Detalle").Rows.Add(drow)
    End Function


End Class
