Imports System.Data.SqlClient
Imports BD

Partial Public Class Hechauka

#Region "RESOLUCION 90/2013"

#Region "REPORTE COMPRAS RESOLUCION 90"

    ''' <returns>Tabla con las compras, devoluciones de venta y compras cargadas al libro</returns>
    ''' <remarks>Funcion que devuelve los comprobantes de compra ocurridos entre las fechas seleccionadas</remarks>
    Public Function CargarResolucion90Compras(ByVal codempresa As Long, ByVal Tiporeporte As Integer, ByVal Fecha1 As String, ByVal Fecha2 As String, ByVal condicionComprobantes As String, ByVal condicionProveedores As String) As DataTable
        ' A fresh table for each call means a table returned earlier is not altered by later
        ' calls.
        dt = New DataTable
        ' The table starts with no columns; Fill below creates them from the result set. Because
        ' the three branches are joined by UNION ALL, SQL Server picks each column's type by data
        ' type precedence across the branches. _9_TOTALCOMPRA10 mixes FLOAT with BIGINT, so it
        ' comes out as Double, and _12_TOTALCOMPRA is FLOAT in every branch. _13_CONDICIONCOMPRA
        ' mixes the integers 1 and 2 with the text '1' and comes out as an integer.
        ' _10_TOTALCOMPRA5, _11_IMPORTEEXENTA and both TOTALIVA columns stay text, so code that
        ' reads them must convert them itself.
        dt.Rows.Clear()
        ' cnn, like dt, sql, cmd and da, is declared outside this method, so two calls that
        ' overlap on the same instance would overwrite each other's objects. The connection
        ' created here is replaced on the next line by the one ser.Abrir returns. That returned
        ' object is the one the command runs on and the one handed to ser.Cerrar at the end.
        cnn = New SqlClient.SqlConnection
        ' SqlDataAdapter.Fill works whether Abrir hands back an open or a closed connection: it
        ' opens a closed connection itself and closes it again afterwards. Abrir is called before
        ' the Try, so if it throws, neither the message box nor the Finally block runs, and the
        ' exception goes straight to the caller.
        cnn = ser.Abrir()
        ' The batch declares @CODEMPRESA, @FECHA1 and @FECHA2 and sets them before the query. Only
        ' the dates come in as parameters; codempresa is written into the text as a literal, so
        ' for codempresa = 7 the line reads 'Set @CODEMPRESA =  7'. Since codempresa is a Long,
        ' that text holds only digits and an optional minus sign, but a value outside the SQL
        ' INTEGER range makes the SET fail with an overflow error. DECLARE and SET return no rows,
        ' so the SELECT is the batch's only result set.
        sql = ""
        ' The three SELECTs are joined with UNION ALL, so they must keep the same column count and
        ' order. Result column names come only from the first branch, which is why the later
        ' aliases FECHACOMPRA and IMPORTEEXENTA still come out as _6_FECHACOMPRA and
        ' _11_IMPORTEEXENTA.
        sql = "" + _
            " Declare @CODEMPRESA INTEGER " + vbCrLf + _
            "Declare @FECHA1 DATETIME " + vbCrLf + _
            "Declare @FECHA2 DATETIME" + vbCrLf + _
            " SET @FECHA1 = CAST(@PARFECHA1 AS DATETIME) " + vbCrLf + _
            " SET @FECHA2 = CAST(@PARFECHA2 AS DATETIME) " + vbCrLf + _
            "Set @CODEMPRESA =  " & codempresa & vbCrLf + _
            "Select 2 As _1_TIPO," + vbCrLf + _
            "---------------------------------------------------------------------------------------------------" + vbCrLf + _
            "CASE  " + vbCrLf + _
            " WHEN ISNULL(PR.CODIDENTIFICACION,0)IN(11,12,13,14,15,16,17,18)/*RUC,CI,PASAP,CIEX,DIPLO,IDENTRI,CLIEX*/" + vbCrLf + _
            "	THEN ISNULL(PR.CODIDENTIFICACION,0)" + vbCrLf + _
            " WHEN ISNULL(PR.CODIDENTIFICACION,0)= 0 AND LTRIM(RTRIM(ISNULL(PR.RUC,'')))=''AND  LTRIM(RTRIM(PR.NUMCEDULA))= ''/*CI Y RUC VACIO VA SIN NOMBRE*/" + vbCrLf + _
            " 	THEN 15	 " + vbCrLf + _
            " WHEN ISNULL(PR.CODIDENTIFICACION,0)= 0 AND LTRIM(RTRIM(PR.RUC)) <> '' AND LEN(RTRIM(LTRIM(PR.RUC)))>3 /*RUC*/" + vbCrLf + _
            "	THEN 11" + vbCrLf + _
            " WHEN ISNULL(PR.CODIDENTIFICACION,0)= 0 AND LTRIM(RTRIM(ISNULL(PR.RUC,'')))=''AND  LTRIM(RTRIM(PR.NUMCEDULA))<> ''/*CI*/" + vbCrLf + _
            "	THEN  12" + vbCrLf + _
            "ELSE 15 END AS _2_TIPO_IDENTIFICACION, " + vbCrLf + _
            "CASE " + vbCrLf + _
            " WHEN ISNULL(PR.CODIDENTIFICACION,0)IN(12,13,14,16,17,18)/*CI,PASAP,CIEX,DIPLO,IDENTRI,CLIEX*/" + vbCrLf + _
            "	THEN LTRIM(RTRIM(PR.NUMCEDULA)) " + vbCrLf + _
            " WHEN ISNULL(PR.CODIDENTIFICACION,0)= 0 AND LTRIM(RTRIM(ISNULL(PR.RUC,'')))=''AND  LTRIM(RTRIM(PR.NUMCEDULA))= ''/*CI Y RUC VACIO VA SIN NOMBRE*/" + vbCrLf + _
            " 	THEN 'X' " + vbCrLf + _
            " WHEN ISNULL(PR.CODIDENTIFICACION,0)= 15 /*SIN NOMBRE*/" + vbCrLf + _
            "	THEN 'X'  " + vbCrLf + _
            " WHEN ISNULL(PR.CODIDENTIFICACION,0)= 0 AND LTRIM(RTRIM(PR.RUC)) <> '' AND LEN(RTRIM(LTRIM(PR.RUC)))>3 /*RUC*/" + vbCrLf + _
            "	THEN SUBSTRING(LTRIM(RTRIM(PR.RUC)),1,LEN(LTRIM(RTRIM(PR.RUC))) - 2) " + vbCrLf + _
            " WHEN ISNULL(PR.CODIDENTIFICACION,0)= 11 AND LEN(RTRIM(LTRIM(PR.RUC)))>3 /*RUC*/" + vbCrLf + _
            "	THEN SUBSTRING(RTRIM(LTRIM(PR.RUC)),1,LEN(RTRIM(LTRIM(PR.RUC))) - 2)" + vbCrLf + _
            "	--THEN '22'" + vbCrLf + _
            " WHEN ISNULL(PR.CODIDENTIFICACION,0)= 0 AND LTRIM(RTRIM(ISNULL(PR.RUC,'')))=''AND  LTRIM(RTRIM(PR.NUMCEDULA))<> ''/*CI*/" + vbCrLf + _
            "	THEN  LTRIM(RTRIM(PR.NUMCEDULA))" + vbCrLf + _
            " ELSE 'X'  END AS _3_RUC," + vbCrLf + _
            " ---------------------------------------------------------------------------------------------------" + vbCrLf + _
            "SUBSTRING((LTRIM(RTRIM(PR.APELLIDO)) + ' ' + LTRIM(RTRIM(PR.NOMBRE))),0,250) _4_NOMBRE," + vbCrLf + _
            "---------------------------------------------------------------------------------------------------" + vbCrLf + _
            "ISNULL(TC.CODCOMPROBANTESET,109) AS _5_COMPROBANTE ,CONVERT(VARCHAR(10),C.FECCOMPROBANTE,103) AS _6_FECHACOMPRA," + vbCrLf + _
            "---------------------------------------------------------------------------------------------------" + vbCrLf + _
            "ISNULL(RTRIM(C.NROTIMBRADO),'0')  _7_NROTIMBRADO,dbo.fnNumeroFactura(C.CODCONCOMPRA) AS _8_NUMCOMPRA," + vbCrLf + _
            "---------------------------------------------------------------------------------------------------" + vbCrLf + _
            "CASE WHEN ISNULL(TC.CODCOMPROBANTESET,0)  IN (101,112,104,105)" + vbCrLf + _
            "THEN" + vbCrLf + _
            "'0'" + vbCrLf + _
            "ELSE" + vbCrLf + _
            "CAST(CAST(ISNULL((SELECT LTrim(RTrim(Str((((SUM((M.IMPORTE) * C1.COTIZACION1) ))), 20, 0)))" + vbCrLf + _
            "FROM MAGICIVA M, IVA I,CONCOMPRAS C1 " + vbCrLf + _
            "WHERE(C1.CODCONCOMPRA = M.CODCONCOMPRA And M.CODIVA = I.CODIVA)" + vbCrLf + _
            "And I.PORCENTAJEIVA = 10.00000  " + vbCrLf + _
            "And C1.CODCONCOMPRA = C.CODCONCOMPRA),0) AS BIGINT) AS FLOAT) END AS _9_TOTALCOMPRA10," + vbCrLf + _
            "---------------------------------------------------------------------------------------------------" + vbCrLf + _
            " ISNULL((SELECT LTRIM(RTRIM(STR(SUM((((M.IMPORTE/1.1)*10)/100)*CC.COTIZACION1),20,0))) FROM MAGICIVA M, CONCOMPRAS CC " + vbCrLf + _
            " WHERE M.CODCONCOMPRA = CC.CODCONCOMPRA  " + _
            "And CC.CODCONCOMPRA = C.CODCONCOMPRA " + vbCrLf + _
            " And M.CODIVA IN(SELECT CODIVA FROM IVA WHERE NUMIVA = '10' AND CODEMPRESA = @CODEMPRESA)),0) AS TOTALIVA10, " + vbCrLf + _
            " ---------------------------------------------------------------------------------------------------" + vbCrLf + _
            "CASE WHEN ISNULL(TC.CODCOMPROBANTESET,0)  IN (101,112,104,105)" + vbCrLf + _
            "THEN" + vbCrLf + _
            "'0'" + vbCrLf + _
            "ELSE" + vbCrLf + _
            "ISNULL((SELECT LTRIM(RTRIM(STR(SUM((M.IMPORTE)*CC.COTIZACION1),20,0))) FROM MAGICIVA M, CONCOMPRAS CC" + vbCrLf + _
            "WHERE M.CODCONCOMPRA = CC.CODCONCOMPRA   And CC.CODCONCOMPRA = C.CODCONCOMPRA " + vbCrLf + _
            "And M.CODIVA IN(SELECT CODIVA FROM IVA WHERE NUMIVA = '5' AND CODEMPRESA = @CODEMPRESA)),0) END AS _10_TOTALCOMPRA5," + vbCrLf + _
            "---------------------------------------------------------------------------------------------------" + vbCrLf + _
            " ISNULL((SELECT LTRIM(RTRIM(STR(SUM((((M.IMPORTE/1.05)*5)/100)*CC.COTIZACION1),20,0))) FROM MAGICIVA M,CONCOMPRAS CC " + vbCrLf + _
            " WHERE M.CODCONCOMPRA = CC.CODCONCOMPRA  And CC.CODCONCOMPRA = C.CODCONCOMPRA " + vbCrLf + _
            " And M.CODIVA IN(SELECT CODIVA FROM IVA WHERE NUMIVA = '5' AND CODEMPRESA = @CODEMPRESA)),0) AS TOTALIVA5," + vbCrLf + _
            " ---------------------------------------------------------------------------------------------------" + vbCrLf + _
            "CASE WHEN ISNULL(TC.CODCOMPROBANTESET,0)  IN (101,112,104,105)" + vbCrLf + _
            "THEN" + vbCrLf + _
            "'0'" + vbCrLf + _
            "ELSE" + vbCrLf + _
            "LTRIM(RTRIM(STR(ISNULL(C.IMPORTEEXENTA*C.COTIZACION1,0),20,0))) END AS _11_IMPORTEEXENTA," + vbCrLf + _
            "---------------------------------------------------------------------------------------------------" + vbCrLf + _
            "CAST(LTRIM(RTRIM(STR(ISNULL(CO.TOTALCOMPRA*CO.COTIZACION1,0),20,0))) AS FLOAT) AS _12_TOTALCOMPRA," + vbCrLf + _
            "---------------------------------------------------------------------------------------------------" + vbCrLf + _
            "Case WHEN ISNULL(CO.MODALIDADPAGO,1) =0 THEN 1 ELSE 2 END  AS _13_CONDICIONCOMPRA," + vbCrLf + _
            "---------------------------------------------------------------------------------------------------" + vbCrLf + _
            "Case WHEN ISNULL((SELECT RTRIM(SIMBOLO) FROM MONEDA MM WHERE MM.CODMONEDA=CO.CODMONEDA),'GS')='GS' THEN 'N' ELSE 'S' END AS _14_MONEXTRANJERA," + vbCrLf + _
            "---------------------------------------------------------------------------------------------------" + vbCrLf + _
            "Case WHEN ISNULL(C.IMPUTAIVA,0)=0  THEN 'N' ELSE 'S' END AS _15_IMPUTAIVA," + vbCrLf + _
            "---------------------------------------------------------------------------------------------------" + vbCrLf + _
            "Case WHEN ISNULL(C.IMPUTAIRE,0)=0  THEN 'N' ELSE 'S' END AS _16_IMPUTAIRE," + vbCrLf + _
            "---------------------------------------------------------------------------------------------------" + vbCrLf + _
            "Case WHEN ISNULL(C.IMPUTAIRP_RSP,0)=0  THEN 'N' ELSE 'S' END AS _17_IMPUTAIRP_RSP," + vbCrLf + _
            "---------------------------------------------------------------------------------------------------" + vbCrLf + _
            "Case WHEN ISNULL(C.NOIMPUTA,0)=0  THEN 'N' ELSE 'S' END AS _18_NOIMPUTA," + vbCrLf + _
            "---------------------------------------------------------------------------------------------------" + vbCrLf + _
            "''  AS _19_NROVTA_ASOC,''  AS _20_TIMBRADOVTA_ASOC" + vbCrLf + _
            "---------------------------------------------------------------------------------------------------" + vbCrLf + _
            " From PROVEEDOR PR INNER Join CONCOMPRAS C ON PR.CODPROVEEDOR = C.CODPROVEEDOR " + vbCrLf + _
            " INNER Join TIPOCOMPROBANTE TC ON TC.CODCOMPROBANTE = C.CODCOMPROBANTE " + vbCrLf + _
            " INNER Join COMPRAS CO ON CO.CODCOMPRA = C.CODCOMPRA  " + vbCrLf + _
            " WHERE C.FECCOMPROBANTE BETWEEN @FECHA1 And @FECHA2 And C.ACCION = 0 And C.CODEMPRESA = @CODEMPRESA " + vbCrLf + _
            "  And TC.OTROS = 0 And TC.TXT=1 " + vbCrLf + _
            "/*DEVOLUCIONES DE VENTA*/" + vbCrLf + _
            "UNION ALL" + vbCrLf + _
            "Select 2 As _1_TIPO," + vbCrLf + _
            "--------------------------------------------------------------------------------------------------- " + vbCrLf + _
            "CASE  " + vbCrLf + _
            " WHEN ISNULL(CLI.CODIDENTIFICACION,0)IN(11,12,13,14,15,16,17,18)/*RUC,CI,PASAP,CIEX,DIPLO,IDENTRI,CLIEX*/" + vbCrLf + _
            "	THEN ISNULL(CLI.CODIDENTIFICACION,0)" + vbCrLf + _
            " WHEN ISNULL(CLI.CODIDENTIFICACION,0)= 0 AND LTRIM(RTRIM(ISNULL(CLI.RUC,'')))=''AND  LTRIM(RTRIM(CLI.NUMCEDULA))= ''/*CI Y RUC VACIO VA SIN NOMBRE*/" + vbCrLf + _
            " 	THEN 15	 " + vbCrLf + _
            " WHEN ISNULL(CLI.CODIDENTIFICACION,0)= 0 AND LTRIM(RTRIM(CLI.RUC)) <> '' AND LEN(RTRIM(LTRIM(CLI.RUC)))>3 /*RUC*/" + vbCrLf + _
            "	THEN 11" + vbCrLf + _
            " WHEN ISNULL(CLI.CODIDENTIFICACION,0)= 0 AND LTRIM(RTRIM(ISNULL(CLI.RUC,'')))=''AND  LTRIM(RTRIM(CLI.NUMCEDULA))<> ''/*CI*/" + vbCrLf + _
            "	THEN  12" + vbCrLf + _
            "ELSE 15 END AS _2_TIPO_IDENTIFICACION, " + vbCrLf + _
            "CASE " + vbCrLf + _
            " WHEN ISNULL(CLI.CODIDENTIFICACION,0)IN(12,13,14,16,17,18)/*CI,PASAP,CIEX,DIPLO,IDENTRI,CLIEX*/" + vbCrLf + _
            "	THEN LTRIM(RTRIM(CLI.NUMCEDULA)) " + vbCrLf + _
            " WHEN ISNULL(CLI.CODIDENTIFICACION,0)= 0 AND LTRIM(RTRIM(ISNULL(CLI.RUC,'')))=''AND  LTRIM(RTRIM(CLI.NUMCEDULA))= ''/*CI Y RUC VACIO VA SIN NOMBRE*/" + vbCrLf + _
            " 	THEN 'X' " + vbCrLf + _
            " WHEN ISNULL(CLI.CODIDENTIFICACION,0)= 15 /*SIN NOMBRE*/" + vbCrLf + _
            "	THEN 'X'  " + vbCrLf + _
            " WHEN ISNULL(CLI.CODIDENTIFICACION,0)= 0 AND LTRIM(RTRIM(CLI.RUC)) <> '' AND LEN(RTRIM(LTRIM(CLI.RUC)))>3 /*RUC*/" + vbCrLf + _
            "	THEN SUBSTRING(LTRIM(RTRIM(CLI.RUC)),1,LEN(LTRIM(RTRIM(CLI.RUC))) - 2) " + vbCrLf + _
            " WHEN ISNULL(CLI.CODIDENTIFICACION,0)= 11 AND LEN(RTRIM(LTRIM(CLI.RUC)))>3 /*RUC*/" + vbCrLf + _
            "	THEN SUBSTRING(RTRIM(LTRIM(CLI.RUC)),1,LEN(RTRIM(LTRIM(CLI.RUC))) - 2)" + vbCrLf + _
            "	--THEN '22'" + vbCrLf + _
            " WHEN ISNULL(CLI.CODIDENTIFICACION,0)= 0 AND LTRIM(RTRIM(ISNULL(CLI.RUC,'')))=''AND  LTRIM(RTRIM(CLI.NUMCEDULA))<> ''/*CI*/" + vbCrLf + _
            "	THEN  LTRIM(RTRIM(CLI.NUMCEDULA))" + vbCrLf + _
            " ELSE 'X'  END AS _3_RUC," + vbCrLf + _
            " --------------------------------------------------------------------------------------------------" + vbCrLf + _
            "SUBSTRING((LTrim(RTrim(CLI.APELLIDO)) + ' ' + LTRIM(RTRIM(CLI.NOMBRE))),0,250) _4_NOMBRE," + vbCrLf + _
            "---------------------------------------------------------------------------------------------------" + vbCrLf + _
            "ISNULL(TC.CODCOMPROBANTESET, 110) As _5_COMPROBANTE," + vbCrLf + _
            "---------------------------------------------------------------------------------------------------" + vbCrLf + _
            "Convert(VARCHAR(10), DV.FECHADEVOLUCION, 103) As FECHACOMPRA, " + vbCrLf + _
            "---------------------------------------------------------------------------------------------------" + vbCrLf + _
            "ISNULL(RTrim(DV.TIMBRADO),'') AS _7_NROTIMBRADO,dbo.fnNumeroFacturaDevolucionVenta(DV.CODDEVOLUCION) AS _8_NUMCOMPRA," + vbCrLf + _
            "---------------------------------------------------------------------------------------------------" + vbCrLf + _
            "CAST(CAST(LTrim(RTrim(Str((ISNULL((" + vbCrLf + _
            "SELECT SUM((((DVD.PRECIOBRUTO * DVD.CANTIDADDEVUELTA) - (DVD.PRECIOBRUTO * DVD.CANTIDADDEVUELTA * DVD.[DESC] / 100)) / I.COHEFICIENTE)) " + vbCrLf + _
            "From DEVOLUCIONDETALLE DVD " + vbCrLf + _
            "INNER Join PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " + vbCrLf + _
            "INNER Join IVA I ON DVD.IVA = I.PORCENTAJEIVA  And I.CODEMPRESA = P.CODEMPRESA " + vbCrLf + _
            "WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION And DVD.IVA = 10), 0) * DV.COTIZACION1),20,0))) AS BIGINT)" + vbCrLf + _
            "+  " + vbCrLf + _
            "CAST(LTrim(RTrim(Str((ISNULL((" + vbCrLf + _
            "SELECT SUM((((DVD.PRECIOBRUTO * DVD.CANTIDADDEVUELTA) - (DVD.PRECIOBRUTO * DVD.CANTIDADDEVUELTA * DVD.[DESC] / 100)) / I.COHEFICIENTE * I.PORCENTAJEIVA / 100))" + vbCrLf + _
            "From DEVOLUCIONDETALLE DVD " + vbCrLf + _
            "INNER Join PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " + vbCrLf + _
            "INNER Join IVA I ON DVD.IVA = I.PORCENTAJEIVA And I.CODEMPRESA = P.CODEMPRESA " + vbCrLf + _
            "WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION And DVD.IVA = 10), 0) * DV.COTIZACION1),20,0))) AS BIGINT) AS FLOAT) AS _9_TOTALCOMPRA10, " + vbCrLf + _
            "--------------------------------------------------------------------------------------------------" + vbCrLf + _
            "LTrim(RTrim(Str((ISNULL((" + vbCrLf + _
            "SELECT SUM((((DVD.PRECIOBRUTO * DVD.CANTIDADDEVUELTA) - (DVD.PRECIOBRUTO * DVD.CANTIDADDEVUELTA * DVD.[DESC] / 100)) / I.COHEFICIENTE * I.PORCENTAJEIVA / 100))" + vbCrLf + _
            "From DEVOLUCIONDETALLE DVD " + vbCrLf + _
            "INNER Join PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " + vbCrLf + _
            "INNER Join IVA I ON DVD.IVA = I.PORCENTAJEIVA And I.CODEMPRESA = P.CODEMPRESA " + vbCrLf + _
            "WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION And DVD.IVA = 10), 0) * DV.COTIZACION1),20,0))) AS TOTALIVA10," + vbCrLf + _
            "---------------------------------------------------------------------------------------------------" + vbCrLf + _
            "LTrim(RTrim(Str((ISNULL((" + vbCrLf + _
            "SELECT SUM((DVD.PRECIOBRUTO * DVD.CANTIDADDEVUELTA) - (DVD.PRECIOBRUTO * DVD.CANTIDADDEVUELTA * DVD.[DESC] / 100)) " + vbCrLf + _
            "From DEVOLUCIONDETALLE DVD " + vbCrLf + _
            "INNER Join PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " + vbCrLf + _
            "INNER Join IVA I ON DVD.IVA = I.PORCENTAJEIVA And I.CODEMPRESA = P.CODEMPRESA " + vbCrLf + _
            "WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION And DVD.IVA = 5), 0) * DV.COTIZACION1),20,0))) AS _10_TOTALCOMPRA5," + vbCrLf + _
            "---------------------------------------------------------------------------------------------------" + vbCrLf + _
            "LTrim(RTrim(Str((ISNULL((" + vbCrLf + _
            "SELECT SUM(DVD.PRECIOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE * I.PORCENTAJEIVA / 100) " + vbCrLf + _
            "From DEVOLUCIONDETALLE DVD " + vbCrLf + _
            "INNER Join PRODUCTOS P ON DVD.CODPRODUCTO = P.CODPRODUCTO " + vbCrLf + _
            "INNER Join IVA I ON DVD.IVA = I.PORCENTAJEIVA And I.CODEMPRESA = P.CODEMPRESA " + vbCrLf + _
            "WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION And DVD.IVA = 5), 0) * DV.COTIZACION1),20,0))) AS TOTALIVA5, " + vbCrLf + _
            "---------------------------------------------------------------------------------------------------" + vbCrLf + _
            "LTrim(RTrim(Str(ISNULL(DV.TOTALEXENTA * DV.COTIZACION1, 0), 20, 0))) As IMPORTEEXENTA, " + vbCrLf + _
            "---------------------------------------------------------------------------------------------------" + vbCrLf + _
            "CAST(DV.TOTALDEVOLUCION* DV.COTIZACION1 As FLOAT) AS _12_TOTALCOMPRA," + vbCrLf + _
            "---------------------------------------------------------------------------------------------------" + vbCrLf + _
            "'1' AS _13_CONDICIONCOMPRA," + vbCrLf + _
            "---------------------------------------------------------------------------------------------------" + vbCrLf + _
            "Case WHEN ISNULL((SELECT RTRIM(SIMBOLO) FROM MONEDA MM WHERE MM.CODMONEDA=DV.CODMONEDA),'GS')='GS' THEN 'N' ELSE 'S' END AS _14_MONEXTRANJERA," + vbCrLf + _
            "---------------------------------------------------------------------------------------------------" + vbCrLf + _
            "Case WHEN ISNULL(DV.IMPUTAIVA,0)=0  THEN 'N' ELSE 'S' END AS _15_IMPUTAIVA," + vbCrLf + _
            "---------------------------------------------------------------------------------------------------" + vbCrLf + _
            "Case WHEN ISNULL(DV.IMPUTAIRE,0)=0  THEN 'N' ELSE 'S' END AS _16_IMPUTAIRE," + vbCrLf + _
            "---------------------------------------------------------------------------------------------------" + vbCrLf + _
            "Case WHEN ISNULL(DV.IMPUTAIRP_RSP,0)=0  THEN 'N' ELSE 'S' END AS _17_IMPUTAIRP_RSP," + vbCrLf + _
            "---------------------------------------------------------------------------------------------------" + vbCrLf + _
            "Case WHEN ISNULL(DV.NOIMPUTA,0)=0  THEN 'N' ELSE 'S' END AS _18_NOIMPUTA," + vbCrLf + _
            "---------------------------------------------------------------------------------------------------" + vbCrLf + _
            "CASE" + vbCrLf + _
            "WHEN LEN(V.NUMVENTA) >9 THEN SUBSTRING(V.NUMVENTA,1,3) + '-' + SUBSTRING(V.NUMVENTA,4,3) + '-' + SUBSTRING(V.NUMVENTA,7,7) ELSE 'NO TIENE' END AS _19_NROVTA_ASOC," + vbCrLf + _
            "---------------------------------------------------------------------------------------------------" + vbCrLf + _
            "ISNULL(RTrim(V.TIMBRADO),'')  AS _20_TIMBRADOVTA_ASOC" + vbCrLf + _
            "---------------------------------------------------------------------------------------------------" + vbCrLf + _
            "From DEVOLUCION DV " + vbCrLf + _
            "INNER Join SUCURSAL SU ON DV.CODSUCURSAL = SU.CODSUCURSAL " + vbCrLf + _
            "INNER Join CLIENTES CLI ON DV.CODCLIENTE = CLI.CODCLIENTE " + vbCrLf + _
            "INNER Join TIPOCOMPROBANTE TC ON DV.CODCOMPROBANTE = TC.CODCOMPROBANTE " + vbCrLf + _
            "INNER Join MONEDA M ON DV.CODMONEDA = M.CODMONEDA " + vbCrLf + _
            "Left OUTER JOIN VENTAS V On V.CODVENTA=DV.CODVENTA" + vbCrLf + _
            "WHERE DV.FECHADEVOLUCION BETWEEN @FECHA1 And @FECHA2 " + vbCrLf + _
            "And DV.CODEMPRESA = @CODEMPRESA And DV.ESTADO = 0 " + vbCrLf + _
            "And TC.TXT=1" + vbCrLf + _
            "UNION ALL" + vbCrLf + _
            "/*CARGADOS DIRECTAMENTE AL LIBRO*/" + vbCrLf + _
            "Select 2 As _1_TIPO," + vbCrLf + _
            "CASE  " + vbCrLf + _
            " WHEN ISNULL(PR.CODIDENTIFICACION,0)IN(11,12,13,14,15,16,17,18)/*RUC,CI,PASAP,CIEX,DIPLO,IDENTRI,CLIEX*/" + vbCrLf + _
            "	THEN ISNULL(PR.CODIDENTIFICACION,0)" + vbCrLf + _
            " WHEN ISNULL(PR.CODIDENTIFICACION,0)= 0 AND LTRIM(RTRIM(ISNULL(PR.RUC,'')))=''AND  LTRIM(RTRIM(PR.NUMCEDULA))= ''/*CI Y RUC VACIO VA SIN NOMBRE*/" + vbCrLf + _
            " 	THEN 15	 " + vbCrLf + _
            " WHEN ISNULL(PR.CODIDENTIFICACION,0)= 0 AND LTRIM(RTRIM(PR.RUC)) <> '' AND LEN(RTRIM(LTRIM(PR.RUC)))>3 /*RUC*/" + vbCrLf + _
            "	THEN 11" + vbCrLf + _
            " WHEN ISNULL(PR.CODIDENTIFICACION,0)= 0 AND LTRIM(RTRIM(ISNULL(PR.RUC,'')))=''AND  LTRIM(RTRIM(PR.NUMCEDULA))<> ''/*CI*/" + vbCrLf + _
            "	THEN  12" + vbCrLf + _
            "ELSE 15 END AS _2_TIPO_IDENTIFICACION, " + vbCrLf + _
            "CASE " + vbCrLf + _
            " WHEN ISNULL(PR.CODIDENTIFICACION,0)IN(12,13,14,16,17,18)/*CI,PASAP,CIEX,DIPLO,IDENTRI,CLIEX*/" + vbCrLf + _
            "	THEN LTRIM(RTRIM(PR.NUMCEDULA)) " + vbCrLf + _
            " WHEN ISNULL(PR.CODIDENTIFICACION,0)= 0 AND LTRIM(RTRIM(ISNULL(PR.RUC,'')))=''AND  LTRIM(RTRIM(PR.NUMCEDULA))= ''/*CI Y RUC VACIO VA SIN NOMBRE*/" + vbCrLf + _
            " 	THEN 'X' " + vbCrLf + _
            " WHEN ISNULL(PR.CODIDENTIFICACION,0)= 15 /*SIN NOMBRE*/" + vbCrLf + _
            "	THEN 'X'  " + vbCrLf + _
            " WHEN ISNULL(PR.CODIDENTIFICACION,0)= 0 AND LTRIM(RTRIM(PR.RUC)) <> '' AND LEN(RTRIM(LTRIM(PR.RUC)))>3 /*RUC*/" + vbCrLf + _
            "	THEN SUBSTRING(LTRIM(RTRIM(PR.RUC)),1,LEN(LTRIM(RTRIM(PR.RUC))) - 2) " + vbCrLf + _
            " WHEN ISNULL(PR.CODIDENTIFICACION,0)= 11 AND LEN(RTRIM(LTRIM(PR.RUC)))>3 /*RUC*/" + vbCrLf + _
            "	THEN SUBSTRING(RTRIM(LTRIM(PR.RUC)),1,LEN(RTRIM(LTRIM(PR.RUC))) - 2)" + vbCrLf + _
            "	--THEN '22'" + vbCrLf + _
            " WHEN ISNULL(PR.CODIDENTIFICACION,0)= 0 AND LTRIM(RTRIM(ISNULL(PR.RUC,'')))=''AND  LTRIM(RTRIM(PR.NUMCEDULA))<> ''/*CI*/" + vbCrLf + _
            "	THEN  LTRIM(RTRIM(PR.NUMCEDULA))" + vbCrLf + _
            " ELSE 'X'  END AS _3_RUC," + vbCrLf + _
            " -------------------------------------------------------------------------------------------------- " + vbCrLf + _
            "SUBSTRING((LTrim(RTrim(PR.APELLIDO)) + ' ' + LTRIM(RTRIM(PR.NOMBRE))),0,250) _4_NOMBRE, " + vbCrLf + _
            "--------------------------------------------------------------------------------------------------- " + vbCrLf + _
            "TC.CODCOMPROBANTESET AS _5_COMPROBANTE, " + vbCrLf + _
            "--------------------------------------------------------------------------------------------------- " + vbCrLf + _
            "Convert(VARCHAR(10), CO.FECHACOMPRA, 103) As FECHACOMPRA,  " + vbCrLf + _
            "--------------------------------------------------------------------------------------------------- " + vbCrLf + _
            "ISNULL(RTrim(CO.NROTIMBRADO),'') AS _7_NROTIMBRADO, " + vbCrLf + _
            "--------------------------------------------------------------------------------------------------- " + vbCrLf + _
            "dbo.fnNumeroFactura(C.CODCONCOMPRA) As _8_NUMCOMPRA, " + vbCrLf + _
            "--------------------------------------------------------------------------------------------------- " + vbCrLf + _
            "CASE WHEN ISNULL(TC.CODCOMPROBANTESET,0)  IN (101,112,104,105)" + vbCrLf + _
            "THEN" + vbCrLf + _
            "'0'" + vbCrLf + _
            "ELSE" + vbCrLf + _
            "CAST(Str((CO.TOTALGRAVADA * CO.COTIZACION1), 20, 0) AS BIGINT) + CAST(Str((CO.TOTALIVA * CO.COTIZACION1), 20, 0) AS BIGINT) END As _9_TOTALCOMPRA10,  " + vbCrLf + _
            "-------------------------------------------------------------------------------------------------- " + vbCrLf + _
            "Str((CO.TOTALIVA * CO.COTIZACION1), 20, 0) As TOTALIVA10,  " + vbCrLf + _
            "--------------------------------------------------------------------------------------------------- " + vbCrLf + _
            "CASE WHEN ISNULL(TC.CODCOMPROBANTESET,0)  IN (101,112,104,105)" + vbCrLf + _
            "THEN" + vbCrLf + _
            "'0'" + vbCrLf + _
            "ELSE" + vbCrLf + _
            " ISNULL((SELECT LTRIM(RTRIM(STR(SUM((M.IMPORTE)*CC.COTIZACION1),20,0))) FROM MAGICIVA M, CONCOMPRAS CC " + vbCrLf + _
            " WHERE M.CODCONCOMPRA = CC.CODCONCOMPRA And CC.CODCONCOMPRA = C.CODCONCOMPRA  " + vbCrLf + _
            " And M.CODIVA IN(SELECT CODIVA FROM IVA WHERE NUMIVA = '5' AND CODEMPRESA = @CODEMPRESA)),0) END AS _10_TOTALCOMPRA5,  " + vbCrLf + _
            "--------------------------------------------------------------------------------------------------- " + vbCrLf + _
            " ISNULL((SELECT LTRIM(RTRIM(STR(SUM((((M.IMPORTE/1.05)*5)/100)*CC.COTIZACION1),20,0))) FROM MAGICIVA M,CONCOMPRAS CC  " + vbCrLf + _
            " WHERE M.CODCONCOMPRA = CC.CODCONCOMPRA And CC.CODCONCOMPRA = C.CODCONCOMPRA  " + vbCrLf + _
            " And M.CODIVA IN(SELECT CODIVA FROM IVA WHERE NUMIVA = '5' AND CODEMPRESA = @CODEMPRESA)),0) AS TOTALIVA5,  " + vbCrLf + _
            "--------------------------------------------------------------------------------------------------- " + vbCrLf + _
            "CASE WHEN ISNULL(TC.CODCOMPROBANTESET,0)  IN (101,112,104,105)" + vbCrLf + _
            "THEN" + vbCrLf + _
            "'0'" + vbCrLf + _
            "ELSE" + vbCrLf + _
            "LTrim(RTrim(Str(ISNULL(C.IMPORTEEXENTA * C.COTIZACION1, 0), 20, 0))) END As _11_IMPORTEEXENTA,  " + vbCrLf + _
            "--------------------------------------------------------------------------------------------------- " + vbCrLf + _
            "CAST(CO.TOTALCOMPRA* CO.COTIZACION1 AS FLOAT) As _12_TOTALCOMPRA, " + vbCrLf + _
            "--------------------------------------------------------------------------------------------------- " + vbCrLf + _
            "'1' AS _13_CONDICIONCOMPRA, " + vbCrLf + _
            "--------------------------------------------------------------------------------------------------- " + vbCrLf + _
            "Case WHEN ISNULL((SELECT RTRIM(SIMBOLO) FROM MONEDA MM WHERE MM.CODMONEDA=CO.CODMONEDA),'GS')='GS' THEN 'N' ELSE 'S' END AS _14_MONEXTRANJERA, " + vbCrLf + _
            "--------------------------------------------------------------------------------------------------- " + vbCrLf + _
            "Case WHEN ISNULL(C.IMPUTAIVA,0)=0  THEN 'N' ELSE 'S' END AS _15_IMPUTAIVA," + vbCrLf + _
            "---------------------------------------------------------------------------------------------------" + vbCrLf + _
            "Case WHEN ISNULL(C.IMPUTAIRE,0)=0  THEN 'N' ELSE 'S' END AS _16_IMPUTAIRE," + vbCrLf + _
            "---------------------------------------------------------------------------------------------------" + vbCrLf + _
            "Case WHEN ISNULL(C.IMPUTAIRP_RSP,0)=0  THEN 'N' ELSE 'S' END AS _17_IMPUTAIRP_RSP," + vbCrLf + _
            "---------------------------------------------------------------------------------------------------" + vbCrLf + _
            "Case WHEN ISNULL(C.NOIMPUTA,0)=0  THEN 'N' ELSE 'S' END AS _18_NOIMPUTA," + vbCrLf + _
            "--------------------------------------------------------------------------------------------------- " + vbCrLf + _
            "''  AS _19_NROVTA_ASOC,''  AS _20_TIMBRADOVTA_ASOC " + vbCrLf + _
            "--------------------------------------------------------------------------------------------------- " + vbCrLf + _
            "From PROVEEDOR PR INNER Join CONCOMPRAS C ON PR.CODPROVEEDOR = C.CODPROVEEDOR " + vbCrLf + _
            "INNER Join TIPOCOMPROBANTE TC ON TC.CODCOMPROBANTE =  C.CODCOMPROBANTE " + vbCrLf + _
            "INNER Join COMPRAS CO ON CO.CODCONCOMPRA  = C.CODCONCOMPRA " + vbCrLf + _
            "WHERE C.FECCOMPROBANTE BETWEEN @FECHA1 And @FECHA2 And C.ACCION = 2 And C.CODEMPRESA = @CODEMPRESA " + vbCrLf + _
            " And TC.OTROS = 0    " + vbCrLf + _
            "And  TC.TXT =1" + vbCrLf
        ' Everything from building the command to filling the table sits inside this block. A
        ' timeout, an SQL error in the batch or a date string that cannot be cast therefore all
        ' reach the Catch below.
        Try
            ' A new command is built on each call. Reusing the previous one would keep its
            ' @PARFECHA1 and @PARFECHA2 entries, and adding them again would leave two parameters
            ' with each name.
            cmd = New SqlCommand
            ' The adapter fills through this command, so the command must be bound to the
            ' connection from ser.Abrir. In every branch, _4_NOMBRE is APELLIDO + ' ' + NOMBRE cut
            ' by SUBSTRING from position 0 for 250 characters, which keeps at most 249 of them. It
            ' becomes NULL when either part is NULL under the default concatenation setting. The
            ' date column is text in dd/mm/yyyy form (CONVERT style 103).
            cmd.Connection = cnn
            ' The first branch takes CONCOMPRAS rows with ACCION = 0, joined to COMPRAS by
            ' CODCOMPRA. The second takes DEVOLUCION rows with ESTADO = 0, joined to their
            ' customer, branch and currency, and optionally to their sale. The third takes
            ' CONCOMPRAS rows with ACCION = 2, joined to COMPRAS by CODCONCOMPRA. Every branch
            ' keeps only the given company, dates within the range and TIPOCOMPROBANTE rows with
            ' TXT = 1. The two CONCOMPRAS branches also require OTROS = 0. Every row gets _1_TIPO
            ' = 2, and _5_COMPROBANTE defaults to 109 and 110 in the first two branches.
            cmd.CommandType = CommandType.Text
            ' CommandTimeout is in seconds, so 150000 is about 41.7 hours; a long report run is
            ' not cut short by the client.
            cmd.CommandTimeout = 150000
            ' _2_TIPO_IDENTIFICACION and _3_RUC follow the same CASE rules in all branches. A
            ' stored CODIDENTIFICACION from 11 to 18 is kept as it is. When it is NULL or 0, a
            ' trimmed RUC longer than three characters gives 11, and an empty RUC with a non-empty
            ' NUMCEDULA gives 12. Every other case falls to 15 with _3_RUC = 'X'. For a RUC the
            ' last two characters are dropped: '1234567-8' has length 9, so SUBSTRING from 1 for 7
            ' characters gives '1234567'. Code 11 with a RUC of three characters or fewer also
            ' yields 'X'.
            cmd.CommandText = sql
            ' The dates are sent as text and cast to DATETIME inside the batch, so how they are
            ' read follows the session's date format settings. A Nothing argument is sent as an
            ' empty string, so the parameter always carries a value.
            cmd.Parameters.AddWithValue("@PARFECHA1", If(Fecha1, ""))
            ' Fecha1 and Fecha2 travel as NVARCHAR text and become DATETIME inside the batch. A
            ' string in 'yyyymmdd' form is read the same way whatever the session language.
            ' BETWEEN includes both ends, so when Fecha2 holds only a day, a row stamped at
            ' midnight of that day is kept but one stamped later that day is not. A string that
            ' cannot be cast makes the batch fail before any row is read.
            cmd.Parameters.AddWithValue("@PARFECHA2", If(Fecha2, ""))
            ' In the amount columns, each sum is multiplied by COTIZACION1 and passed through
            ' STR(value, 20, 0), which rounds to a whole number and right-aligns it in 20
            ' characters; LTRIM and RTRIM then strip the padding. Purchase IVA is taken out of
            ' tax-inclusive MAGICIVA amounts. An IMPORTE of 110000 at COTIZACION1 = 1 gives 110000
            ' / 1.1 * 10 / 100 = 10000 for TOTALIVA10, and 105000 at the 5 rate gives 105000 /
            ' 1.05 * 5 / 100 = 5000 for TOTALIVA5. In the ACCION = 2 branch TOTALIVA10 is not
            ' trimmed, so it keeps its leading spaces.
            da = New SqlDataAdapter(cmd)
            ' Fill adds one row per result row. With no matching documents it still creates the
            ' columns and leaves the table with zero rows. When _5_COMPROBANTE is 101, 112, 104 or
            ' 105 in a purchase branch, _9_TOTALCOMPRA10, _10_TOTALCOMPRA5 and _11_IMPORTEEXENTA
            ' become zero, while the TOTALIVA columns and _12_TOTALCOMPRA are still computed. For
            ' a return line, the net is PRECIOBRUTO * CANTIDADDEVUELTA less DESC percent, divided
            ' by COHEFICIENTE. Price 11000, quantity 2 and DESC 10 give 19800; with COHEFICIENTE
            ' 1.1 that is a base of 18000 plus 1800 of IVA, so _9_TOTALCOMPRA10 is 19800.
            da.Fill(dt)
            ' Fill leaves a connection that was already open still open, so this Close is what
            ' releases it when ser.Abrir handed back an open one. In the first branch,
            ' _13_CONDICIONCOMPRA is 1 only when MODALIDADPAGO is 0. A NULL counts as 2, because
            ' ISNULL turns it into 1 first, and return and ACCION = 2 rows are always 1.
            ' _14_MONEXTRANJERA is 'N' when the currency symbol is 'GS' or no symbol is found, and
            ' 'S' otherwise. The four imputation flags map 0 or NULL to 'N' and any other value to
            ' 'S'.
            cnn.Close()
        Catch ex As Exception
            ' Errors are shown to the user and then rethrown, so dt is not returned empty or
            ' partly filled as if it were valid.
            MsgBox(ex.ToString)
            ' Throw without an argument rethrows the same exception with its original stack trace.
            ' MsgBox is modal, so the exception reaches the caller only after the user dismisses
            ' the box. ex.ToString shows the exception type, message and stack trace.
            Throw
        Finally
            ' On success Close runs twice; calling Close on an already closed SqlConnection does
            ' not throw. ser.Cerrar receives the connection in both the success and the failure
            ' path.
            cnn.Close()
            ' ser.Cerrar gets the same object that ser.Abrir returned. Because it runs in Finally,
            ' it also runs after the Catch rethrows.
            ser.Cerrar(cnn)
        End Try
        ' This Return is reached only when Fill finished without error. The UNION ALL has no ORDER
        ' BY, so SQL Server does not guarantee the row order, and callers that need sorted rows
        ' must sort them. In return rows, _19_NROVTA_ASOC splits a sale number longer than nine
        ' characters into 3-3-7 groups, so '0010020000123' becomes '001-002-0000123'. A return
        ' with no linked sale matches no VENTAS row through the LEFT JOIN; LEN of NULL is NULL, so
        ' the column reads 'NO TIENE' and _20_TIMBRADOVTA_ASOC is empty. Purchase rows leave both
        ' columns empty.
        Return dt
    End Function

#End Region

#End Region


End Class
