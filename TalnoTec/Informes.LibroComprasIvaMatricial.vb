Option Strict Off
Option Explicit On

Imports Funcion
Imports System.Data
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class Informes

    ''' <summary>
    ''' Builds the purchase VAT book data set: it loads a report template from the XML file at
    ''' Direccion, runs a single UNION ALL query over three sources (ordinary purchases, imports
    ''' with ACCION = 2, and stock returns with negated amounts), copies each result row into the
    ''' Detalle table, and adds one Cabecera row. The caller's codMoneda decides whether amounts are
    ''' shown as stored or converted through cotizacionMonedaInf.
    ''' </summary>
    Public Function InfRangoLibroComprasIvaMatricial(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal rucEmpresa As String, _
                                             ByVal condiciones As String, ByVal condicionesDevolucion As String, ByVal candecimales As Integer, ByVal codMoneda As Long, _
                                             ByVal cotizacionMonedaInf As Decimal) As DataSet

        Dim Ds As New DataSet

        ' The XML must define the tables Detalle and Cabecera with the Campo and Numero columns
        ' filled below. ReadXml runs outside every Try, so a missing or unreadable file throws
        ' straight to the caller.
        Ds.ReadXml(Direccion)

        ' The connection is opened before the Try blocks, so a failure here also reaches the
        ' caller instead of a message box.
        cnn = ser.Abrir

        sql = ""
        ' First branch: ordinary purchase headers from CONCOMPRAS. Every column ending in INF is
        ' the same amount multiplied by the header's COTIZACION1.
        sql = sql & " SELECT COM.CODCONCOMPRA AS CODCONCOMPRA, " & vbCrLf
        sql = sql & " RTRIM(COM.NUMCOMPRA) AS NUMCOMPRA, " & vbCrLf
        sql = sql & " RTRIM(T.NUMTIPOCOMPRO) AS NUMTIPOCOMPRO, " & vbCrLf
        sql = sql & " RTRIM(COM.NUMCOMPROBANTE) AS NUMCOMPROBANTE, " & vbCrLf
        sql = sql & " CONVERT(CHAR(10), COM.FECCOMPROBANTE, 103) AS FECCOMPROBANTE, " & vbCrLf
        ' FECCOMPROBANTE is text in style 103 (day/month/year), which does not sort
        ' chronologically, so this real datetime is carried only to drive the final ORDER BY.
        sql = sql & " CAST(COM.FECCOMPROBANTE AS DATETIME) AS ORDENFECHA, " & vbCrLf
        sql = sql & " MONTH(COM.FECCOMPROBANTE) AS MES,  " & vbCrLf
        sql = sql & " PRO.RUC AS RUC,  " & _
                    "(RTRIM(PRO.APELLIDO) + ' ' + RTRIM(PRO.NOMBRE)) AS PROVEEDOR, " & vbCrLf
        sql = sql & " COM.COTIZACION1 AS COTIZACION1, " & vbCrLf
        sql = sql & " COM.COTIZACION2 AS COTIZACION2, " & vbCrLf
        sql = sql & " COM.CODMONEDA AS CODMONEDA, " & vbCrLf
        sql = sql & " COM.CODIVA AS CODIVA, COM.ACCION AS ACCION, " & vbCrLf
        sql = sql & " COM.IMPORTEBASEIMPO AS GRAVADAS, " & vbCrLf 'Las gravadas totales de la PURO
        sql = sql & " COM.IMPORTEBASEIMPO * COM.COTIZACION1 AS GRAVADASINF, " & vbCrLf 'Las gravadas totales de la PURO En guaraníes
        sql = sql & " COM.IMPORTEIVA  AS IMPUESTOS, COM.IMPORTEIVA * COM.COTIZACION1 AS IMPUESTOSINF, " & vbCrLf
        sql = sql & " COM.IMPORTEEXENTA AS EXENTAS, COM.IMPORTEEXENTA * COM.COTIZACION1 AS EXENTASINF, " & vbCrLf
        ' For this branch the invoice total is base + VAT + exempt. For example, a base of 1000,
        ' VAT of 100 and exempt of 50 gives TOTAL 1150.
        sql = sql & " COM.IMPORTEBASEIMPO + COM.IMPORTEIVA + COM.IMPORTEEXENTA AS TOTAL, " & vbCrLf
        sql = sql & " (COM.IMPORTEBASEIMPO + COM.IMPORTEIVA + COM.IMPORTEEXENTA) * COM.COTIZACION1  AS TOTALINF, " & vbCrLf
        'Al 10
        sql = sql & " ISNULL((SELECT SUM(M.IMPUESTO) FROM MAGICIVA M, IVA I,CONCOMPRAS C " & vbCrLf
        sql = sql & " WHERE C.CODCONCOMPRA = M.CODCONCOMPRA AND M.CODIVA = I.CODIVA AND I.PORCENTAJEIVA = 10.00000 AND C.CODCONCOMPRA = COM.CODCONCOMPRA),0) AS IVA10, " & vbCrLf
        sql = sql & " ISNULL((SELECT SUM(M.IMPUESTO * C.COTIZACION1) FROM MAGICIVA M, IVA I,CONCOMPRAS C " & vbCrLf
        sql = sql & " WHERE C.CODCONCOMPRA = M.CODCONCOMPRA AND M.CODIVA = I.CODIVA AND I.PORCENTAJEIVA = 10.00000 AND C.CODCONCOMPRA = COM.CODCONCOMPRA),0) AS IVA10INF, " & vbCrLf
        'Cálculo Gravado 10 como parte  del gravado de la FC _Acá está sacando el iva al total de la tabla MAGICIVA
        'Quitar el COM.IMPTOTAL y traer el importe, es decir la base imponible que ya le he sacado el iva
        sql = sql & " ISNULL((SELECT SUM(M.IMPORTE / I.COHEFICIENTE) FROM MAGICIVA M, IVA I,CONCOMPRAS C " & vbCrLf
        sql = sql & " WHERE C.CODCONCOMPRA=M.CODCONCOMPRA AND M.CODIVA = I.CODIVA AND I.PORCENTAJEIVA = 10.00000 " & _
                    " AND C.CODCONCOMPRA = COM.CODCONCOMPRA),0) AS GRAVADA10, " & vbCrLf
        'EN MONEDA EXTRANJERA
        sql = sql & " ISNULL((SELECT SUM(M.IMPORTE * C.COTIZACION1/I.COHEFICIENTE) FROM MAGICIVA M, IVA I,CONCOMPRAS C " & vbCrLf
        sql = sql & " WHERE C.CODCONCOMPRA=M.CODCONCOMPRA AND M.CODIVA = I.CODIVA AND I.PORCENTAJEIVA = 10.00000 " & _
                    " AND C.CODCONCOMPRA = COM.CODCONCOMPRA),0) AS GRAVADA10INF, " & vbCrLf

        'AL 5
        sql = sql & " ISNULL((SELECT SUM(M.IMPUESTO) FROM MAGICIVA M, IVA I,CONCOMPRAS C " & vbCrLf
        sql = sql & " WHERE C.CODCONCOMPRA = M.CODCONCOMPRA AND M.CODIVA = I.CODIVA AND I.PORCENTAJEIVA =  5.00000 AND C.CODCONCOMPRA = COM.CODCONCOMPRA),0) AS IVA5, " & vbCrLf
        sql = sql & " ISNULL((SELECT SUM(M.IMPUESTO * C.COTIZACION1) FROM MAGICIVA M, IVA I,CONCOMPRAS C " & vbCrLf
        sql = sql & " WHERE C.CODCONCOMPRA = M.CODCONCOMPRA AND M.CODIVA = I.CODIVA AND I.PORCENTAJEIVA =  5.00000 AND C.CODCONCOMPRA = COM.CODCONCOMPRA),0) AS IVA5INF, " & vbCrLf
        'EN GUARANÍES
        sql = sql & " ISNULL((SELECT SUM(M.IMPORTE / I.COHEFICIENTE) FROM MAGICIVA M, IVA I, CONCOMPRAS C " & vbCrLf
        sql = sql & " WHERE C.CODCONCOMPRA=M.CODCONCOMPRA AND M.CODIVA = I.CODIVA AND I.PORCENTAJEIVA = 5.00000" & _
                    " AND C.CODCONCOMPRA = COM.CODCONCOMPRA),0) AS GRAVADA5, " & vbCrLf
        'EN MONEDA EXTRANJERA
        sql = sql & " ISNULL((SELECT SUM(M.IMPORTE * C.COTIZACION1/I.COHEFICIENTE) FROM MAGICIVA M, IVA I, CONCOMPRAS C " & vbCrLf
        sql = sql & " WHERE C.CODCONCOMPRA=M.CODCONCOMPRA AND M.CODIVA = I.CODIVA AND I.PORCENTAJEIVA = 5.00000" & _
                    " AND C.CODCONCOMPRA = COM.CODCONCOMPRA),0) AS GRAVADA5INF, " & vbCrLf
        'MODALIDAD
        sql = sql & " (SELECT CC.MODALIDADPAGO FROM COMPRAS CC WHERE CC.CODCOMPRA = COM.CODCOMPRA) AS MODALIDAD " & vbCrLf
        ' These are inner joins, so a header without a matching supplier, voucher type, branch or
        ' cost center is left out. The SU and CC aliases exist so that condiciones can filter on
        ' them.
        sql = sql & " FROM CONCOMPRAS COM " & vbCrLf
        sql = sql & " INNER JOIN PROVEEDOR PRO ON PRO.CODPROVEEDOR = COM.CODPROVEEDOR " & vbCrLf
        sql = sql & " INNER JOIN TIPOCOMPROBANTE T ON COM.CODCOMPROBANTE = T.CODCOMPROBANTE " & vbCrLf
        sql = sql & " INNER JOIN SUCURSAL SU ON COM.CODSUCURSAL = SU.CODSUCURSAL " & vbCrLf
        sql = sql & " INNER JOIN CENTROCOSTO CC ON  COM.CODCENTRO = CC.CODCENTRO " & vbCrLf
        ' condiciones is appended verbatim, so it must be empty or start with AND. It may
        ' reference COM, PRO, T, SU and CC, because both purchase branches use those aliases.
        ' ACCION <> 2 here and ACCION = 2 in the import branch put each header in at most one
        ' branch; a NULL ACCION matches neither.
        sql = sql & " WHERE COM.CODEMPRESA =  " & EmpCodigo & " AND ACCION <> 2 " & condiciones & " " & vbCrLf
        ' UNION ALL keeps every row and pairs columns by position, so all three SELECT lists must
        ' keep the same column order. The result column names come from this first branch.
        sql = sql & " UNION ALL " & vbCrLf
        sql = sql & " /*Importaciones */ " & vbCrLf
        ' Second branch: imports, with the same column layout but different gravada and total
        ' formulas.
        sql = sql & " SELECT COM.CODCONCOMPRA AS CODCONCOMPRA, " & vbCrLf
        sql = sql & " RTRIM(COM.NUMCOMPRA) AS NUMCOMPRA, " & vbCrLf
        sql = sql & " RTRIM(T.NUMTIPOCOMPRO) AS NUMTIPOCOMPRO, " & vbCrLf
        sql = sql & " RTRIM(COM.NUMCOMPROBANTE) AS NUMCOMPROBANTE, " & vbCrLf
        sql = sql & " CONVERT(CHAR(10), COM.FECCOMPROBANTE, 103) AS FECCOMPROBANTE, " & vbCrLf
        sql = sql & " CAST(COM.FECCOMPROBANTE AS DATETIME) AS ORDENFECHA, " & vbCrLf
        sql = sql & " MONTH(COM.FECCOMPROBANTE) AS MES,  " & vbCrLf
        sql = sql & " PRO.RUC AS RUC,  " & _
                    "(RTRIM(PRO.APELLIDO) + ' ' + RTRIM(PRO.NOMBRE)) AS PROVEEDOR, " & vbCrLf
        sql = sql & " COM.COTIZACION1 AS COTIZACION1, " & vbCrLf
        sql = sql & " COM.COTIZACION2 AS COTIZACION2, " & vbCrLf
        sql = sql & " COM.CODMONEDA AS CODMONEDA, " & vbCrLf
        sql = sql & " COM.CODIVA AS CODIVA, COM.ACCION AS ACCION, " & vbCrLf
        'NO ES IMPORTEBASEIMPO SINO, IMPORTEGRABADA - IMPORTEIVA PORQ ESTE TIENE SOLO EL IMPORTE DE LO GRAVADO
        'SIENDO QUE IMPORTEBASEIMPO ES LO GRAVADO + EXENTO
        sql = sql & " COM.IMPORTEGRABADA - COM.IMPORTEIVA AS GRAVADAS, " & vbCrLf 'La gravada de la importación
        sql = sql & " (COM.IMPORTEGRABADA - COM.IMPORTEIVA) * COM.COTIZACION1 AS GRAVADASINF, " & vbCrLf 'Las gravadas totales de la PURO En guaraníes
        sql = sql & " COM.IMPORTEIVA  AS IMPUESTOS, COM.IMPORTEIVA * COM.COTIZACION1 AS IMPUESTOSINF, " & vbCrLf
        sql = sql & " COM.IMPORTEEXENTA AS EXENTAS, COM.IMPORTEEXENTA * COM.COTIZACION1 AS EXENTASINF, " & vbCrLf
        ' Here the total omits IMPORTEIVA because IMPORTEGRABADA already contains it. For example,
        ' IMPORTEGRABADA 1100, IMPORTEIVA 100 and exempt 0 give GRAVADAS 1000 and TOTAL 1100.
        sql = sql & " COM.IMPORTEGRABADA + COM.IMPORTEEXENTA AS TOTAL, " & vbCrLf
        sql = sql & " (COM.IMPORTEGRABADA + COM.IMPORTEEXENTA) * COM.COTIZACION1 AS TOTALINF, " & vbCrLf
        'Al 10
        sql = sql & " ISNULL((SELECT SUM(M.IMPUESTO) FROM MAGICIVA M, IVA I,CONCOMPRAS C " & vbCrLf
        sql = sql & " WHERE C.CODCONCOMPRA = M.CODCONCOMPRA AND M.CODIVA = I.CODIVA AND I.PORCENTAJEIVA = 10.00000 AND C.CODCONCOMPRA = COM.CODCONCOMPRA),0) AS IVA10, " & vbCrLf
        sql = sql & " ISNULL((SELECT SUM(M.IMPUESTO * C.COTIZACION1) FROM MAGICIVA M, IVA I,CONCOMPRAS C " & vbCrLf
        ' Unlike the first branch, the GRAVADA10 columns that follow take the header's whole net
        ' taxed amount instead of a MAGICIVA sum, while the IVA10 and the 5% columns still sum
        ' MAGICIVA lines.
        sql = sql & " WHERE C.CODCONCOMPRA = M.CODCONCOMPRA AND M.CODIVA = I.CODIVA AND I.PORCENTAJEIVA = 10.00000 AND C.CODCONCOMPRA = COM.CODCONCOMPRA),0) AS IVA10INF, " & vbCrLf
        'EN GUARANIES
        sql = sql & " (COM.IMPORTEGRABADA - COM.IMPORTEIVA) AS GRAVADA10, " & vbCrLf
        'EN MONEDA EXTRANJERA
        sql = sql & " (COM.IMPORTEGRABADA - COM.IMPORTEIVA) * COM.COTIZACION1  AS GRAVADA10INF, " & vbCrLf
        'AL 5
        sql = sql & " ISNULL((SELECT SUM(M.IMPUESTO) FROM MAGICIVA M, IVA I,CONCOMPRAS C " & vbCrLf
        sql = sql & " WHERE C.CODCONCOMPRA = M.CODCONCOMPRA AND M.CODIVA = I.CODIVA AND I.PORCENTAJEIVA =  5.00000 AND C.CODCONCOMPRA = COM.CODCONCOMPRA),0) AS IVA5, " & vbCrLf
        sql = sql & " ISNULL((SELECT SUM(M.IMPUESTO * C.COTIZACION1) FROM MAGICIVA M, IVA I,CONCOMPRAS C " & vbCrLf
        sql = sql & " WHERE C.CODCONCOMPRA = M.CODCONCOMPRA AND M.CODIVA = I.CODIVA AND I.PORCENTAJEIVA =  5.00000 AND C.CODCONCOMPRA = COM.CODCONCOMPRA),0) AS IVA5INF, " & vbCrLf
        'EN GUARANIES
        sql = sql & " ISNULL((SELECT SUM(M.IMPORTE/I.COHEFICIENTE) FROM MAGICIVA M, IVA I, CONCOMPRAS C " & vbCrLf
        sql = sql & " WHERE C.CODCONCOMPRA=M.CODCONCOMPRA AND M.CODIVA = I.CODIVA AND I.PORCENTAJEIVA = 5.00000" & _
                    " AND C.CODCONCOMPRA = COM.CODCONCOMPRA),0) AS GRAVADA5, " & vbCrLf
        'EN MONEDA EXTRANJERA
        sql = sql & " ISNULL((SELECT SUM(M.IMPORTE * C.COTIZACION1 / I.COHEFICIENTE) FROM MAGICIVA M, IVA I, CONCOMPRAS C " & vbCrLf
        sql = sql & " WHERE C.CODCONCOMPRA=M.CODCONCOMPRA AND M.CODIVA = I.CODIVA AND I.PORCENTAJEIVA = 5.00000" & _
                    " AND C.CODCONCOMPRA = COM.CODCONCOMPRA),0) AS GRAVADA5INF, " & vbCrLf
        'MODALIDAD
        sql = sql & " (SELECT CC.MODALIDADPAGO FROM COMPRAS CC WHERE CC.CODCOMPRA = COM.CODCOMPRA) AS MODALIDAD " & vbCrLf
        sql = sql & " FROM CONCOMPRAS COM " & vbCrLf
        sql = sql & " INNER JOIN PROVEEDOR PRO ON PRO.CODPROVEEDOR = COM.CODPROVEEDOR " & vbCrLf
        sql = sql & " INNER JOIN TIPOCOMPROBANTE T ON COM.CODCOMPROBANTE = T.CODCOMPROBANTE " & vbCrLf
        sql = sql & " INNER JOIN SUCURSAL SU ON COM.CODSUCURSAL = SU.CODSUCURSAL " & vbCrLf
        sql = sql & " INNER JOIN CENTROCOSTO CC ON  COM.CODCENTRO = CC.CODCENTRO " & vbCrLf
        ' Only import headers are included here, with the same condiciones text and aliases as the
        ' first branch.
        sql = sql & " WHERE COM.CODEMPRESA = " & EmpCodigo & " AND COM.ACCION = 2 " & condiciones & " " & vbCrLf
        sql = sql & " UNION ALL " & vbCrLf
        ' Third branch: purchase returns. Every amount is negated so that returns subtract from
        ' the report's totals. The constants 0 and 2 fill the columns that have no counterpart in
        ' DEVOLUCIONCOMPRA.
        sql = sql & " /*DEVOLUCIONES DEL SISTEMA DE STOCK*/ " & vbCrLf
        sql = sql & " SELECT DV.CODDEVOLUCION AS CODCONCOMPRA, " & vbCrLf
        sql = sql & " 0 AS NUMCOMPRA, RTRIM(TC.NUMTIPOCOMPRO) AS NUMTIPOCOMPRO, RTRIM(DV.NUMDEVOLUCION) AS NUMCOMPROBANTE, " & vbCrLf
        sql = sql & " CONVERT(VARCHAR(10), DV.FECHADEVOLUCION, 103) AS FECCOMPROBANTE, " & vbCrLf
        sql = sql & " CAST(DV.FECHADEVOLUCION AS DATETIME) AS ORDENFECHA, " & vbCrLf
        sql = sql & " MONTH(DV.FECHADEVOLUCION) AS MES, RTRIM(PR.RUC) AS RUC, " & vbCrLf
        sql = sql & " LTRIM(RTRIM(PR.APELLIDO) + ' ' + RTRIM(PR.NOMBRE)) AS PROVEEDOR, " & vbCrLf
        ' The currency code is read from the joined MONEDA row, so a return with an unknown
        ' currency is left out by the inner join.
        sql = sql & " DV.COTIZACION1 AS COTIZACION1, DV.COTIZACION2 AS COTIZACION2, M.CODMONEDA AS CODMONEDA, " & vbCrLf
        sql = sql & " 0 AS CODIVA, 0 AS ACCION, " & vbCrLf
        sql = sql & " - DV.TOTALGRAVADA AS GRAVADAS,  - (DV.TOTALGRAVADA * DV.COTIZACION1) AS GRAVADASINF, " & vbCrLf
        sql = sql & " - DV.TOTALIVA AS IMPUESTOS, (- DV.TOTALIVA * DV.COTIZACION1) AS IMPUESTOSINF, " & vbCrLf
        sql = sql & " - DV.TOTALEXENTA AS EXENTAS, (- DV.TOTALEXENTA  * DV.COTIZACION1) AS EXENTASINF, " & vbCrLf
        ' The return total subtracts the discount before negating. For example, exempt 0, gravada
        ' 1000, VAT 100 and discount 50 give TOTAL -1050.
        sql = sql & " - (DV.TOTALEXENTA + DV.TOTALGRAVADA + DV.TOTALIVA - DV.TOTALDESCUENTO) AS TOTAL, " & vbCrLf
        sql = sql & " - (DV.TOTALEXENTA + DV.TOTALGRAVADA + DV.TOTALIVA - DV.TOTALDESCUENTO) * DV.COTIZACION1 AS TOTALINF, " & vbCrLf
        ' Return VAT is rebuilt from the detail lines as unit cost × quantity / COHEFICIENTE ×
        ' rate / 100. For example, cost 110, quantity 2, COHEFICIENTE 1.1 and 10% give 220 / 1.1 =
        ' 200, then 20, so IVA10 is -20. Each line counts once for every IVA row that matches its
        ' rate and the product's company.
        sql = sql & " - ISNULL((SELECT SUM(DVD.COSTOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE * I.PORCENTAJEIVA / 100) " & vbCrLf
        sql = sql & " FROM DEVOLUCIONCOMPRADETALLE DVD " & vbCrLf
        sql = sql & " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbCrLf
        sql = sql & " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA " & _
                    " AND I.CODEMPRESA = P.CODEMPRESA " & vbCrLf
        ' Lines are picked by the rate stored on the line itself (DVD.IVA), not by an IVA code as
        ' in the purchase branches.
        sql = sql & " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 10), 0) AS IVA10, " & vbCrLf
        ' The INF version multiplies the already summed value by the return's COTIZACION1 inside
        ' the negation.
        sql = sql & " - (ISNULL((SELECT SUM(DVD.COSTOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE * I.PORCENTAJEIVA / 100) " & vbCrLf
        sql = sql & " FROM DEVOLUCIONCOMPRADETALLE DVD " & vbCrLf
        sql = sql & " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbCrLf
        sql = sql & " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA " & _
                    " AND I.CODEMPRESA = P.CODEMPRESA " & vbCrLf
        sql = sql & " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 10), 0) * DV.COTIZACION1) AS IVA10INF, " & vbCrLf
        'GRAVADO 10 XQ FORMO PARTE DEL TOTAL GRAVADO DE LA NC
        sql = sql & " - ISNULL((SELECT SUM(DVD.COSTOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE) " & vbCrLf
        sql = sql & " FROM DEVOLUCIONCOMPRADETALLE DVD " & vbCrLf
        sql = sql & " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbCrLf
        sql = sql & " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA " & _
                    " AND I.CODEMPRESA = P.CODEMPRESA " & vbCrLf
        sql = sql & " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 10), 0) AS GRAVADA10, " & vbCrLf
        sql = sql & " - (ISNULL((SELECT SUM(DVD.COSTOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE ) " & vbCrLf
        sql = sql & " FROM DEVOLUCIONCOMPRADETALLE DVD " & vbCrLf
        sql = sql & " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbCrLf
        sql = sql & " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA " & _
                    " AND I.CODEMPRESA = P.CODEMPRESA " & vbCrLf
        sql = sql & " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 10), 0) * DV.COTIZACION1) AS GRAVADA10INF, " & vbCrLf
        'IVA AL 5
        sql = sql & " - ISNULL((SELECT SUM(DVD.COSTOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE * I.PORCENTAJEIVA / 100) " & vbCrLf
        sql = sql & " FROM DEVOLUCIONCOMPRADETALLE DVD " & vbCrLf
        sql = sql & " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbCrLf
        sql = sql & " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA " & _
                    " AND I.CODEMPRESA = P.CODEMPRESA " & vbCrLf
        sql = sql & " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 5), 0) AS IVA5, " & vbCrLf
        sql = sql & " - (ISNULL((SELECT SUM(DVD.COSTOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE * I.PORCENTAJEIVA / 100) " & vbCrLf
        sql = sql & " FROM DEVOLUCIONCOMPRADETALLE DVD " & vbCrLf
        sql = sql & " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbCrLf
        sql = sql & " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA " & _
                    " AND I.CODEMPRESA = P.CODEMPRESA " & vbCrLf
        sql = sql & " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 5), 0) * DV.COTIZACION1)  AS IVA5INF, " & vbCrLf
        'GRAVADA EN GUARANIES
        sql = sql & " - ISNULL((SELECT SUM(DVD.COSTOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE) " & vbCrLf
        sql = sql & " FROM DEVOLUCIONCOMPRADETALLE DVD " & vbCrLf
        sql = sql & " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbCrLf
        sql = sql & " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA " & _
                    " AND I.CODEMPRESA = P.CODEMPRESA " & vbCrLf
        sql = sql & " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 5), 0) AS GRAVADA5, " & vbCrLf
        sql = sql & " - (ISNULL((SELECT SUM(DVD.COSTOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE) " & vbCrLf
        sql = sql & " FROM DEVOLUCIONCOMPRADETALLE DVD " & vbCrLf
        sql = sql & " INNER JOIN PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " & vbCrLf
        sql = sql & " INNER JOIN IVA I ON DVD.IVA = I.PORCENTAJEIVA " & _
                    " AND I.CODEMPRESA = P.CODEMPRESA " & vbCrLf
        sql = sql & " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION AND DVD.IVA = 5), 0) * DV.COTIZACION1)  AS GRAVADA5INF, " & vbCrLf
        'MODALIDAD
        sql = sql & " 2 AS MODALIDAD " & vbCrLf
        sql = sql & " FROM DEVOLUCIONCOMPRA DV " & vbCrLf
        sql = sql & " INNER JOIN SUCURSAL SU ON DV.CODSUCURSAL = SU.CODSUCURSAL " & vbCrLf
        sql = sql & " INNER JOIN PROVEEDOR PR ON DV.CODPROVEEDOR = PR.CODPROVEEDOR " & vbCrLf
        sql = sql & " INNER JOIN TIPOCOMPROBANTE TC ON DV.CODCOMPROBANTE = TC.CODCOMPROBANTE " & vbCrLf
        sql = sql & " INNER JOIN MONEDA M ON DV.CODMONEDA = M.CODMONEDA " & vbCrLf
        ' condicionesDevolucion is appended verbatim and may use the aliases DV, SU, PR, TC and M.
        ' After it, only returns referenced by at least one MOVIASIENTOMOVI row are kept. The
        ' closing ORDER BY sorts the whole union by date, then voucher number, then purchase
        ' number.
        sql = sql & " WHERE DV.CODEMPRESA =  " & EmpCodigo & "  " & condicionesDevolucion & " " & vbCrLf
        'No doy de alta las devoluciones de compra de cuentas por pagar en libro en la dev de compra automatica, lo hago desde el apartado como un pago multicuenta
        sql = sql & " AND (SELECT COUNT(MA.CODDEVOLUCIONCOMPRA) FROM MOVIASIENTOMOVI MA WHERE MA.CODDEVOLUCIONCOMPRA = DV.CODDEVOLUCION) > 0 " & vbCrLf
        'ORDENADO
        sql = sql & " ORDER BY ORDENFECHA, NUMCOMPROBANTE, NUMCOMPRA "

        ' The outer Try covers creating and running the command. On failure it shows the error and
        ' still falls through to Return Ds, so callers get the template tables with no new rows.
        Try

            cmd = New SqlCommand(sql, cnn)
            ' CommandTimeout is measured in seconds.
            cmd.CommandTimeout = 300000

            ' The reader streams rows over cnn, so the connection stays busy until dar is closed
            ' in the inner Finally.
            dar = cmd.ExecuteReader

            Try

                While dar.Read

                    ' Each result row becomes one Detalle row. With Option Strict Off, the reader
                    ' values are converted implicitly on assignment.
                    Dim nCant As DataRow = Ds.Tables("Detalle").NewRow

                    nCant.Item("Campo2") = dar("NUMCOMPRA")
                    ' CDate parses the day/month/year text using the current culture, so Day and
                    ' Month are right only under a day-first culture; text 05/03 read that way
                    ' gives Day 5 and Month 3.
                    nCant.Item("Campo3") = CDate(dar("FECCOMPROBANTE")).Day
                    nCant.Item("Campo4") = dar("RUC")
                    nCant.Item("Campo5") = dar("PROVEEDOR")
                    ' The month text from sentFuncion.textomes is joined to the year with a slash.
                    nCant.Item("Campo6") = sentFuncion.textomes(CDate(dar("FECCOMPROBANTE")).Month) & "/" & CDate(dar("FECCOMPROBANTE")).Year
                    nCant.Item("Campo7") = dar("NUMCOMPROBANTE")
                    nCant.Item("Numero5") = CDate(dar("FECCOMPROBANTE")).Month
                    nCant.Item("Numero20") = dar("MODALIDAD") 'La modalidad de pago
                    ' Each row is compared with the report currency. Rows in the report currency
                    ' keep their stored amounts; other rows are converted. For example, an amount
                    ' of 100 with COTIZACION1 7000 has an INF value of 700000, and a
                    ' cotizacionMonedaInf of 7000 turns it back into 100, while 1 would leave
                    ' 700000.
                    If codMoneda = dar("CODMONEDA") Then
                        'Gravadas
                        nCant.Item("Numero1") = dar("TOTAL")
                        ' Math.Round rounds half to even by default, so 2.5 with zero decimals
                        ' becomes 2, not 3.
                        nCant.Item("Numero2") = Math.Round(dar("GRAVADA10"), candecimales)
                        nCant.Item("Numero7") = Math.Round(dar("IVA10"), candecimales)
                        nCant.Item("Numero3") = Math.Round(dar("GRAVADA5"), candecimales)
                        nCant.Item("Numero4") = Math.Round(dar("IVA5"), candecimales)
                        nCant.Item("Numero6") = Math.Round(dar("EXENTAS"), candecimales)
                    Else
                        'Estos serían en moneda extrangera
                        nCant.Item("Numero1") = Math.Round(dar("TOTALINF") / cotizacionMonedaInf, candecimales)
                        nCant.Item("Numero2") = Math.Round(dar("GRAVADA10INF") / cotizacionMonedaInf, candecimales)
                        nCant.Item("Numero7") = Math.Round(dar("IVA10INF") / cotizacionMonedaInf, candecimales)
                        nCant.Item("Numero3") = Math.Round(dar("GRAVADA5INF") / cotizacionMonedaInf, candecimales)
                        nCant.Item("Numero4") = Math.Round(dar("IVA5INF") / cotizacionMonedaInf, candecimales)
                        nCant.Item("Numero6") = Math.Round(dar("EXENTASINF") / cotizacionMonedaInf, candecimales)
                    End If

                    ' A row is added only after all its fields are set. If a later row fails, the
                    ' rows already added stay in the table.
                    Ds.Tables("Detalle").Rows.Add(nCant)

                End While

                ' The single header row is written only when the loop finishes without an
                ' exception.
                Dim nCant2 As DataRow = Ds.Tables("Cabecera").NewRow
                nCant2.Item("Campo1") = EmpDescripcion
                nCant2.Item("Campo2") = rucEmpresa
                ' The decimal count is passed to the report through the header row.
                nCant2.Item("Numero10") = candecimales

                Ds.Tables("Cabecera").Rows.Add(nCant2)

            Catch ex As Exception
                ' A failure while reading or mapping ends the loop and is shown in a message box,
                ' and the partly filled DataSet is still returned.
                MsgBox(ex.ToString)
            Finally
                ' The reader is closed before the connection it is using, and ser.Cerrar is then
                ' also given cnn.
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try

        Catch ex As Exception
            ' This catch is reached for errors outside the inner Try, such as building the command
            ' or calling ExecuteReader, and it releases the connection through ser.Cerrar.
            MsgBox(ex.ToString)
            ser.Cerrar(cnn)
        End Try

        ' The DataSet is returned whether or not the query succeeded, so an empty Detalle table
        ' can mean either no matching rows or an error that was already shown.
        Return Ds

    End Function

End Class
