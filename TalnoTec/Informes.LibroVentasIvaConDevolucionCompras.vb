Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Math
Partial Public Class Informes

    ''' <summary>
    ''' Fills the layout read from Direccion with one Detalle row per sale or purchase return and
    ''' one Cabecera row for the company. The condition strings are pasted into the SQL as they are,
    ''' each right after a complete predicate, so a non-empty one must begin with a connector such
    ''' as AND. condiciones, condicionesConsolidados and CondicionesComprobantes go into both sales
    ''' SELECTs, where V is the sales alias. CondicionesDevolucion goes only into the returns
    ''' SELECT, where DV is the alias. Errors raised after the connection opens are shown in a
    ''' message box instead of reaching the caller.
    ''' </summary>
    Public Function InfRangoLibroVentasIvaConDevolucionComprasUltimo(ByVal MostrarImagen As Boolean, ByVal pagina_inicio As String, ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal rucEmpresa As String, ByVal condiciones As String, ByVal CondicionesDevolucion As String, ByVal candecimales As Integer, ByVal codMoneda As Long, ByVal cotizacionMonedaInf As Decimal, ByVal CondicionesComprobantes As String, ByVal condicionesConsolidados As String) As DataSet
        ' A new DataSet is created on every call, so no rows carry over. The layout must define
        ' Detalle and Cabecera tables with the Campo, Numero and Imagen1 columns written below.
        Dim dts As DataSet = New DataSet
        dts.ReadXml(Direccion)

        ' ser is not assigned in this method, so it must already hold an instance. This call sits
        ' outside both Try blocks, so a failure to open the connection reaches the caller rather
        ' than a message box.
        cnn = ser.Abrir
        ' The query joins three SELECTs with UNION ALL. Annulled sales come as group 1 with every
        ' amount 0 and the client prefixed by "(Anulado)". Valid sales come as group 1 with their
        ' amounts. Purchase returns come as group 2 with negated amounts, and only when at least
        ' one MOVIASIENTOMOVI row points at them. Every branch requires TC.OTROS = 0. Column names
        ' come from the first SELECT and values match by position, so the returns' PROVEEDOR is
        ' read as CLIENTE, EXENTAS as IMPORTEEXENTA and GRAVADAS as TOTALGRAVADA.
        sql = ""
        ' Sales per-rate figures are taken from VENTASDETALLE. The net line price is the gross
        ' price minus DESC percent. IVA10 is that price divided by 11 and GRAVADA10 is that price
        ' divided by 1.1, both times quantity. Each line is rounded to 5 decimals before the sum.
        ' For example, one unit at 11000 with DESC 0 gives IVA10 1000 and GRAVADA10 10000, and at
        ' 10500 with rate 5 it gives IVA5 500 and GRAVADA5 10000. ORDER BY covers the whole union,
        ' and NUMCOMPROBANTE is text there, so "10" sorts before "9".
        sql = vbCrLf & _
        " DECLARE @CODCLIENTEGENERAL NUMERIC(18) " & vbCrLf & _
        " SET @CODCLIENTEGENERAL = (SELECT ISNULL(CLIENTE,0) FROM VENTASCONFIG WHERE CODEMPRESA = " & EmpCodigo & ") " & vbCrLf & _
        " SELECT '1' AS GRUPO, V.CODCONVENTAS AS CODCONVENTAS, " & vbCrLf & _
        " V.NUMVENTA AS NUMVENTA, " & vbCrLf & _
        " RTRIM(TC.NUMTIPOCOMPRO) AS NUMTIPOCOMPRO, " & vbCrLf & _
        " RTRIM(V.NUMCOMPROBANTE) AS NUMCOMPROBANTE, " & vbCrLf & _
        " CONVERT(VARCHAR(10), V.FECCOMPROBANTE, 103) AS FECCOMPROBANTE, " & vbCrLf & _
        " CAST(V.FECCOMPROBANTE AS DATETIME) AS ORDENFECHA, " & vbCrLf & _
        " MONTH(V.FECCOMPROBANTE) AS MES, " & vbCrLf & _
        " RTRIM(RUC)  AS RUC, " & vbCrLf & _
        " (SELECT ISNULL(RTRIM(TIMBRADO),'') FROM VENTAS VV WHERE VV.CODVENTA = V.CODVENTA)  AS TIMBRADO, " & vbCrLf & _
        " '(Anulado)' + ' ' + RTRIM(CL.APELLIDO) + ' ' + RTRIM(CL.NOMBRE)  AS CLIENTE, " & vbCrLf & _
        " V.CODMONEDA AS CODMONEDA, " & vbCrLf & _
        " 0 AS COTIZACION1, 0 AS COTIZACION2, " & vbCrLf & _
        " V.ANULADO AS ANULADO, " & vbCrLf & _
        " 0 AS IMPORTEEXENTA, 0 AS IMPORTEEXENTAINF, " & vbCrLf & _
        " 0 AS IMPORTEGRAVADA, 0  AS IMPORTEGRAVADAINF, " & vbCrLf & _
        " 0 AS IMPORTEIV, 0 AS IMPORTEIVAINF, " & vbCrLf & _
        " 0 AS IMPORTEBASEIMPONIBLE, 0 AS IMPORTEBASEIMPONIBLEINF, " & vbCrLf & _
        " 0 AS TOTAL, " & vbCrLf & _
        " 0 AS TOTALINF, " & vbCrLf & _
        " 0 AS TOTALGRAVADA, " & vbCrLf & _
        " 0 AS TOTALGRAVADAINF, " & vbCrLf & _
        " 0 AS IVA10, " & vbCrLf & _
        " 0 AS IVA10INF, " & vbCrLf & _
        " 0 AS GRAVADA10, " & vbCrLf & _
        " 0 AS GRAVADA10INF, " & vbCrLf & _
        " 0 AS IVA5, " & vbCrLf & _
        " 0 AS IVA5INF, " & vbCrLf & _
        " 0 AS GRAVADA5, " & vbCrLf & _
        " 0 AS GRAVADA5INF " & vbCrLf & _
        " FROM CONVENTAS V " & vbCrLf & _
        " INNER JOIN CLIENTES CL ON V.CODCLIENTE = CL.CODCLIENTE " & vbCrLf & _
        " INNER JOIN TIPOCOMPROBANTE TC ON V.CODCOMPROBANTE = TC.CODCOMPROBANTE " & vbCrLf & _
        " INNER JOIN SUCURSAL SU ON V.CODSUCURSAL = SU.CODSUCURSAL " & vbCrLf & _
        " --INNER JOIN CENTROCOSTO CC ON V.CODCENTRO = CC.CODCENTRO " & vbCrLf & _
        " WHERE V.CODEMPRESA = " & EmpCodigo & " " & vbCrLf & _
        " AND TC.OTROS=0 AND V.ANULADO = 1 " & condiciones & " " & condicionesConsolidados & " " & CondicionesComprobantes & " " & vbCrLf & _
        " UNION ALL " & vbCrLf & _
        " SELECT '1' AS GRUPO, V.CODCONVENTAS AS CODCONVENTAS, " & vbCrLf & _
        " V.NUMVENTA AS NUMVENTA, " & vbCrLf & _
        " RTRIM(TC.NUMTIPOCOMPRO) AS NUMTIPOCOMPRO, " & vbCrLf & _
        " RTRIM(V.NUMCOMPROBANTE) AS NUMCOMPROBANTE, " & vbCrLf & _
        " CONVERT(VARCHAR(10), V.FECCOMPROBANTE, 103) AS FECCOMPROBANTE, " & vbCrLf & _
        " CAST(V.FECCOMPROBANTE AS DATETIME) AS ORDENFECHA, " & vbCrLf & _
        " MONTH(V.FECCOMPROBANTE) AS MES, " & vbCrLf & _
        " RTRIM(RUC) AS RUC, " & vbCrLf & _
        " (SELECT ISNULL(RTRIM(TIMBRADO),'') FROM VENTAS VV WHERE VV.CODVENTA = V.CODVENTA)  AS TIMBRADO, " & vbCrLf & _
        " RTRIM(CL.APELLIDO) + ' ' + RTRIM(CL.NOMBRE) AS CLIENTE, " & vbCrLf & _
        " V.CODMONEDA AS CODMONEDA, " & vbCrLf & _
        " V.COTIZACION1 AS COTIZACION1, V.COTIZACION2 AS COTIZACION2, " & vbCrLf & _
        " V.ANULADO AS ANULADO, " & vbCrLf & _
        " V.IMPORTEEXENTA AS IMPORTEEXENTA, V.IMPORTEEXENTA * V.COTIZACION1 AS IMPORTEEXENTAINF, " & vbCrLf & _
        " V.IMPORTEGRABADA AS IMPORTEGRAVADA, V.IMPORTEGRABADA * V.COTIZACION1  AS IMPORTEGRAVADAINF, " & vbCrLf & _
        " V.IMPORTEIVA AS IMPORTEIVA, V.IMPORTEIVA * V.COTIZACION1 AS IMPORTEIVAINF, " & vbCrLf & _
        " V.IMPORTEBASEIMPO AS IMPORTEBASEIMPONIBLE, V.IMPORTEBASEIMPO * V.COTIZACION1 AS IMPORTEBASEIMPONIBLEINF, " & vbCrLf & _
        " V.IMPORTEBASEIMPO + V.IMPORTEIVA + V.IMPORTEEXENTA AS TOTAL, " & vbCrLf & _
        " (V.IMPORTEBASEIMPO + V.IMPORTEIVA + V.IMPORTEEXENTA) * V.COTIZACION1  AS TOTALINF, " & vbCrLf & _
        "  " & vbCrLf & _
        " ISNULL((SELECT sum(ROUND(ISNULL(IV.PRECIOVENTANETO * IV.CANTIDADVENTA,0), 5)) FROM VENTASDETALLE IV WHERE IV.CODVENTA = V.CODVENTA AND IV.IVA > 0 ),0) AS TOTALGRAVADA,  " & vbCrLf & _
        " ISNULL((SELECT sum(ROUND(ISNULL(IV.PRECIOVENTANETO * IV.CANTIDADVENTA * VV.COTIZACION1,0), 5)) FROM VENTASDETALLE IV INNER JOIN VENTAS VV ON VV.CODVENTA=IV.CODVENTA WHERE IV.CODVENTA = V.CODVENTA AND IV.IVA > 0 ),0) AS TOTALGRAVADAINF,  " & vbCrLf & _
        "  ISNULL((SELECT sum(ROUND(ISNULL((IV.CANTIDADVENTA * ((IV.PRECIOVENTABRUTO - (IV.PRECIOVENTABRUTO * IV.[DESC] /100)) / 11)),5), 5)) FROM VENTASDETALLE IV WHERE IV.CODVENTA = V.CODVENTA AND IV.IVA = 10),0) AS IVA10,  " & vbCrLf & _
        "  ISNULL((SELECT sum(ROUND(ISNULL((IV.CANTIDADVENTA * ((IV.PRECIOVENTABRUTO - (IV.PRECIOVENTABRUTO * IV.[DESC] /100)) / 11)) * VV.COTIZACION1,5), 5)) FROM VENTASDETALLE IV  INNER JOIN VENTAS VV ON VV.CODVENTA=IV.CODVENTA WHERE IV.CODVENTA = V.CODVENTA AND IV.IVA = 10),0) AS IVA10INF,  " & vbCrLf & _
        "  ISNULL((SELECT sum(ROUND(ISNULL(IV.CANTIDADVENTA * (IV.PRECIOVENTABRUTO - (IV.PRECIOVENTABRUTO * IV.[DESC] /100)) / 1.1,0),5)) FROM VENTASDETALLE IV WHERE IV.CODVENTA = V.CODVENTA AND IV.IVA = 10),0) AS GRAVADA10,  " & vbCrLf & _
        "  ISNULL((SELECT sum(ROUND(ISNULL(IV.CANTIDADVENTA * (IV.PRECIOVENTABRUTO - (IV.PRECIOVENTABRUTO * IV.[DESC] /100)) /1.1 * VV.COTIZACION1,0) , 5)) FROM VENTASDETALLE IV  INNER JOIN VENTAS VV ON VV.CODVENTA=IV.CODVENTA WHERE IV.CODVENTA = V.CODVENTA AND IV.IVA = 10),0) AS GRAVADA10INF,  " & vbCrLf & _
        " ISNULL((SELECT sum(ROUND(ISNULL((IV.CANTIDADVENTA * ((IV.PRECIOVENTABRUTO - (IV.PRECIOVENTABRUTO * IV.[DESC] /100)) / 21)),5), 5))  FROM VENTASDETALLE IV WHERE IV.CODVENTA = V.CODVENTA AND IV.IVA = 5),0) AS IVA5,  " & vbCrLf & _
        "  ISNULL((SELECT sum(ROUND(ISNULL((IV.CANTIDADVENTA * ((IV.PRECIOVENTABRUTO - (IV.PRECIOVENTABRUTO * IV.[DESC] /100)) / 21)) * VV.COTIZACION1,5), 5))  FROM VENTASDETALLE IV  INNER JOIN VENTAS VV ON VV.CODVENTA=IV.CODVENTA WHERE IV.CODVENTA = V.CODVENTA AND IV.IVA = 5),0) AS IVA5INF,  " & vbCrLf & _
        "  ISNULL((SELECT sum(ROUND(ISNULL(IV.CANTIDADVENTA * (IV.PRECIOVENTABRUTO - (IV.PRECIOVENTABRUTO * IV.[DESC] /100)) / 1.05,0), 5)) FROM VENTASDETALLE IV WHERE IV.CODVENTA = V.CODVENTA AND IV.IVA = 5),0) AS GRAVADA5,  " & vbCrLf & _
        "  ISNULL((SELECT sum(ROUND(ISNULL(IV.CANTIDADVENTA * (IV.PRECIOVENTABRUTO - (IV.PRECIOVENTABRUTO * IV.[DESC] /100)) /1.05 * VV.COTIZACION1,0), 5)) FROM VENTASDETALLE IV  INNER JOIN VENTAS VV ON VV.CODVENTA=IV.CODVENTA WHERE IV.CODVENTA = V.CODVENTA AND IV.IVA = 5),0) AS GRAVADA5INF   " & vbCrLf & _
        " /*  " & vbCrLf & _
        " ISNULL((SELECT SUM(GRAVADA) FROM IVA_VENTA IV WHERE IV.CODCONVENTAS = V.CODCONVENTAS),0) AS TOTALGRAVADA, " & vbCrLf & _
        " ISNULL((SELECT SUM(GRAVADAINF) FROM IVA_VENTA IV WHERE IV.CODCONVENTAS = V.CODCONVENTAS),0) AS TOTALGRAVADAINF, " & vbCrLf & _
        " ISNULL((SELECT SUM(IVA) FROM IVA_VENTA IV WHERE IV.CODCONVENTAS = V.CODCONVENTAS AND IV.NUMIVA = '10'),0) AS IVA10, " & vbCrLf & _
        " ISNULL((SELECT SUM(IVAINF) FROM IVA_VENTA IV WHERE IV.CODCONVENTAS = V.CODCONVENTAS AND IV.NUMIVA = '10'),0) AS IVA10INF, " & vbCrLf & _
        " ISNULL((SELECT SUM(GRAVADA) FROM IVA_VENTA IV WHERE IV.CODCONVENTAS = V.CODCONVENTAS AND IV.NUMIVA = '10'),0) AS GRAVADA10, " & vbCrLf & _
        " ISNULL((SELECT SUM(GRAVADAINF) FROM IVA_VENTA IV WHERE IV.CODCONVENTAS = V.CODCONVENTAS AND IV.NUMIVA = '10'),0) AS GRAVADA10INF, " & vbCrLf & _
        " ISNULL((SELECT SUM(IVA) FROM IVA_VENTA IV WHERE IV.CODCONVENTAS = V.CODCONVENTAS AND IV.NUMIVA = '5'),0) AS IVA5, " & vbCrLf & _
        " ISNULL((SELECT SUM(IVAINF) FROM IVA_VENTA IV WHERE IV.CODCONVENTAS = V.CODCONVENTAS AND IV.NUMIVA = '5'),0) AS IVA5INF, " & vbCrLf & _
        " ISNULL((SELECT SUM(GRAVADA) FROM IVA_VENTA IV WHERE IV.CODCONVENTAS = V.CODCONVENTAS AND IV.NUMIVA = '5'),0) AS GRAVADA5, " & vbCrLf & _
        " ISNULL((SELECT SUM(GRAVADAINF) FROM IVA_VENTA IV WHERE IV.CODCONVENTAS = V.CODCONVENTAS AND IV.NUMIVA = '5'),0) AS GRAVADA5INF " & vbCrLf & _
        " */  " & vbCrLf & _
        " FROM  CONVENTAS V " & vbCrLf & _
        " INNER JOIN CLIENTES CL ON V.CODCLIENTE = CL.CODCLIENTE " & vbCrLf & _
        " INNER JOIN TIPOCOMPROBANTE TC ON V.CODCOMPROBANTE = TC.CODCOMPROBANTE " & vbCrLf & _
        " INNER JOIN SUCURSAL SU ON V.CODSUCURSAL = SU.CODSUCURSAL " & vbCrLf & _
        " --INNER JOIN CENTROCOSTO CC ON V.CODCENTRO = CC.CODCENTRO " & vbCrLf & _
        " WHERE V.CODEMPRESA = " & EmpCodigo & " " & vbCrLf & _
        " AND V.ANULADO = 0 AND TC.OTROS=0 " & vbCrLf & _
        " " & condiciones & " " & condicionesConsolidados & " " & CondicionesComprobantes & " " & vbCrLf & _
        " UNION ALL " & vbCrLf & _
        " /*DEVOLUCIONES DEL SISTEMA DE STOCK*/ " & vbCrLf & _
        " SELECT '2' AS GRUPO, DV.CODDEVOLUCION AS CODCONCOMPRA, " & vbCrLf & _
        " 0 AS NUMVENTA, " & vbCrLf & _
        " RTRIM(TC.NUMTIPOCOMPRO) AS NUMTIPOCOMPRO, " & vbCrLf & _
        " RTRIM(DV.NUMDEVOLUCION) AS NUMCOMPROBANTE, " & vbCrLf & _
        " CONVERT(VARCHAR(10), DV.FECHADEVOLUCION, 103) AS FECCOMPROBANTE, " & vbCrLf & _
        " CAST(DV.FECHADEVOLUCION AS DATETIME) AS ORDENFECHA, " & vbCrLf & _
        " MONTH(DV.FECHADEVOLUCION) AS MES, " & vbCrLf & _
        " RTRIM(PR.RUC) AS RUC, " & vbCrLf & _
        " RTRIM(DV.NROTIMBRADO) AS TIMBRADO, " & vbCrLf & _
        " LTRIM(RTRIM(PR.APELLIDO) + ' ' + RTRIM(PR.NOMBRE)) AS PROVEEDOR, " & vbCrLf & _
        " M.CODMONEDA AS CODMONEDA, " & vbCrLf & _
        " DV.COTIZACION1 AS COTIZACION1, DV.COTIZACION2 AS COTIZACION2, " & vbCrLf & _
        " 0 AS ANULADO, " & vbCrLf & _
        " - DV.TOTALEXENTA AS EXENTAS, (- DV.TOTALEXENTA  * DV.COTIZACION1) AS EXENTASINF, " & vbCrLf & _
        " - DV.TOTALGRAVADA AS IMPORTEGRAVADA,  - (DV.TOTALGRAVADA * DV.COTIZACION1) AS IMPORTEGRAVADAINF, " & vbCrLf & _
        " - DV.TOTALIVA AS IMPUESTOS, (- DV.TOTALIVA * DV.COTIZACION1) AS IMPUESTOSINF, " & vbCrLf & _
        " - (DV.TOTALEXENTA + DV.TOTALGRAVADA + DV.TOTALIVA - DV.TOTALDESCUENTO) AS TOTAL, " & vbCrLf & _
        " - (DV.TOTALEXENTA + DV.TOTALGRAVADA + DV.TOTALIVA - DV.TOTALDESCUENTO) * DV.COTIZACION1 AS TOTALINF, " & vbCrLf & _
        " 0 IMPORTEBASEIMPONIBLE, 0 AS IMPORTEBASEIMPONIBLEINF, " & vbCrLf & _
        " - DV.TOTALGRAVADA AS GRAVADAS,  - (DV.TOTALGRAVADA * DV.COTIZACION1) AS GRAVADASINF, " & vbCrLf & _
        " - ISNULL((SELECT SUM(DVD.COSTOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE * I.PORCENTAJEIVA / 100) " & vbCrLf & _
        " FROM DEVOLUCIONCOMPRADETALLE DVD " & vbCrLf & _
        " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbCrLf & _
        " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA AND I.CODEMPRESA = P.CODEMPRESA " & vbCrLf & _
        " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 10), 0) AS IVA10, " & vbCrLf & _
        " - (ISNULL((SELECT SUM(DVD.COSTOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE * I.PORCENTAJEIVA / 100) " & vbCrLf & _
        " FROM DEVOLUCIONCOMPRADETALLE DVD " & vbCrLf & _
        " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbCrLf & _
        " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA AND I.CODEMPRESA = P.CODEMPRESA " & vbCrLf & _
        " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 10), 0) * DV.COTIZACION1) AS IVA10INF, " & vbCrLf & _
        " " & vbCrLf & _
        " - ISNULL((SELECT SUM(DVD.COSTOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE) " & vbCrLf & _
        " FROM DEVOLUCIONCOMPRADETALLE DVD " & vbCrLf & _
        " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbCrLf & _
        " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA AND I.CODEMPRESA = P.CODEMPRESA " & vbCrLf & _
        " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 10), 0) AS GRAVADA10, " & vbCrLf & _
        " - (ISNULL((SELECT SUM(DVD.COSTOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE) " & vbCrLf & _
        " FROM DEVOLUCIONCOMPRADETALLE DVD " & vbCrLf & _
        " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbCrLf & _
        " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA AND I.CODEMPRESA = P.CODEMPRESA " & vbCrLf & _
        " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 10), 0) * DV.COTIZACION1) AS GRAVADA10INF, " & vbCrLf & _
        " " & vbCrLf & _
        " - ISNULL((SELECT SUM(DVD.COSTOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE * I.PORCENTAJEIVA / 100) " & vbCrLf & _
        " FROM DEVOLUCIONCOMPRADETALLE DVD " & vbCrLf & _
        " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbCrLf & _
        " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA AND I.CODEMPRESA = P.CODEMPRESA " & vbCrLf & _
        " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 5), 0) AS IVA5, " & vbCrLf & _
        " - (ISNULL((SELECT SUM(DVD.COSTOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE * I.PORCENTAJEIVA / 100) " & vbCrLf & _
        " FROM DEVOLUCIONCOMPRADETALLE DVD " & vbCrLf & _
        " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbCrLf & _
        " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA AND I.CODEMPRESA = P.CODEMPRESA " & vbCrLf & _
        " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 5), 0) * DV.COTIZACION1)  AS IVA5INF, " & vbCrLf & _
        " " & vbCrLf & _
        " - ISNULL((SELECT SUM(DVD.COSTOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE) " & vbCrLf & _
        " FROM DEVOLUCIONCOMPRADETALLE DVD " & vbCrLf & _
        " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbCrLf & _
        " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA AND I.CODEMPRESA = P.CODEMPRESA " & vbCrLf & _
        " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 5), 0) AS GRAVADA5, " & vbCrLf & _
        " - (ISNULL((SELECT SUM(DVD.COSTOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE) " & vbCrLf & _
        " FROM DEVOLUCIONCOMPRADETALLE DVD " & vbCrLf & _
        " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbCrLf & _
        " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA AND I.CODEMPRESA = P.CODEMPRESA " & vbCrLf & _
        " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 5), 0) * DV.COTIZACION1) AS GRAVADA5INF " & vbCrLf & _
        " " & vbCrLf & _
        " FROM DEVOLUCIONCOMPRA DV INNER JOIN SUCURSAL SU ON DV.CODSUCURSAL = SU.CODSUCURSAL " & vbCrLf & _
        " INNER JOIN PROVEEDOR PR ON DV.CODPROVEEDOR = PR.CODPROVEEDOR " & vbCrLf & _
        " INNER JOIN TIPOCOMPROBANTE TC ON DV.CODCOMPROBANTE = TC.CODCOMPROBANTE " & vbCrLf & _
        " INNER JOIN MONEDA M ON DV.CODMONEDA = M.CODMONEDA " & vbCrLf & _
        " WHERE DV.CODEMPRESA =  " & EmpCodigo & "  " & CondicionesDevolucion & " AND TC.OTROS=0 " & vbCrLf & _
        " AND (SELECT COUNT(MA.CODDEVOLUCIONCOMPRA) FROM MOVIASIENTOMOVI MA WHERE MA.CODDEVOLUCIONCOMPRA = DV.CODDEVOLUCION) > 0 " & vbCrLf & _
        " ORDER BY ORDENFECHA, NUMCOMPROBANTE, NUMVENTA "
        ' This outer Try covers only building and running the main command. Its Catch closes the
        ' connection and still lets the method return dts, whose tables are then left with no
        ' rows.
        Try
            cmd = New SqlCommand(sql, cnn)
            ' CommandTimeout is in seconds, so this value lets the union run far beyond the
            ' default 30 seconds.
            cmd.CommandTimeout = 900000000

            dar = cmd.ExecuteReader
            Dim texto As String
            Dim numventa As Long = 0

            Dim NRCBA As DataRow
            Dim numfac As String
            Dim totalgrab10, totiva10, totiva5, totex, totgrab10, totgrab5 As Decimal

            ' This inner Try covers reading rows and the header. Rows added before a failure stay
            ' in Detalle, but the Cabecera row is then never added.
            Try
                ' Rows come in the query's order, date first, so Detalle keeps that order for the
                ' report.
                While dar.Read
                    NRCBA = dts.Tables("Detalle").NewRow
                    ' numfac is declared outside the loop so that the Catch below can report the
                    ' last voucher number read.
                    numfac = CStr(dar.Item("NUMCOMPROBANTE"))
                    If numfac = "1480470000018" Then
                        numfac = "1480470000018"
                    End If

                    totalgrab10 = Round(dar.Item("TOTALGRAVADA"), candecimales)
                    totiva10 = Round(dar.Item("IVA10"), candecimales)
                    totiva5 = Round(dar.Item("IVA5"), candecimales)
                    totex = Round(dar.Item("IMPORTEEXENTA"), candecimales)
                    totgrab10 = Round(dar.Item("GRAVADA10"), candecimales)
                    totgrab5 = Round(dar.Item("GRAVADA5"), candecimales)


                    ' GRUPO is the literal '1' or '2' from the query. It picks the section label,
                    ' and the label keeps the group digit in front so that sections sort and read
                    ' apart.
                    If dar.Item("GRUPO") = "1" Then
                        NRCBA.Item("Campo1") = dar.Item("GRUPO") & " - VENTAS DEL MES"
                    Else
                        NRCBA.Item("Campo1") = dar.Item("GRUPO") & " - DEVOLUCIONES DE COMPRAS DEL MES"
                    End If
                    ' Campo2 and Campo7 both receive the trimmed voucher number.
                    NRCBA.Item("Campo2") = RTrim(dar.Item("NUMCOMPROBANTE"))
                    NRCBA.Item("Campo3") = dar.Item("FECCOMPROBANTE")
                    NRCBA.Item("Campo4") = dar.Item("CLIENTE")
                    NRCBA.Item("Campo5") = dar.Item("RUC")
                    NRCBA.Item("Campo11") = dar.Item("TIMBRADO")
                    ' FECCOMPROBANTE was formatted by style 103 as day/month/year text. CDate
                    ' parses it with the current culture, so the month name and year are right
                    ' only under a day-first culture. The month number is passed to
                    ' sentFuncion.textomes as it is.
                    NRCBA.Item("Campo6") = sentFuncion.textomes(CDate(dar.Item("FECCOMPROBANTE")).Month)
                    NRCBA.Item("Campo10") = CDate(dar.Item("FECCOMPROBANTE")).Year
                    NRCBA.Item("Campo7") = RTrim(dar.Item("NUMCOMPROBANTE"))
                    NRCBA.Item("Campo8") = ""
                    NRCBA.Item("Campo9") = ""

                    ' Numero5 repeats the month number on the client side from the same parsed
                    ' date, so it follows the same culture rule as Campo6.
                    NRCBA.Item("Numero5") = CDate(dar.Item("FECCOMPROBANTE")).Month()
                    ' When the row's currency equals codMoneda, the native amounts are used.
                    ' Otherwise each INF amount, already multiplied by the voucher's COTIZACION1
                    ' in SQL, is divided by cotizacionMonedaInf. For example, an IVA10INF of 70000
                    ' with cotizacionMonedaInf 7000 gives 10. cotizacionMonedaInf must therefore
                    ' be non-zero whenever any row has another currency.
                    If codMoneda = dar.Item("CODMONEDA") Then
                        ' Math.Round rounds midpoints to the even digit, so with candecimales 0 a
                        ' value of 2.5 becomes 2 and 3.5 becomes 4.
                        NRCBA.Item("Numero1") = Round(dar.Item("TOTALGRAVADA"), candecimales)
                        NRCBA.Item("Numero2") = Round(dar.Item("IVA10"), candecimales)
                        NRCBA.Item("Numero7") = Round(dar.Item("IVA5"), candecimales)
                        NRCBA.Item("Numero3") = Round(dar.Item("IMPORTEEXENTA"), candecimales)
                        NRCBA.Item("Numero8") = Round(dar.Item("GRAVADA10"), candecimales)
                        NRCBA.Item("Numero9") = Round(dar.Item("GRAVADA5"), candecimales)
                    Else
                        NRCBA.Item("Numero1") = Round(dar.Item("TOTALGRAVADAINF") / cotizacionMonedaInf, candecimales)
                        NRCBA.Item("Numero2") = Round(dar.Item("IVA10INF") / cotizacionMonedaInf, candecimales)
                        NRCBA.Item("Numero7") = Round(dar.Item("IVA5INF") / cotizacionMonedaInf, candecimales)
                        NRCBA.Item("Numero3") = Round(dar.Item("IMPORTEEXENTAINF") / cotizacionMonedaInf, candecimales)
                        NRCBA.Item("Numero8") = Round(dar.Item("GRAVADA10INF") / cotizacionMonedaInf, candecimales)
                        NRCBA.Item("Numero9") = Round(dar.Item("GRAVADA5INF") / cotizacionMonedaInf, candecimales)
                    End If
                    dts.Tables("Detalle").Rows.Add(NRCBA)
                End While

                ' The first reader is closed here because a SqlConnection allows only one open
                ' reader by default, and the header query below reuses cnn.
                dar.Close()
                'SENTENCIA CABECERA
                NRCBA = dts.Tables("Cabecera").NewRow
                NRCBA.Item("Campo1") = EmpDescripcion
                NRCBA.Item("Campo2") = rucEmpresa
                ' Numero20 receives the page string unchanged, and the column type defined in the
                ' layout decides how it is stored.
                NRCBA.Item("Numero20") = pagina_inicio
                sql = ""

                ' Only MEMBRETE5 is read from this row, and only when MostrarImagen is True.
                sql = "SELECT MEMBRETE2, MEMBRETE3, MEMBRETE4, MEMBRETE5, MEMBRETE6 FROM EMPRESA WHERE CODEMPRESA = " & EmpCodigo & " "

                cmd = New SqlCommand(sql, cnn)
                cmd.CommandTimeout = 600000000
                dar = cmd.ExecuteReader
                ' When MostrarImagen is False, the reader is opened but never read, and the header
                ' gets no image. Each row read overwrites Imagen1, so if more than one row
                ' matched, the last MEMBRETE5 would win. membrete5 is a class field, so its value
                ' remains after the call.
                If MostrarImagen = True Then
                    Do While dar.Read
                        membrete5 = dar.Item("MEMBRETE5")
                        If Not membrete5 Is Nothing Then
                            NRCBA.Item("Imagen1") = membrete5
                        End If
                    Loop
                End If

                ' The header row is added last, so it appears only when every Detalle row and the
                ' header query succeeded.
                dts.Tables("Cabecera").Rows.Add(NRCBA)
            Catch ex As Exception
                ' The exception is shown together with the last voucher number and is not
                ' rethrown, so the caller receives a partly filled DataSet with no sign of the
                ' failure.
                MsgBox(ex.ToString & " FAC: " & numfac)
            Finally
                ' The reader and connection are closed on both the success and failure paths. At
                ' this point dar is the header reader when the header query ran, or the main
                ' reader otherwise.
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try
        Catch ex As Exception
            ' This point is reached when the command could not be built or executed. The
            ' connection is closed before the message is shown, and the method still returns the
            ' empty layout.
            cnn.Close()
            ser.Cerrar(cnn)
            MsgBox(ex.ToString)
        Finally
        End Try

        ' The caller always gets dts, whether filled fully, partly or not at all, so only its
        ' contents show how far the fill got.
        Return dts
    End Function

End Class
