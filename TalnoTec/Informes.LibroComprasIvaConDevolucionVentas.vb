Imports System.Data.SqlClient
Imports Funcion

Partial Public Class Informes


#Region "LIBRO COMPRA IVA CON DEVOLUCIONES DE VENTAS"

    ''' <summary>
    ''' Builds the dataset for a purchase VAT book that also subtracts sales returns. It loads the
    ''' report's table layout from the XML file at Direccion and runs one UNION ALL query over
    ''' purchases and returns. It then adds one Detalle row per result and a single Cabecera row
    ''' with company data and letterhead image. The query and the row loop share the class-level
    ''' cnn, cmd, dar and sql fields, so the first reader must be closed before the EMPRESA query
    ''' reuses cmd and dar on the same connection. For each row, the currency of that row decides
    ''' whether native or converted amounts are used. Errors are shown in a message box and the
    ''' dataset is still returned, filled up to the point of failure.
    ''' </summary>
    Function InfRangoLibroComprasIvaConDevolucionVentas(ByVal MostrarImagen As Boolean, _
                                            ByVal pagina_inicio As String, _
                                            ByVal Direccion As String, _
                                            ByVal EmpCodigo As Long, _
                                            ByVal EmpDescripcion As String, _
                                            ByVal rucEmpresa As String, _
                                            ByVal condiciones As String, _
                                            ByVal condicionesDevolucion As String, _
                                            ByVal candecimales As Integer, _
                                            ByVal codMoneda As Long, _
                                            ByVal cotizacionMonedaInf As Decimal) As DataSet

        Dim Ds As New DataSet
        ' The file at Direccion must define the Detalle and Cabecera tables with every Campo,
        ' Numero and Imagen1 column written below, or those assignments throw.
        Ds.ReadXml(Direccion)
        Dim fila As DataRow
        ' The connection from ser.Abrir lives in the shared cnn field; both the inner Finally and
        ' the outer Catch hand it back through ser.Cerrar.
        cnn = ser.Abrir
        sql = ""
        ' Four branches: purchases with ACCION other than 2, purchases with ACCION 2, live returns
        ' (ESTADO 0, only when some MOVIASIENTOMOVI row references them) and annulled returns
        ' (ESTADO 1). Result column names come from the first SELECT only, so later aliases such
        ' as CLIENTE or IMPORTEEXENTA are read below as PROVEEDOR and EXENTAS; keep every branch
        ' in the same column order. condiciones and condicionesDevolucion are pasted raw after the
        ' WHERE, so each must be empty or start with AND and use its branches' aliases (COM, T,
        ' PRO, SU, CC; or DV, SU, CL, TC, M).
        sql = " SELECT '1' as GRUPO, COM.CODCONCOMPRA AS CODCONCOMPRA, " & vbNewLine _
            & " RTRIM(COM.NUMCOMPRA) AS NUMCOMPRA, " & vbNewLine _
            & " RTRIM(T.NUMTIPOCOMPRO) AS NUMTIPOCOMPRO, " & vbNewLine _
            & " RTRIM(COM.NUMCOMPROBANTE) AS NUMCOMPROBANTE, " & vbNewLine _
            & " CONVERT(CHAR(10), COM.FECCOMPROBANTE, 103) AS FECCOMPROBANTE, " & vbNewLine _
            & " CAST(COM.FECCOMPROBANTE AS DATETIME) AS ORDENFECHA, " & vbNewLine _
            & " MONTH(COM.FECCOMPROBANTE) AS MES, " & vbNewLine _
            & " PRO.RUC AS RUC, " _
            & " (RTRIM(PRO.APELLIDO) + ' ' + RTRIM(PRO.NOMBRE)) AS PROVEEDOR, " & vbNewLine _
            & " COM.COTIZACION1 AS COTIZACION1, " & vbNewLine _
            & " COM.COTIZACION2 AS COTIZACION2, " & vbNewLine _
            & " COM.CODMONEDA AS CODMONEDA, 0 AS ANULADO, " & vbNewLine _
            & " COM.CODIVA AS CODIVA, COM.ACCION AS ACCION, " & vbNewLine _
            & " COM.IMPORTEBASEIMPO AS GRAVADAS, " & vbNewLine _
            & " COM.IMPORTEBASEIMPO * COM.COTIZACION1 AS GRAVADASINF, " & vbNewLine _
            & vbNewLine _
            & " ISNULL((SELECT SUM(M.IMPORTE - M.IMPUESTO) FROM MAGICIVA M, IVA I,CONCOMPRAS C " & vbNewLine _
            & " WHERE C.CODCONCOMPRA = M.CODCONCOMPRA AND M.CODIVA = I.CODIVA AND I.PORCENTAJEIVA = 10.00000 AND C.CODCONCOMPRA = COM.CODCONCOMPRA),0) AS GRAVADA10, " & vbNewLine _
            & " ISNULL((SELECT SUM((M.IMPORTE - M.IMPUESTO) * C.COTIZACION1) FROM MAGICIVA M, IVA I,CONCOMPRAS C " & vbNewLine _
            & " WHERE C.CODCONCOMPRA = M.CODCONCOMPRA AND M.CODIVA = I.CODIVA AND I.PORCENTAJEIVA = 10.00000 AND C.CODCONCOMPRA = COM.CODCONCOMPRA),0) AS GRAVADA10INF, " & vbNewLine _
            & " ISNULL((SELECT SUM(M.IMPORTE - M.IMPUESTO) FROM MAGICIVA M, IVA I,CONCOMPRAS C " & vbNewLine _
            & " WHERE C.CODCONCOMPRA = M.CODCONCOMPRA AND M.CODIVA = I.CODIVA AND I.PORCENTAJEIVA =  5.00000 AND C.CODCONCOMPRA = COM.CODCONCOMPRA),0) AS GRAVADA5, " & vbNewLine _
            & " ISNULL((SELECT SUM((M.IMPORTE - M.IMPUESTO) * C.COTIZACION1) FROM MAGICIVA M, IVA I,CONCOMPRAS C " & vbNewLine _
            & " WHERE C.CODCONCOMPRA = M.CODCONCOMPRA AND M.CODIVA = I.CODIVA AND I.PORCENTAJEIVA =  5.00000 AND C.CODCONCOMPRA = COM.CODCONCOMPRA),0) AS GRAVADA5INF, " & vbNewLine _
            & vbNewLine _
            & " COM.IMPORTEIVA  AS IMPUESTOS, COM.IMPORTEIVA * COM.COTIZACION1 AS IMPUESTOSINF, " & vbNewLine _
            & " COM.IMPORTEEXENTA AS EXENTAS, COM.IMPORTEEXENTA * COM.COTIZACION1 AS EXENTASINF, " & vbNewLine _
            & " COM.IMPORTEBASEIMPO + COM.IMPORTEIVA + COM.IMPORTEEXENTA AS TOTAL, " & vbNewLine _
            & " (COM.IMPORTEBASEIMPO + COM.IMPORTEIVA + COM.IMPORTEEXENTA) * COM.COTIZACION1  AS TOTALINF, " & vbNewLine _
            & " ISNULL((SELECT SUM(M.IMPUESTO) FROM MAGICIVA M, IVA I,CONCOMPRAS C " & vbNewLine _
            & " WHERE C.CODCONCOMPRA = M.CODCONCOMPRA AND M.CODIVA = I.CODIVA AND I.PORCENTAJEIVA = 10.00000 AND C.CODCONCOMPRA = COM.CODCONCOMPRA),0) AS IVA10, " & vbNewLine _
            & " ISNULL((SELECT SUM(M.IMPUESTO * C.COTIZACION1) FROM MAGICIVA M, IVA I,CONCOMPRAS C " & vbNewLine _
            & " WHERE C.CODCONCOMPRA = M.CODCONCOMPRA AND M.CODIVA = I.CODIVA AND I.PORCENTAJEIVA = 10.00000 AND C.CODCONCOMPRA = COM.CODCONCOMPRA),0) AS IVA10INF, " & vbNewLine _
            & " ISNULL((SELECT SUM(M.IMPUESTO) FROM MAGICIVA M, IVA I,CONCOMPRAS C " & vbNewLine _
            & " WHERE C.CODCONCOMPRA = M.CODCONCOMPRA AND M.CODIVA = I.CODIVA AND I.PORCENTAJEIVA =  5.00000 AND C.CODCONCOMPRA = COM.CODCONCOMPRA),0) AS IVA5, " & vbNewLine _
            & " ISNULL((SELECT SUM(M.IMPUESTO * C.COTIZACION1) FROM MAGICIVA M, IVA I,CONCOMPRAS C " & vbNewLine _
            & " WHERE C.CODCONCOMPRA = M.CODCONCOMPRA AND M.CODIVA = I.CODIVA AND I.PORCENTAJEIVA =  5.00000 AND C.CODCONCOMPRA = COM.CODCONCOMPRA),0) AS IVA5INF " & vbNewLine _
            & " FROM CONCOMPRAS COM " & vbNewLine _
            & " INNER JOIN PROVEEDOR PRO ON PRO.CODPROVEEDOR = COM.CODPROVEEDOR " & vbNewLine _
            & " INNER JOIN TIPOCOMPROBANTE T ON COM.CODCOMPROBANTE = T.CODCOMPROBANTE " & vbNewLine _
            & " INNER JOIN SUCURSAL SU ON COM.CODSUCURSAL = SU.CODSUCURSAL " & vbNewLine _
            & " INNER JOIN CENTROCOSTO CC ON  COM.CODCENTRO = CC.CODCENTRO " & vbNewLine _
            & " WHERE COM.CODEMPRESA =   " & EmpCodigo & " " & vbNewLine _
            & " AND T.OTROS = 0  AND ACCION <> 2   " & condiciones & " " & vbNewLine _
            & " UNION ALL " & vbNewLine _
            & " /*Importaciones */ " & vbNewLine _
            & " SELECT '1' as GRUPO, COM.CODCONCOMPRA AS CODCONCOMPRA, " & vbNewLine _
            & " RTRIM(COM.NUMCOMPRA) AS NUMCOMPRA, " & vbNewLine _
            & " RTRIM(T.NUMTIPOCOMPRO) AS NUMTIPOCOMPRO, " & vbNewLine _
            & " RTRIM(COM.NUMCOMPROBANTE) AS NUMCOMPROBANTE, " & vbNewLine _
            & " CONVERT(CHAR(10), COM.FECCOMPROBANTE, 103) AS FECCOMPROBANTE, " & vbNewLine _
            & " CAST(COM.FECCOMPROBANTE AS DATETIME) AS ORDENFECHA, " & vbNewLine _
            & " MONTH(COM.FECCOMPROBANTE) AS MES,  " & vbNewLine _
            & " PRO.RUC AS RUC, " _
            & " (RTRIM(PRO.APELLIDO) + ' ' + RTRIM(PRO.NOMBRE)) AS PROVEEDOR, " & vbNewLine _
            & " COM.COTIZACION1 AS COTIZACION1, " & vbNewLine _
            & " COM.COTIZACION2 AS COTIZACION2, " & vbNewLine _
            & " COM.CODMONEDA AS CODMONEDA, " _
            & " 0 AS ANULADO, " & vbNewLine _
            & " COM.CODIVA AS CODIVA, COM.ACCION AS ACCION, " & vbNewLine _
            & " COM.IMPORTEGRABADA - COM.IMPORTEIVA AS GRAVADAS, " & vbNewLine _
            & " (COM.IMPORTEGRABADA - COM.IMPORTEIVA) * COM.COTIZACION1 AS GRAVADASINF, " & vbNewLine _
            & vbNewLine _
            & " ISNULL((SELECT SUM(M.IMPORTE - M.IMPUESTO) FROM MAGICIVA M, IVA I,CONCOMPRAS C " & vbNewLine _
            & " WHERE C.CODCONCOMPRA = M.CODCONCOMPRA AND M.CODIVA = I.CODIVA AND I.PORCENTAJEIVA = 10.00000 AND C.CODCONCOMPRA = COM.CODCONCOMPRA),0) AS IVA10, " & vbNewLine _
            & " ISNULL((SELECT SUM((M.IMPORTE - M.IMPUESTO) * C.COTIZACION1) FROM MAGICIVA M, IVA I,CONCOMPRAS C " & vbNewLine _
            & " WHERE C.CODCONCOMPRA = M.CODCONCOMPRA AND M.CODIVA = I.CODIVA AND I.PORCENTAJEIVA = 10.00000 AND C.CODCONCOMPRA = COM.CODCONCOMPRA),0) AS IVA10INF, " & vbNewLine _
            & " ISNULL((SELECT SUM(M.IMPORTE - M.IMPUESTO) FROM MAGICIVA M, IVA I,CONCOMPRAS C " & vbNewLine _
            & " WHERE C.CODCONCOMPRA = M.CODCONCOMPRA AND M.CODIVA = I.CODIVA AND I.PORCENTAJEIVA =  5.00000 AND C.CODCONCOMPRA = COM.CODCONCOMPRA),0) AS IVA5, " & vbNewLine _
            & " ISNULL((SELECT SUM((M.IMPORTE - M.IMPUESTO) * C.COTIZACION1) FROM MAGICIVA M, IVA I,CONCOMPRAS C " & vbNewLine _
            & " WHERE C.CODCONCOMPRA = M.CODCONCOMPRA AND M.CODIVA = I.CODIVA AND I.PORCENTAJEIVA =  5.00000 AND C.CODCONCOMPRA = COM.CODCONCOMPRA),0) AS IVA5INF, " & vbNewLine _
            & vbNewLine _
            & " COM.IMPORTEIVA  AS IMPUESTOS, COM.IMPORTEIVA * COM.COTIZACION1 AS IMPUESTOSINF, " & vbNewLine _
            & " COM.IMPORTEEXENTA AS EXENTAS, COM.IMPORTEEXENTA * COM.COTIZACION1 AS EXENTASINF, " & vbNewLine _
            & " COM.IMPORTEGRABADA + COM.IMPORTEEXENTA AS TOTAL, " & vbNewLine _
            & " (COM.IMPORTEGRABADA + COM.IMPORTEEXENTA) * COM.COTIZACION1 AS TOTALINF, " & vbNewLine _
            & " ISNULL((SELECT SUM(M.IMPUESTO) FROM MAGICIVA M, IVA I,CONCOMPRAS C " & vbNewLine _
            & " WHERE C.CODCONCOMPRA = M.CODCONCOMPRA AND M.CODIVA = I.CODIVA AND I.PORCENTAJEIVA = 10.00000 AND C.CODCONCOMPRA = COM.CODCONCOMPRA),0) AS IVA10, " & vbNewLine _
            & " ISNULL((SELECT SUM(M.IMPUESTO * C.COTIZACION1) FROM MAGICIVA M, IVA I,CONCOMPRAS C " & vbNewLine _
            & " WHERE C.CODCONCOMPRA = M.CODCONCOMPRA AND M.CODIVA = I.CODIVA AND I.PORCENTAJEIVA = 10.00000 AND C.CODCONCOMPRA = COM.CODCONCOMPRA),0) AS IVA10INF, " & vbNewLine _
            & " ISNULL((SELECT SUM(M.IMPUESTO) FROM MAGICIVA M, IVA I,CONCOMPRAS C " & vbNewLine _
            & " WHERE C.CODCONCOMPRA = M.CODCONCOMPRA AND M.CODIVA = I.CODIVA AND I.PORCENTAJEIVA =  5.00000 AND C.CODCONCOMPRA = COM.CODCONCOMPRA),0) AS IVA5, " & vbNewLine _
            & " ISNULL((SELECT SUM(M.IMPUESTO * C.COTIZACION1) FROM MAGICIVA M, IVA I,CONCOMPRAS C " & vbNewLine _
            & " WHERE C.CODCONCOMPRA = M.CODCONCOMPRA AND M.CODIVA = I.CODIVA AND I.PORCENTAJEIVA =  5.00000 AND C.CODCONCOMPRA = COM.CODCONCOMPRA),0) AS IVA5INF " & vbNewLine _
            & " FROM CONCOMPRAS COM " & vbNewLine _
            & " INNER JOIN PROVEEDOR PRO ON PRO.CODPROVEEDOR = COM.CODPROVEEDOR " & vbNewLine _
            & " INNER JOIN TIPOCOMPROBANTE T ON COM.CODCOMPROBANTE = T.CODCOMPROBANTE " & vbNewLine _
            & " INNER JOIN SUCURSAL SU ON COM.CODSUCURSAL = SU.CODSUCURSAL " & vbNewLine _
            & " INNER JOIN CENTROCOSTO CC ON  COM.CODCENTRO = CC.CODCENTRO " & vbNewLine _
            & " WHERE COM.CODEMPRESA = " & EmpCodigo & " " _
            & " AND T.OTROS = 0  AND COM.ACCION = 2 " & condiciones & " " & vbNewLine _
            & " UNION ALL " & vbNewLine _
            & " /*DEVOLUCIONES DEL SISTEMA DE STOCK*/ " & vbNewLine _
            & " SELECT '2' as GRUPO, DV.CODDEVOLUCION AS CODCONVENTAS, " & vbNewLine _
            & " 0 AS NUMCOMPRA, RTRIM(TC.NUMTIPOCOMPRO) AS NUMTIPOCOMPRO, RTRIM(DV.NUMDEVOLUCION) AS NUMCOMPROBANTE, " & vbNewLine _
            & " CONVERT(VARCHAR(10), DV.FECHADEVOLUCION, 103) AS FECCOMPROBANTE, " & vbNewLine _
            & " CAST(DV.FECHADEVOLUCION AS DATETIME) AS ORDENFECHA, " & vbNewLine _
            & " MONTH(DV.FECHADEVOLUCION) AS MES, RTRIM(CL.RUC) AS RUC, " & vbNewLine _
            & " LTRIM(RTRIM(CL.APELLIDO) + ' ' + RTRIM(CL.NOMBRE)) AS CLIENTE, " & vbNewLine _
            & " DV.COTIZACION1 AS COTIZACION1, DV.COTIZACION2 AS COTIZACION2, " _
            & " M.CODMONEDA AS CODMONEDA," _
            & " 0 AS ANULADO, " & vbNewLine _
            & " 0 AS CODIVA, 0 AS ACCION, " & vbNewLine _
            & " -(DV.TOTALGRAVADA- DV.TOTALIVA) AS GRAVADAS, " & vbNewLine _
            & " -(DV.TOTALGRAVADA- DV.TOTALIVA) * DV.COTIZACION1 AS GRAVADASINF, " & vbNewLine _
            & vbNewLine _
            & " - ISNULL((SELECT SUM(DVD.PRECIOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE ) " & vbNewLine _
            & " FROM DEVOLUCIONDETALLE DVD " & vbNewLine _
            & " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbNewLine _
            & " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA AND I.CODEMPRESA = P.CODEMPRESA " & vbNewLine _
            & " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 10), 0) AS GRAVADA10, " & vbNewLine _
            & " - (ISNULL((SELECT SUM(DVD.PRECIOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE ) " & vbNewLine _
            & " FROM DEVOLUCIONDETALLE DVD " & vbNewLine _
            & " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbNewLine _
            & " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA AND I.CODEMPRESA = P.CODEMPRESA " & vbNewLine _
            & " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 10), 0) * DV.COTIZACION1) AS GRAVADA10INF, " & vbNewLine _
            & " - ISNULL((SELECT SUM(DVD.PRECIOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE ) " & vbNewLine _
            & " FROM DEVOLUCIONDETALLE DVD " & vbNewLine _
            & " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbNewLine _
            & " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA AND I.CODEMPRESA = P.CODEMPRESA " & vbNewLine _
            & " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 5), 0) AS GRAVADA5, " & vbNewLine _
            & " - (ISNULL((SELECT SUM(DVD.PRECIOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE ) " & vbNewLine _
            & " FROM DEVOLUCIONDETALLE DVD " & vbNewLine _
            & " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbNewLine _
            & " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA AND I.CODEMPRESA = P.CODEMPRESA " & vbNewLine _
            & " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 5), 0) * DV.COTIZACION1)  AS GRAVADA5INF, " & vbNewLine _
            & vbNewLine _
            & " - DV.TOTALIVA AS IMPORTEIVA, (- DV.TOTALIVA * DV.COTIZACION1) AS IMPORTEIVAINF, " & vbNewLine _
            & " - DV.TOTALEXENTA AS IMPORTEEXENTA, (- DV.TOTALEXENTA  * DV.COTIZACION1) AS IMPORTEEXENTAINF, " & vbNewLine _
            & " - (DV.TOTALEXENTA + DV.TOTALGRAVADA - DV.TOTALDESCUENTO) AS TOTAL, " & vbNewLine _
            & " - (DV.TOTALEXENTA + DV.TOTALGRAVADA - DV.TOTALDESCUENTO) * DV.COTIZACION1 AS TOTALINF, " & vbNewLine _
            & " - ISNULL((SELECT SUM(DVD.PRECIOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE * I.PORCENTAJEIVA / 100) " & vbNewLine _
            & " FROM DEVOLUCIONDETALLE DVD " & vbNewLine _
            & " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbNewLine _
            & " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA AND I.CODEMPRESA = P.CODEMPRESA " & vbNewLine _
            & " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 10), 0) AS IVA10, " & vbNewLine _
            & " - (ISNULL((SELECT SUM(DVD.PRECIOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE * I.PORCENTAJEIVA / 100) " & vbNewLine _
            & " FROM DEVOLUCIONDETALLE DVD " & vbNewLine _
            & " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbNewLine _
            & " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA AND I.CODEMPRESA = P.CODEMPRESA " & vbNewLine _
            & " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 10), 0) * DV.COTIZACION1) AS IVA10INF, " & vbNewLine _
            & " - ISNULL((SELECT SUM(DVD.PRECIOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE * I.PORCENTAJEIVA / 100) " & vbNewLine _
            & " FROM DEVOLUCIONDETALLE DVD " & vbNewLine _
            & " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbNewLine _
            & " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA AND I.CODEMPRESA = P.CODEMPRESA " & vbNewLine _
            & " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 5), 0) AS IVA5, " & vbNewLine _
            & " - (ISNULL((SELECT SUM(DVD.PRECIOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE * I.PORCENTAJEIVA / 100) " & vbNewLine _
            & " FROM DEVOLUCIONDETALLE DVD " & vbNewLine _
            & " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbNewLine _
            & " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA AND I.CODEMPRESA = P.CODEMPRESA " & vbNewLine _
            & " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 5), 0) * DV.COTIZACION1)  AS IVA5INF " & vbNewLine _
            & " FROM DEVOLUCION DV INNER JOIN SUCURSAL SU ON DV.CODSUCURSAL = SU.CODSUCURSAL " & vbNewLine _
            & " INNER JOIN CLIENTES CL ON DV.CODCLIENTE = CL.CODCLIENTE " & vbNewLine _
            & " INNER JOIN TIPOCOMPROBANTE TC ON DV.CODCOMPROBANTE = TC.CODCOMPROBANTE " & vbNewLine _
            & " INNER JOIN MONEDA M ON DV.CODMONEDA = M.CODMONEDA " & vbNewLine _
            & " WHERE DV.ESTADO = 0 AND DV.CODEMPRESA = " & EmpCodigo & " " & condicionesDevolucion & " " & vbNewLine _
            & " AND (SELECT COUNT(MA.CODDEVOLUCION) FROM MOVIASIENTOMOVI MA WHERE MA.CODDEVOLUCION = DV.CODDEVOLUCION) > 0 " & vbNewLine _
            & "   " & vbNewLine _
            & " UNION ALL " & vbNewLine _
            & " /*DEVOLUCIONES ANULADAS DEL SISTEMA DE STOCK*/ " & vbNewLine _
            & " SELECT '2' as GRUPO, DV.CODDEVOLUCION AS CODCONVENTAS, " & vbNewLine _
            & " 0 AS NUMCOMPRA, RTRIM(TC.NUMTIPOCOMPRO) AS NUMTIPOCOMPRO, RTRIM(DV.NUMDEVOLUCION) AS NUMCOMPROBANTE, " & vbNewLine _
            & " CONVERT(VARCHAR(10), DV.FECHADEVOLUCION, 103) AS FECCOMPROBANTE, " & vbNewLine _
            & " CAST(DV.FECHADEVOLUCION AS DATETIME) AS ORDENFECHA, " & vbNewLine _
            & " MONTH(DV.FECHADEVOLUCION) AS MES, RTRIM(CL.RUC) AS RUC, " & vbNewLine _
            & " '(Anulado)' + ' ' + LTRIM(RTRIM(CL.APELLIDO) + ' ' + RTRIM(CL.NOMBRE)) AS CLIENTE, " & vbNewLine _
            & " 0 AS COTIZACION1, 0 AS COTIZACION2," _
            & " M.CODMONEDA AS CODMONEDA," _
            & " DV.ESTADO AS ANULADO, " & vbNewLine _
            & " 0 AS IMPORTEGRAVADA,  0 AS IMPORTEGRAVADAINF, " & vbNewLine _
            & " 0 AS IMPORTEIVA, 0 AS IMPORTEIVAINF, " & vbNewLine _
            & " 0 AS IMPORTEEXENTA, 0 AS IMPORTEEXENTAINF, " & vbNewLine _
            & " 0 AS TOTAL, " & vbNewLine _
            & " 0 AS TOTALINF, " & vbNewLine _
            & " 0 AS TOTALGRAVADA, " & vbNewLine _
            & " 0 AS TOTALGRAVADAINF, " & vbNewLine _
            & vbNewLine _
            & " 0 AS GRAVADA10, " & vbNewLine _
            & " 0 GRAVADA10INF, " & vbNewLine _
            & " 0 AS GRAVADA5, " & vbNewLine _
            & " 0 AS GRAVADA5INF, " & vbNewLine _
            & vbNewLine _
            & " 0 AS IVA10, " & vbNewLine _
            & " 0 AS IVA10INF, " & vbNewLine _
            & " 0 AS IVA5, " & vbNewLine _
            & " 0 AS IVA5INF " & vbNewLine _
            & " FROM DEVOLUCION DV INNER JOIN SUCURSAL SU ON DV.CODSUCURSAL = SU.CODSUCURSAL " & vbNewLine _
            & " INNER JOIN CLIENTES CL ON DV.CODCLIENTE = CL.CODCLIENTE " & vbNewLine _
            & " INNER JOIN TIPOCOMPROBANTE TC ON DV.CODCOMPROBANTE = TC.CODCOMPROBANTE " & vbNewLine _
            & " INNER JOIN MONEDA M ON DV.CODMONEDA = M.CODMONEDA " & vbNewLine _
            & " WHERE DV.ESTADO = 1 AND DV.CODEMPRESA = " & EmpCodigo & " " & condicionesDevolucion & " " & vbNewLine _
            & " ORDER BY ORDENFECHA, NUMCOMPROBANTE, NUMCOMPRA "

        ' The outer Try catches failures creating or executing the main command; the inner Try
        ' covers reading rows and the header query, and its Finally closes the reader and the
        ' connection.
        Try
            cmd = New SqlCommand(sql, cnn)
            ' CommandTimeout is in seconds, so this value lets the union with its many correlated
            ' subqueries run far past the 30-second default instead of failing.
            cmd.CommandTimeout = 600000
            dar = cmd.ExecuteReader
            Try
                While dar.Read
                    ' A new Detalle row is built per result row and only attached to the table at
                    ' the end of the iteration.
                    fila = Ds.Tables("Detalle").NewRow

                    ' GRUPO is '1' for both purchase branches and '2' for both return branches, so
                    ' the label separates purchases from sales returns in the output.
                    If dar("GRUPO") = "1" Then
                        fila("Campo1") = dar("GRUPO") + " - COMPRAS DEL MES"
                    Else
                        fila("Campo1") = dar("GRUPO") + " - DEVOLUCIONES DE VENTAS DEL MES"
                    End If
                    fila("Campo2") = dar("NUMCOMPRA")
                    fila("Campo2") = dar("NUMCOMPROBANTE")
                    ' Rows arrive ordered by ORDENFECHA, the real datetime, rather than by this
                    ' dd/mm/yyyy text, which would sort by day first and mix months.
                    fila("Campo3") = dar("FECCOMPROBANTE")
                    ' For return rows this column holds the client name, because the UNION takes
                    ' the name PROVEEDOR from the first branch.
                    fila("Campo4") = dar("PROVEEDOR")
                    fila("Campo5") = dar("RUC")
                    fila("Campo10") = dar("NUMTIPOCOMPRO")
                    ' CDate parses the dd/mm/yyyy text (style 103), which relies on the current
                    ' culture reading day before month; Campo6 gets sentFuncion.textomes for the
                    ' month number, Campo7 the year and Numero5 the month number.
                    fila("Campo6") = sentFuncion.textomes(CDate(dar("FECCOMPROBANTE")).Month)
                    fila("Campo7") = CDate(dar("FECCOMPROBANTE")).Year
                    fila("Numero5") = CDate(dar("FECCOMPROBANTE")).Month
                    ' Campo8 and Campo9 are set to empty strings rather than left without a value.
                    fila("Campo8") = ""
                    fila("Campo9") = ""
                    ' When the row's currency equals codMoneda, native amounts are copied;
                    ' otherwise the INF columns, already multiplied by the row's COTIZACION1 in
                    ' the query, are divided by cotizacionMonedaInf. Example: GRAVADA10 100 at
                    ' COTIZACION1 7000 gives GRAVADA10INF 700000; with cotizacionMonedaInf 7000
                    ' Numero9 becomes 100, with 1 it becomes 700000.
                    If codMoneda = dar("CODMONEDA") Then
                        ' Numero1 is the 5% base and Numero9 the 10% base. For purchases each is
                        ' the sum of IMPORTE - IMPUESTO over MAGICIVA lines whose IVA code has
                        ' that percentage. For returns it is minus the sum of PRECIOBRUTO *
                        ' CANTIDADDEVUELTA / COHEFICIENTE over detail lines at that rate, with the
                        ' IVA row matched by percentage and product company. Example: price 110,
                        ' quantity 2, coefficient 1.1 gives -200.
                        fila("Numero1") = dar("GRAVADA5")
                        fila("Numero9") = dar("GRAVADA10")
                        ' Tax per rate: purchases sum IMPUESTO of the matching MAGICIVA lines, and
                        ' returns take the base times PORCENTAJEIVA / 100, so the example above
                        ' gives -20. These are rounded to candecimales, while the two base columns
                        ' above are copied unrounded.
                        fila("Numero2") = Math.Round(dar("IVA10"), candecimales)
                        fila("Numero7") = Math.Round(dar("IVA5"), candecimales)
                        fila("Numero3") = Math.Round(dar("EXENTAS"), candecimales)
                        ' Purchases total IMPORTEBASEIMPO + IMPORTEIVA + IMPORTEEXENTA when ACCION
                        ' is not 2, or IMPORTEGRABADA + IMPORTEEXENTA when it is 2. Returns give
                        ' minus (TOTALEXENTA + TOTALGRAVADA - TOTALDESCUENTO), so their negative
                        ' figures lower the book's sums.
                        fila("Numero4") = Math.Round(dar("TOTAL"), candecimales)
                        ' Numero6 is filled only for ACCION 2 purchases, with IMPORTEGRABADA -
                        ' IMPORTEIVA. Every return row carries a literal 0 in the ACCION position,
                        ' so it gets 0 here.
                        If dar("ACCION") = 2 Then
                            fila("Numero6") = Math.Round(dar("GRAVADAS"), candecimales)
                        Else
                            fila("Numero6") = 0
                        End If
                    Else
                        ' Annulled returns have COTIZACION1 0 and every amount column a literal 0,
                        ' so they contribute zero in either branch and only their label and number
                        ' show. Rounding is applied after the division, so the converted figure
                        ' keeps candecimales places.
                        fila("Numero1") = Math.Round((dar("GRAVADA5INF") / cotizacionMonedaInf), candecimales)
                        fila("Numero9") = Math.Round((dar("GRAVADA10INF") / cotizacionMonedaInf), candecimales)
                        fila("Numero2") = Math.Round((dar("IVA10INF") / cotizacionMonedaInf), candecimales)
                        fila("Numero7") = Math.Round((dar("IVA5INF") / cotizacionMonedaInf), candecimales)
                        fila("Numero3") = Math.Round((dar("EXENTASINF") / cotizacionMonedaInf), candecimales)
                        fila("Numero4") = Math.Round((dar("TOTALINF") / cotizacionMonedaInf), candecimales)
                        If dar("ACCION") = 2 Then
                            fila("Numero6") = Math.Round((dar("GRAVADASINF") / cotizacionMonedaInf), candecimales)
                        Else
                            fila("Numero6") = 0
                        End If

                    End If
                    ' membrete3 is a shared field that is not assigned in this function, so each
                    ' detail row gets whatever image the class already holds, and only when images
                    ' are requested and it is not Nothing.
                    If MostrarImagen = True Then
                        If Not membrete3 Is Nothing Then
                            fila("Imagen1") = membrete3
                        End If

                    End If
                    ' Adding the row here means a failure in any assignment above leaves that row
                    ' out, while earlier rows stay in the table.
                    Ds.Tables("Detalle").Rows.Add(fila)
                End While
                ' The first reader must be closed before the EMPRESA query, because the connection
                ' can have only one open reader at a time unless multiple active result sets are
                ' enabled.
                dar.Close()
                'cargamos los datos de la empresa
                fila = Ds.Tables("Cabecera").NewRow
                ' Cabecera gets one row with the company name, its RUC and pagina_inicio. The
                ' lowercase numero1 still finds a Numero1 column, because DataTable column lookup
                ' by name falls back to case-insensitive matching.
                fila("Campo1") = EmpDescripcion
                fila("Campo2") = rucEmpresa
                fila("numero1") = pagina_inicio
                sql = ""
                ' Five letterhead columns are selected, but only MEMBRETE4 is read below.
                sql = "SELECT MEMBRETE2, MEMBRETE3, MEMBRETE4, MEMBRETE5, MEMBRETE6 " _
                        + "FROM EMPRESA WHERE CODEMPRESA = " & EmpCodigo & " "
                cmd = New SqlCommand(sql, cnn)
                cmd.CommandTimeout = 600000000
                dar = cmd.ExecuteReader
                ' The reader is opened even when MostrarImagen is False but is then never read;
                ' the Finally closes it either way. If several EMPRESA rows match, the last
                ' non-null MEMBRETE4 wins, and it also stays in the shared membrete4 field
                ' afterwards.
                If MostrarImagen = True Then
                    While dar.Read
                        ' Checking for DBNull first keeps a database null out of the membrete4
                        ' field and out of the header image.
                        If Not IsDBNull(dar("MEMBRETE4")) Then
                            membrete4 = dar("MEMBRETE4")
                            If Not membrete4 Is Nothing Then
                                fila("Imagen1") = membrete4
                            End If
                        End If
                    End While
                End If
                ' The header row is added even when no image was found or images were not
                ' requested.
                Ds.Tables("Cabecera").Rows.Add(fila)
            Catch ex As System.Exception
                ' An error here shows the full exception text to the user. Detalle keeps the rows
                ' added so far, and Cabecera may be missing its row.
                MsgBox(ex.ToString)
            Finally
                ' This closes whichever reader dar holds at that point, which is the EMPRESA
                ' reader on success, then closes the connection and hands it to ser.Cerrar.
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try
        Catch ex As System.Exception
            ' This is reached when creating or executing the main command fails. The inner Finally
            ' never ran in that case, so ser.Cerrar is the only release of the connection on this
            ' path.
            MsgBox(ex.ToString)
            ser.Cerrar(cnn)
        End Try
        ' The dataset is returned on every path, with no rows or only some rows after an error, so
        ' callers cannot tell success from failure by the return value alone.
        Return Ds
    End Function

#End Region

End Class
