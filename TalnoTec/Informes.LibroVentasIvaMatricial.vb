Imports BD.ABD
Imports System.Data.SqlClient
Imports System.Data
Imports Funcion.Cadenas
Imports Funcion.Funcion
Imports TxtMoneda.CLetras
Imports sentAdecuacion.clsAdecuacion
Imports SentLibroCompra.CLibroCompra
Imports SentLibroVentas.CLibroVentas
Imports SentLibroVentasMultiCuentas.CLibroVentasMulticuentas

Partial Public Class Informes



#Region "LIBRO DE VENTAS"
    ''' <summary>
    ''' InfRangoLibroVentasIvaMatricial :
    ''' Informe LIBRO DE VENTAS PARA DECLARACION DE IVA, formato matricial
    ''' </summary>
    ''' <param name="Direccion">cadena de caracteres</param>
    ''' <param name="EmpCodigo">long</param>
    ''' <param name="EmpDescripcion">cadena de caracteres</param>
    ''' <param name="rucEmpresa">cadena de caracteres</param><param name="condiciones">cadena de caracteres</param>
    ''' <param name="condicionesDevolucion">cadena de caracteres</param>
    ''' <param name="candecimales">entero</param>
    ''' <param name="codMoneda">long</param>
    ''' <param name="cotizacionMonedaInf">Decimal</param>
    ''' <param name="tipo">Byte</param>
    Public Function InfRangoLibroVentasIvaMatricial(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, _
                                                    ByVal rucEmpresa As String, ByVal condiciones As String, ByVal condicionesDevolucion As String, _
                                                    ByVal candecimales As Integer, ByVal codMoneda As Long, ByVal cotizacionMonedaInf As Decimal, _
                                                    ByVal tipo As Byte, ByVal condicionesComprobantes As String) As System.Data.DataSet

        ' The result starts from the DataSet loaded from the XML file at Direccion. That file must
        ' define a "Detalle" table and a "Cabecera" table with the Campo and Numero columns
        ' written below. If either table is absent, Tables(...) returns Nothing and the first
        ' NewRow call throws inside the inner Try.
        Dim ds As New DataSet
        Dim dr As DataRow
        ' ReadXml fills the DataSet with whatever schema and rows the file holds. Any rows already
        ' in the file stay in place, and the rows read from the database are appended after them.
        ds.ReadXml(Direccion)
        ' The connection, the SQL text, the command and the reader live in class-level fields
        ' rather than locals. Another method of Informes that uses them at the same time would
        ' overwrite them.
        cnn = ser.Abrir
        sql = ""
        ' The query joins three row sets with UNION ALL. The first holds voided sales (ANULADO =
        ' 1): their amounts and exchange rates are forced to 0, so the voucher is listed without
        ' adding to any total. The second holds active sales, taking amounts from CONVENTAS and
        ' splitting the 10% and 5% figures out of MAGICIVA. The third holds stock returns with
        ' every amount negated, so they subtract from the book's totals. condiciones and
        ' condicionesComprobantes are pasted as raw SQL after the ANULADO test, so each must be
        ' empty or start with AND. condicionesDevolucion applies only to the third set.
        sql = " SELECT V.CODCONVENTAS AS CODCONVENTAS, " & vbCrLf & _
         " V.NUMVENTA AS NUMVENTA, " & vbCrLf & _
         " RTRIM(TC.NUMTIPOCOMPRO) AS NUMTIPOCOMPRO, " & vbCrLf & _
         " RTRIM(V.NUMCOMPROBANTE) AS NUMCOMPROBANTE, " & vbCrLf & _
         " CONVERT(VARCHAR(10), V.FECCOMPROBANTE, 103) AS FECCOMPROBANTE, " & vbCrLf & _
         " CAST(V.FECCOMPROBANTE AS DATETIME) AS ORDENFECHA, " & vbCrLf & _
         " MONTH(V.FECCOMPROBANTE) AS MES, " & vbCrLf & _
         " RTRIM(RUC) AS RUC, " & vbCrLf & _
         " RTRIM(CL.APELLIDO) + ' ' + RTRIM(CL.NOMBRE) AS CLIENTE, " & vbCrLf & _
         " V.CODMONEDA AS CODMONEDA, " & vbCrLf & _
         " 0 AS COTIZACION1, 0 AS COTIZACION2, " & vbCrLf & _
         " V.ANULADO AS ANULADO, " & vbCrLf & _
         " 0 AS IMPORTEEXENTA, 0 AS IMPORTEEXENTAINF, " & vbCrLf & _
         " 0 AS IMPORTEGRAVADA, 0  AS IMPORTEGRAVADAINF, " & vbCrLf & _
         " 0 AS IMPORTEIV, 0 AS IMPORTEIVAINF, " & vbCrLf & _
         " 0 AS IMPORTEBASEIMPONIBLE, 0 AS IMPORTEBASEIMPONIBLEINF, " & vbCrLf & _
         " 0 AS TOTAL, " & vbCrLf & _
         " 0 AS TOTALINF, " & vbCrLf & _
         " 0 AS IVA10, " & vbCrLf & _
         " 0 AS IVA10INF, " & vbCrLf & _
         " 0 AS GRAVADA10, " & vbCrLf & _
         " 0 AS GRAVADA10INF, " & vbCrLf & _
         " 0 AS IVA5, " & vbCrLf & _
         " 0 AS IVA5INF, " & vbCrLf & _
         " 0 AS GRAVADA5, " & vbCrLf & _
         " 0 AS GRAVADA5INF, 0 AS MODALIDAD " & vbCrLf & _
         " FROM CONVENTAS V " & vbCrLf & _
         " INNER JOIN CLIENTES CL ON V.CODCLIENTE = CL.CODCLIENTE " & vbCrLf & _
         " INNER JOIN TIPOCOMPROBANTE TC ON V.CODCOMPROBANTE = TC.CODCOMPROBANTE " & vbCrLf & _
         " INNER JOIN SUCURSAL SU ON V.CODSUCURSAL = SU.CODSUCURSAL " & vbCrLf & _
         " INNER JOIN CENTROCOSTO CC ON V.CODCENTRO = CC.CODCENTRO " & vbCrLf & _
         " WHERE V.CODEMPRESA =  " & EmpCodigo & " AND V.ANULADO = 1 " & condiciones & " " & condicionesComprobantes & " " & vbCrLf & _
         " UNION ALL " & vbCrLf & _
         " SELECT V.CODCONVENTAS AS CODCONVENTAS, " & vbCrLf & _
         " V.NUMVENTA AS NUMVENTA, " & vbCrLf & _
         " RTRIM(TC.NUMTIPOCOMPRO) AS NUMTIPOCOMPRO, " & vbCrLf & _
         " RTRIM(V.NUMCOMPROBANTE) AS NUMCOMPROBANTE, " & vbCrLf & _
         " CONVERT(VARCHAR(10), V.FECCOMPROBANTE, 103) AS FECCOMPROBANTE, " & vbCrLf & _
         " CAST(V.FECCOMPROBANTE AS DATETIME) AS ORDENFECHA, " & vbCrLf & _
         " MONTH(V.FECCOMPROBANTE) AS MES, " & vbCrLf & _
         " RTRIM(RUC) AS RUC, " & vbCrLf & _
         " RTRIM(CL.APELLIDO) + ' ' + RTRIM(CL.NOMBRE) AS CLIENTE, " & vbCrLf & _
         " V.CODMONEDA AS CODMONEDA, " & vbCrLf & _
         " V.COTIZACION1 AS COTIZACION1, V.COTIZACION2 AS COTIZACION2, " & vbCrLf & _
         " V.ANULADO AS ANULADO, " & vbCrLf & _
         " V.IMPORTEEXENTA AS IMPORTEEXENTA, V.IMPORTEEXENTA * V.COTIZACION1 AS IMPORTEEXENTAINF, " & vbCrLf & _
         " V.IMPORTEGRABADA AS IMPORTEGRAVADA, V.IMPORTEGRABADA * V.COTIZACION2  AS IMPORTEGRAVADAINF, " & vbCrLf & _
         " V.IMPORTEIVA AS IMPORTEIV, V.IMPORTEIVA * V.COTIZACION1 AS IMPORTEIVAINF, " & vbCrLf & _
         " V.IMPORTEBASEIMPO AS IMPORTEBASEIMPONIBLE, V.IMPORTEBASEIMPO * V.COTIZACION1 AS IMPORTEBASEIMPONIBLEINF, " & vbCrLf & _
         " V.IMPORTEBASEIMPO + V.IMPORTEIVA + V.IMPORTEEXENTA AS TOTAL, " & vbCrLf & _
         " (V.IMPORTEBASEIMPO + V.IMPORTEIVA + V.IMPORTEEXENTA) * V.COTIZACION1  AS TOTALINF, " & vbCrLf & _
         " ISNULL((SELECT SUM(M.IMPUESTO) FROM MAGICIVA M, IVA I, CONVENTAS CV " & vbCrLf & _
                    " WHERE CV.CODCONVENTAS = M.CODCONVENTAS AND M.CODIVA = I.CODIVA AND I.PORCENTAJEIVA = 10.00000 AND CV.CODCONVENTAS = V.CODCONVENTAS),0) AS IVA10, " & vbCrLf & _
         " ISNULL((SELECT SUM(M.IMPUESTO * CV.COTIZACION1) FROM MAGICIVA M, IVA I, CONVENTAS CV " & vbCrLf & _
                    " WHERE CV.CODCONVENTAS = M.CODCONVENTAS AND M.CODIVA = I.CODIVA AND I.PORCENTAJEIVA = 10.00000 AND CV.CODCONVENTAS = V.CODCONVENTAS),0) AS IVA10INF, " & vbCrLf & _
         " ISNULL((SELECT SUM(M.IMPORTE / I.COHEFICIENTE) FROM MAGICIVA M, IVA I,CONVENTAS CV " & vbCrLf & _
                    " WHERE CV.CODCONVENTAS = M.CODCONVENTAS AND M.CODIVA = I.CODIVA AND I.PORCENTAJEIVA = 10.00000 " & _
                    " AND CV.CODCONVENTAS = V.CODCONVENTAS),0) AS GRAVADA10, " & vbCrLf & _
         " ISNULL((SELECT SUM(M.IMPORTE * CV.COTIZACION1 / I.COHEFICIENTE) FROM MAGICIVA M, IVA I,CONVENTAS CV " & vbCrLf & _
                    " WHERE CV.CODCONVENTAS = M.CODCONVENTAS AND M.CODIVA = I.CODIVA AND I.PORCENTAJEIVA = 10.00000 " & _
                    " AND CV.CODCONVENTAS = V.CODCONVENTAS),0) AS GRAVADA10INF, " & vbCrLf & _
         " ISNULL((SELECT SUM(M.IMPUESTO) FROM MAGICIVA M, IVA I, CONVENTAS CV " & vbCrLf & _
                    " WHERE CV.CODCONVENTAS = M.CODCONVENTAS AND M.CODIVA = I.CODIVA AND I.PORCENTAJEIVA =  5.00000 AND CV.CODCONVENTAS = V.CODCONVENTAS),0) AS IVA5, " & vbCrLf & _
         " ISNULL((SELECT SUM(M.IMPUESTO * CV.COTIZACION1) FROM MAGICIVA M, IVA I, CONVENTAS CV " & vbCrLf & _
                    " WHERE CV.CODCONVENTAS = M.CODCONVENTAS AND M.CODIVA = I.CODIVA AND I.PORCENTAJEIVA = 5.00000 AND CV.CODCONVENTAS = V.CODCONVENTAS),0) AS IVA5INF, " & vbCrLf & _
         " ISNULL((SELECT SUM(M.IMPORTE / I.COHEFICIENTE) FROM MAGICIVA M, IVA I,CONVENTAS CV " & vbCrLf & _
                    " WHERE CV.CODCONVENTAS = M.CODCONVENTAS AND M.CODIVA = I.CODIVA AND I.PORCENTAJEIVA =  5.00000 " & _
                    " AND CV.CODCONVENTAS = V.CODCONVENTAS),0) AS GRAVADA5, " & vbCrLf & _
         " ISNULL((SELECT SUM(M.IMPORTE / I.COHEFICIENTE * CV.COTIZACION1) FROM MAGICIVA M, IVA I,CONVENTAS CV " & vbCrLf & _
                    " WHERE CV.CODCONVENTAS = M.CODCONVENTAS AND M.CODIVA = I.CODIVA AND I.PORCENTAJEIVA = 5.00000 " & _
                    " AND CV.CODCONVENTAS = V.CODCONVENTAS),0) AS GRAVADA5INF, " & vbCrLf & _
         " (SELECT MODALIDADPAGO FROM VENTAS WHERE CODVENTA = V.CODVENTA) AS MODALIDAD " & vbCrLf & _
         " FROM  CONVENTAS V " & vbCrLf & _
         " INNER JOIN CLIENTES CL ON V.CODCLIENTE = CL.CODCLIENTE " & vbCrLf & _
         " INNER JOIN TIPOCOMPROBANTE TC ON V.CODCOMPROBANTE = TC.CODCOMPROBANTE " & vbCrLf & _
         " INNER JOIN SUCURSAL SU ON V.CODSUCURSAL = SU.CODSUCURSAL " & vbCrLf & _
         " INNER JOIN CENTROCOSTO CC ON V.CODCENTRO = CC.CODCENTRO " & vbCrLf & _
         " WHERE V.CODEMPRESA =  " & EmpCodigo & " AND V.ANULADO = 0  " & condiciones & " " & condicionesComprobantes & " " & vbCrLf & _
         " UNION ALL " & vbCrLf & _
         " /*DEVOLUCIONES DEL SISTEMA DE STOCK*/ " & vbCrLf & _
         " SELECT DV.CODDEVOLUCION AS CODCONVENTAS, " & vbCrLf & _
         " 0 AS NUMVENTA, RTRIM(TC.NUMTIPOCOMPRO) AS NUMTIPOCOMPRO, RTRIM(DV.NUMDEVOLUCION) AS NUMCOMPROBANTE, " & vbCrLf & _
         " CONVERT(VARCHAR(10), DV.FECHADEVOLUCION, 103) AS FECCOMPROBANTE, " & vbCrLf & _
         " CAST(DV.FECHADEVOLUCION AS DATETIME) AS ORDENFECHA, " & vbCrLf & _
         " MONTH(DV.FECHADEVOLUCION) AS MES, RTRIM(CL.RUC) AS RUC, " & vbCrLf & _
         " LTRIM(RTRIM(CL.APELLIDO) + ' ' + RTRIM(CL.NOMBRE)) AS CLIENTE, M.CODMONEDA AS CODMONEDA, " & vbCrLf & _
         " DV.COTIZACION1 AS COTIZACION1, DV.COTIZACION2 AS COTIZACION2, 0 AS ANULADO, " & vbCrLf & _
         " - DV.TOTALEXENTA AS IMPORTEEXENTA, (- DV.TOTALEXENTA  * DV.COTIZACION1) AS IMPORTEEXENTAINF, " & vbCrLf & _
         " - (DV.TOTALGRAVADA + DV.TOTALIVA) AS IMPORTEGRAVADA,  -((DV.TOTALGRAVADA +  DV.TOTALIVA) * DV.COTIZACION1) AS IMPORTEGRAVADAINF, " & vbCrLf & _
         " - DV.TOTALIVA AS IMPORTEIVA, (- DV.TOTALIVA * DV.COTIZACION1) AS IMPORTEIVAINF, " & vbCrLf & _
         " - DV.TOTALGRAVADA AS IMPORTEBASEIMPONIBLE,  - (DV.TOTALGRAVADA * DV.COTIZACION1) AS IMPORTEBASEIMPONIBLEINF, " & vbCrLf & _
         " - (DV.TOTALEXENTA + DV.TOTALGRAVADA + DV.TOTALIVA - DV.TOTALDESCUENTO) AS TOTAL, " & vbCrLf & _
         " - (DV.TOTALEXENTA + DV.TOTALGRAVADA + DV.TOTALIVA - DV.TOTALDESCUENTO) * DV.COTIZACION1 AS TOTALINF, " & vbCrLf & _
         " - ISNULL((SELECT SUM(DVD.PRECIOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE * I.PORCENTAJEIVA / 100) " & vbCrLf & _
                    " FROM DEVOLUCIONDETALLE DVD " & vbCrLf & _
                    " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbCrLf & _
                    " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA AND I.CODEMPRESA = P.CODEMPRESA " & vbCrLf & _
                    " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 10), 0) AS IVA10, " & vbCrLf & _
         " - (ISNULL((SELECT SUM(DVD.PRECIOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE * I.PORCENTAJEIVA / 100) " & vbCrLf & _
                    " FROM DEVOLUCIONDETALLE DVD " & vbCrLf & _
                    " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbCrLf & _
                    " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA AND I.CODEMPRESA = P.CODEMPRESA " & vbCrLf & _
                    " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 10), 0) * DV.COTIZACION1) AS IVA10INF, " & vbCrLf & _
         " - ISNULL((SELECT SUM(DVD.PRECIOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE) " & vbCrLf & _
                    " FROM DEVOLUCIONDETALLE DVD " & vbCrLf & _
                    " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbCrLf & _
                    " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA AND I.CODEMPRESA = P.CODEMPRESA " & vbCrLf & _
                    " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 10), 0) AS GRAVADA10, " & vbCrLf & _
         " - (ISNULL((SELECT SUM(DVD.PRECIOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE) " & vbCrLf & _
                    " FROM DEVOLUCIONDETALLE DVD " & vbCrLf & _
                    " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbCrLf & _
                    " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA AND I.CODEMPRESA = P.CODEMPRESA " & vbCrLf & _
                    " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 10), 0) * DV.COTIZACION1) AS GRAVADA10INF, " & vbCrLf & _
         " - ISNULL((SELECT SUM(DVD.PRECIOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE * I.PORCENTAJEIVA / 100) " & vbCrLf & _
                    " FROM DEVOLUCIONDETALLE DVD " & vbCrLf & _
                    " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbCrLf & _
                    " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA AND I.CODEMPRESA = P.CODEMPRESA " & vbCrLf & _
                    " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 5), 0) AS IVA5, " & vbCrLf & _
         " - (ISNULL((SELECT SUM(DVD.PRECIOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE * I.PORCENTAJEIVA / 100) " & vbCrLf & _
                    " FROM DEVOLUCIONDETALLE DVD " & vbCrLf & _
                    " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbCrLf & _
                    " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA AND I.CODEMPRESA = P.CODEMPRESA " & vbCrLf & _
                    " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 5), 0) * DV.COTIZACION1)  AS IVA5INF, " & vbCrLf & _
         " - ISNULL((SELECT SUM(DVD.PRECIOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE) " & vbCrLf & _
                    " FROM DEVOLUCIONDETALLE DVD " & vbCrLf & _
                    " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbCrLf & _
                    " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA AND I.CODEMPRESA = P.CODEMPRESA " & vbCrLf & _
                    " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 5), 0) AS GRAVADA5, " & vbCrLf & _
         " - (ISNULL((SELECT SUM(DVD.PRECIOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE) " & vbCrLf & _
                    " FROM DEVOLUCIONDETALLE DVD " & vbCrLf & _
                    " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbCrLf & _
                    " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA AND I.CODEMPRESA = P.CODEMPRESA " & vbCrLf & _
                    " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 5), 0) * DV.COTIZACION1)  AS GRAVADA5INF,  " & vbCrLf & _
         " 2 AS MODALIDAD " & vbCrLf & _
         " FROM DEVOLUCION DV " & vbCrLf & _
         " INNER JOIN SUCURSAL SU ON DV.CODSUCURSAL = SU.CODSUCURSAL " & vbCrLf & _
         " INNER JOIN CLIENTES CL ON DV.CODCLIENTE = CL.CODCLIENTE " & vbCrLf & _
         " INNER JOIN TIPOCOMPROBANTE TC ON DV.CODCOMPROBANTE = TC.CODCOMPROBANTE " & vbCrLf & _
         " INNER JOIN MONEDA M ON DV.CODMONEDA = M.CODMONEDA " & vbCrLf & _
         " WHERE DV.CODEMPRESA =  " & EmpCodigo & " " & condicionesDevolucion & " " & vbCrLf & _
         " AND (SELECT COUNT(MA.CODDEVOLUCION) FROM MOVIASIENTOMOVI MA WHERE MA.CODDEVOLUCION = DV.CODDEVOLUCION) > 0 " & vbCrLf & _
         " ORDER BY ORDENFECHA, NUMCOMPROBANTE, NUMVENTA "

        ' The outer Try catches failures in building or executing the command. The inner Try
        ' catches failures while reading rows and filling the tables.
        Try
            cmd = New SqlCommand(sql, cnn)
            ' CommandTimeout is measured in seconds.
            cmd.CommandTimeout = 300000 'cadena adicionada-Gestion(22-09-2011)
            ' ExecuteReader keeps the connection busy until dar is closed in the inner Finally.
            dar = cmd.ExecuteReader
            Try
                Do While dar.Read
                    ' Each row of the query becomes one new "Detalle" row. Voided sales, active
                    ' sales and returns all use the same column mapping.
                    dr = ds.Tables("Detalle").NewRow
                    ' FECCOMPROBANTE arrives as dd/mm/yyyy text (style 103). CDate parses it with
                    ' the current culture, so the day, month and year below come out as intended
                    ' only where that culture reads the day first.
                    dr("Campo3") = CDate(dar("FECCOMPROBANTE")).Day
                    ' A voided row keeps its RUC and number but carries zero amounts. tipo decides
                    ' where the void mark goes: tipo 1 appends "(A)" to the voucher number, and
                    ' any other value appends " Anulado" to the RUC.
                    If dar("ANULADO") = 1 Then
                        If tipo = 1 Then
                            dr("Campo4") = dar("RUC")
                            dr("Campo7") = dar("NUMCOMPROBANTE") & "(A)"
                        Else
                            dr("Campo4") = dar("RUC") & " Anulado"
                            dr("Campo7") = dar("NUMCOMPROBANTE")
                        End If
                    Else
                        dr("Campo4") = dar("RUC")
                        dr("Campo7") = dar("NUMCOMPROBANTE")
                    End If
                    ' For returns, Campo2 gets the 0 the query put in NUMVENTA.
                    dr("Campo2") = dar("NUMVENTA")
                    dr("Campo5") = dar("CLIENTE")
                    ' Campo6 holds the month text returned by textomes followed by "/" and the
                    ' year. Numero5 keeps the numeric month, for example 3 for a date of
                    ' 15/03/2011.
                    dr("Campo6") = sentFuncion.textomes(CDate(dar("FECCOMPROBANTE")).Month) & "/" & CDate(dar("FECCOMPROBANTE")).Year
                    dr("Numero5") = CDate(dar("FECCOMPROBANTE")).Month
                    ' When the requested currency equals the row's own currency, the native
                    ' amounts are used. In that case TOTAL is copied as it comes, while the rate
                    ' columns and the exempt amount are rounded to candecimales places. Math.Round
                    ' with a digit count rounds a midpoint to the even digit, so 2.5 at 0 decimals
                    ' gives 2.
                    If codMoneda = dar("CODMONEDA") Then
                        dr("Numero1") = dar("TOTAL")
                        dr("Numero2") = Math.Round(dar("GRAVADA10"), candecimales)
                        dr("Numero7") = Math.Round(dar("IVA10"), candecimales)
                        dr("Numero3") = Math.Round(dar("GRAVADA5"), candecimales)
                        dr("Numero4") = Math.Round(dar("IVA5"), candecimales)
                        dr("Numero6") = Math.Round(dar("IMPORTEEXENTA"), candecimales)
                    Else
                        ' Otherwise the INF amounts, already multiplied by the row's rate in SQL,
                        ' are divided by cotizacionMonedaInf. For example, a GRAVADA10INF of
                        ' 7,000,000 with cotizacionMonedaInf = 7000 gives Numero2 = 1000. A voided
                        ' row has INF amounts of 0, so it stays at 0 in any currency.
                        dr("Numero1") = Math.Round(dar("TOTALINF") / cotizacionMonedaInf, candecimales)
                        dr("Numero2") = Math.Round(dar("GRAVADA10INF") / cotizacionMonedaInf, candecimales)
                        dr("Numero7") = Math.Round(dar("IVA10INF") / cotizacionMonedaInf, candecimales)
                        dr("Numero3") = Math.Round(dar("GRAVADA5INF") / cotizacionMonedaInf, candecimales)
                        dr("Numero4") = Math.Round(dar("IVA5INF") / cotizacionMonedaInf, candecimales)
                        dr("Numero6") = Math.Round(dar("IMPORTEEXENTAINF") / cotizacionMonedaInf, candecimales)
                    End If
                    ' Numero20 receives the sale's MODALIDADPAGO for active sales, 0 for voided
                    ' sales and 2 for returns. For an active sale with no matching VENTAS row, the
                    ' subquery yields NULL, which reaches the DataRow as DBNull.
                    dr("Numero20") = dar("MODALIDAD")
                    ds.Tables("Detalle").Rows.Add(dr)
                Loop
                ' The single "Cabecera" row is added only after every detail row has been read. If
                ' reading fails partway, no header row is written.
                dr = ds.Tables("Cabecera").NewRow
                dr("Campo1") = EmpDescripcion
                dr("Campo2") = rucEmpresa
                ' Numero10 passes the number of decimals used for rounding on to whoever consumes
                ' the DataSet.
                dr("Numero10") = candecimales
                ds.Tables("Cabecera").Rows.Add(dr)
            Catch ex As Exception
                ' A failure while filling the tables is shown in a message box and not rethrown.
                ' The rows added before the failure stay in ds.
                MsgBox(ex.ToString)
            Finally
                ' The reader is closed before the connection, because the connection cannot be
                ' released while the reader is still open. ser.Cerrar then runs here, and again in
                ' the outer Finally.
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try
        Catch ex As Exception
            ' This handler covers failures in creating or executing the command, which happen
            ' before any reader exists. In that case the inner Finally never runs, so the outer
            ' Finally is what calls ser.Cerrar.
            MsgBox(ex.ToString)
        Finally
            ser.Cerrar(cnn)
        End Try
        ' ds is returned even after an error, possibly with only the rows loaded from the XML file
        ' or only part of the query's rows. Callers get no signal of the failure other than the
        ' message box.
        Return ds

    End Function
#End Region

End Class
