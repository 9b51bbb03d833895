' Builds and runs one T-SQL batch that returns, for one company and a date range, a row for each
' sales voucher and a row for each purchase return, in a column layout numbered from _1_ upward.
' The two halves of a UNION ALL compute the same columns: identification type and number, name,
' voucher type, date, TIMBRADO, voucher number, amounts at 10 and 5 percent with their IVA, exempt
' amount, total and S/N flags. Money values are multiplied by COTIZACION1 and turned into rounded
' integer strings by STR. The date strings travel as command parameters, the company code is
' written into the batch text, and the rows are filled into a fresh DataTable that is returned.
#Region "Imports"

Imports System.Data.SqlClient

#End Region

Partial Public Class Hechauka

#Region "Declaraciones parciales"

#End Region

#Region "Funciones/Procedimientos"

    ''' <summary>
    ''' Fecha1 and Fecha2 must be strings SQL Server can CAST to DATETIME, and codempresa selects
    ''' the company in both halves of the query. An error during the run is shown and rethrown, so a
    ''' returned table always comes from a completed Fill.
    ''' </summary>
    Public Function CargarResolucion90Ventas(ByVal codempresa As Int64, ByVal Tiporeporte As Integer, ByVal Fecha1 As String, ByVal Fecha2 As String, ByVal condicionComprobantes As String, ByVal condicionProveedores As String) As DataTable

        ' A new table on each call keeps rows from an earlier call from being mixed into this
        ' result.
        dt = New DataTable
        dt.Rows.Clear()

        cnn = New SqlConnection
        ' The connection used is the one returned by ser.Abrir, not the object created on the line
        ' above. The Finally block hands it back through ser.Cerrar.
        cnn = ser.Abrir
        sql = ""

        sql = "Declare @TIPOREPORTE Integer   " & vbCrLf
        sql = sql & "Declare @TIPOINFORMACION Integer  " & vbCrLf
        sql = sql & "Declare @CODIGOFORMULARIO Integer " & vbCrLf
        sql = sql & "Declare @CODEMPRESA Integer " & vbCrLf
        sql = sql & "Declare @FECHA1 DATETIME  " & vbCrLf
        sql = sql & "Declare @FECHA2 DATETIME, @CODCLIENTEGENERAL NUMERIC " & vbCrLf
        ' The dates arrive as the string parameters @PFECHA1 and @PFECHA2 and are converted inside
        ' the batch, so their format must be one the server's CAST accepts.
        sql = sql & " Set @FECHA1 = CAST(@PFECHA1 AS DATETIME) " & vbCrLf
        ' Appending ' 23:59:59' makes the upper bound the last second of the day named by Fecha2,
        ' so vouchers timed later that day still fall inside the BETWEEN ranges below.
        sql = sql & " SET @FECHA2 = CAST(@PFECHA2 + ' 23:59:59' AS DATETIME) " & vbCrLf
        sql = sql & "Set @TIPOREPORTE = 1  " & vbCrLf
        sql = sql & "Set @TIPOINFORMACION = 911  " & vbCrLf
        sql = sql & "Set @CODIGOFORMULARIO = 211 " & vbCrLf
        ' The company code is joined into the text as digits, not passed as a parameter. Every
        ' @CODEMPRESA reference in both halves reads this value.
        sql = sql & "Set @CODEMPRESA = " & codempresa & " " & vbCrLf


        ' First half of the UNION ALL, one row per CONVENTAS voucher. Its column aliases become
        ' the DataTable column names for the rows of both halves.
        sql = sql & "Select " & vbCrLf
        sql = sql & " 1 AS _1_TIPO,  " & vbCrLf
        sql = sql & "---------------------------------------------------------------------------------------------------" & vbCrLf
        sql = sql & "CASE  " & vbCrLf

        ' An explicit CODIDENTIFICACION from 11 to 18 is used as is. Only a missing or zero code
        ' is inferred from RUC and NUMCEDULA. Example: code NULL and RUC '1234567-8' gives 11.
        sql = sql & " WHEN ISNULL(CLI.CODIDENTIFICACION,0)IN(11,12,13,14,15,16,17,18)/*RUC,CI,PASAP,CIEX,DIPLO,IDENTRI,CLIEX*/" & vbCrLf
        sql = sql & "	THEN ISNULL(CLI.CODIDENTIFICACION,0)" & vbCrLf
        ' When NUMCEDULA is NULL, LTRIM(RTRIM(NULL)) = '' is not true, so this WHEN and the CI one
        ' below both fail and the row reaches a later test or the ELSE.
        sql = sql & " WHEN ISNULL(CLI.CODIDENTIFICACION,0)= 0 AND LTRIM(RTRIM(ISNULL(CLI.RUC,'')))=''AND  LTRIM(RTRIM(CLI.NUMCEDULA))= ''/*CI Y RUC VACIO VA SIN NOMBRE*/" & vbCrLf
        sql = sql & " 	THEN 15	 " & vbCrLf

        ' A RUC of three characters or fewer does not count as a RUC here. With no cedula, such a
        ' client ends in the ELSE as 15.
        sql = sql & " WHEN ISNULL(CLI.CODIDENTIFICACION,0)= 0 AND LTRIM(RTRIM(CLI.RUC)) <> '' AND LEN(RTRIM(LTRIM(CLI.RUC)))>3 /*RUC*/" & vbCrLf
        sql = sql & "	THEN 11" & vbCrLf

        sql = sql & " WHEN ISNULL(CLI.CODIDENTIFICACION,0)= 0 AND LTRIM(RTRIM(ISNULL(CLI.RUC,'')))=''AND  LTRIM(RTRIM(CLI.NUMCEDULA))<> ''/*CI*/" & vbCrLf
        sql = sql & "	THEN  12" & vbCrLf

        sql = sql & "ELSE 15 END AS _2_TIPO_IDENTIFICACION, " & vbCrLf
        sql = sql & "CASE " & vbCrLf

        ' Code 18 is not in this list, so those clients reach the WHEN 18 below and get '1'
        ' instead of a cedula.
        sql = sql & " WHEN ISNULL(CLI.CODIDENTIFICACION,0)IN(12,13,14,16,17)/*CI,PASAP,CIEX,DIPLO,IDENTRI,CLIEX*/" & vbCrLf
        sql = sql & "	THEN LTRIM(RTRIM(CLI.NUMCEDULA)) " & vbCrLf

        sql = sql & " WHEN ISNULL(CLI.CODIDENTIFICACION,0)= 0 AND LTRIM(RTRIM(ISNULL(CLI.RUC,'')))=''AND  LTRIM(RTRIM(CLI.NUMCEDULA))= ''/*CI Y RUC VACIO VA SIN NOMBRE*/" & vbCrLf
        sql = sql & " 	THEN 'X' " & vbCrLf

        sql = sql & " WHEN ISNULL(CLI.CODIDENTIFICACION,0)= 15 /*SIN NOMBRE*/" & vbCrLf
        sql = sql & "	THEN 'X'  " & vbCrLf

        sql = sql & " WHEN ISNULL(CLI.CODIDENTIFICACION,0)= 18 /*CLIENTE DEL EXTERIOR*/" & vbCrLf
        sql = sql & "	THEN '1'  " & vbCrLf

        sql = sql & " WHEN ISNULL(CLI.CODIDENTIFICACION,0)= 0 AND LTRIM(RTRIM(CLI.RUC)) <> '' AND LEN(RTRIM(LTRIM(CLI.RUC)))>3 /*RUC*/" & vbCrLf
        ' The last two characters of the trimmed RUC are cut off. Example: '1234567-8' has length
        ' 9, so SUBSTRING(..., 1, 7) yields '1234567'.
        sql = sql & "	THEN SUBSTRING(LTRIM(RTRIM(CLI.RUC)),1,LEN(LTRIM(RTRIM(CLI.RUC))) - 2) " & vbCrLf

        ' A code-11 client whose RUC has three characters or fewer matches no WHEN and gets 'X'
        ' from the ELSE.
        sql = sql & " WHEN ISNULL(CLI.CODIDENTIFICACION,0)= 11 AND LEN(RTRIM(LTRIM(CLI.RUC)))>3 /*RUC*/" & vbCrLf
        sql = sql & "	THEN SUBSTRING(RTRIM(LTRIM(CLI.RUC)),1,LEN(RTRIM(LTRIM(CLI.RUC))) - 2)" & vbCrLf
        sql = sql & "	--THEN '22'" & vbCrLf

        sql = sql & " WHEN ISNULL(CLI.CODIDENTIFICACION,0)= 0 AND LTRIM(RTRIM(ISNULL(CLI.RUC,'')))=''AND  LTRIM(RTRIM(CLI.NUMCEDULA))<> ''/*CI*/" & vbCrLf
        sql = sql & "	THEN  LTRIM(RTRIM(CLI.NUMCEDULA))" & vbCrLf

        sql = sql & " ELSE 'X'  END AS _3_RUC," & vbCrLf
        sql = sql & " --------------------------------------------------------------------------------------------------- " & vbCrLf
        sql = sql & "CASE " & vbCrLf
        sql = sql & " WHEN ISNULL(CLI.CODIDENTIFICACION,0)= 15 THEN 'SIN NOMBRE' " & _
                    " WHEN ISNULL(CLI.CODIDENTIFICACION,0)= 18 THEN 'CLIENTE DEL EXTERIOR' " & _
                    " ELSE " & vbCrLf
        ' SUBSTRING starting at 0 counts one position before the first character, so at most 249
        ' characters of 'APELLIDO NOMBRE' are kept. A NULL APELLIDO or NOMBRE makes the whole
        ' concatenation NULL.
        sql = sql & "SUBSTRING((LTRIM(RTRIM(CLI.APELLIDO)) + ' ' + LTRIM(RTRIM(CLI.NOMBRE))),0,250) END AS _4_NOMBRE,  " & vbCrLf
        sql = sql & " --------------------------------------------------------------------------------------------------- " & vbCrLf

        sql = sql & "TC.CODCOMPROBANTESET AS _5_COMPROBANTE, " & vbCrLf
        ' Style 103 renders the date as dd/mm/yyyy.
        sql = sql & "CONVERT(VARCHAR(10),CV.FECCOMPROBANTE,103) AS _6_FECHAVENTA, " & vbCrLf
        ' VENTAS is LEFT JOINed, so a voucher with no VENTAS row reports TIMBRADO '0'.
        sql = sql & "ISNULL(RTRIM(VEN.TIMBRADO),'0')  _7_NROTIMBRADO, " & vbCrLf
        ' The voucher number comes from the database function fnNumeroFacturaVenta, called once
        ' per row with the voucher key.
        sql = sql & "dbo.fnNumeroFacturaVenta(CV.CODCONVENTAS) AS _8_NUMVENTA, " & vbCrLf


        ' For these CODCOMPROBANTESET values the 10 percent, 5 percent and exempt columns are
        ' reported as '0'. _12_TOTALVENTA is not guarded this way and still carries the full
        ' amount.
        sql = sql & "CASE WHEN ISNULL(TC.CODCOMPROBANTESET,0)  IN (101,112,104,105)" & vbCrLf
        sql = sql & "THEN" & vbCrLf
        sql = sql & "'0'" & vbCrLf
        sql = sql & "ELSE" & vbCrLf
        ' Sums the 10 percent MAGICIVA lines times COTIZACION1, and STR(..., 20, 0) rounds to a
        ' whole number. Example: IMPORTE 110000 at COTIZACION1 1 gives '110000'. No lines gives
        ' the ISNULL fallback 0.
        sql = sql & "ISNULL((SELECT LTrim(RTrim(Str((((SUM((M.IMPORTE) * C1.COTIZACION1) ))), 20, 0)))  " & vbCrLf
        sql = sql & "FROM MAGICIVA M, IVA I,CONVENTAS C1  " & vbCrLf
        sql = sql & "WHERE(C1.CODCONVENTAS = M.CODCONVENTAS And M.CODIVA = I.CODIVA) " & vbCrLf
        sql = sql & "And I.PORCENTAJEIVA = 10.00000   " & vbCrLf
        sql = sql & "And C1.CODCONVENTAS = CV.CODCONVENTAS),0) end AS _9_TOTALVENTA10, " & vbCrLf
        ' Derives the tax from the gross amount as IMPORTE/1.1 × 10/100. Example: 110000 / 1.1 =
        ' 100000, times 0.10 = 10000. The IVA rows here are picked by NUMIVA '10' and company,
        ' while _9_ picks them by PORCENTAJEIVA 10.
        sql = sql & " ISNULL((SELECT LTRIM(RTRIM(STR(SUM((((M.IMPORTE/1.1)*10)/100)*VV.COTIZACION1),20,0))) FROM MAGICIVA M, CONVENTAS VV " & _
                             " WHERE M.CODCONVENTAS = VV.CODCONVENTAS And VV.CODCONVENTAS = CV.CODCONVENTAS " & _
                             " And M.CODIVA IN(SELECT CODIVA FROM IVA WHERE NUMIVA = '10' AND CODEMPRESA = @CODEMPRESA)),0) AS TOTALIVA10, " & vbCrLf

        sql = sql & "CASE WHEN ISNULL(TC.CODCOMPROBANTESET,0)  IN (101,112,104,105)" & vbCrLf
        sql = sql & "THEN" & vbCrLf
        sql = sql & "'0'" & vbCrLf
        sql = sql & "ELSE" & vbCrLf

        ' The 5 percent gross amount selects IVA rows by NUMIVA '5' for the company, then applies
        ' the same sum, exchange rate and rounding as the 10 percent column.
        sql = sql & "ISNULL((SELECT LTRIM(RTRIM(STR(SUM((M.IMPORTE)*CC.COTIZACION1),20,0))) FROM MAGICIVA M, CONVENTAS CC " & vbCrLf
        sql = sql & "WHERE M.CODCONVENTAS = CC.CODCONVENTAS  And CC.CODCONVENTAS = CV.CODCONVENTAS " & vbCrLf
        sql = sql & "And M.CODIVA IN(SELECT CODIVA FROM IVA WHERE NUMIVA = '5' AND CODEMPRESA = @CODEMPRESA)),0) end AS _10_TOTALVENTA5, " & vbCrLf
        ' Tax at 5 percent is IMPORTE/1.05 × 5/100. Example: 105000 / 1.05 = 100000, times 0.05 =
        ' 5000. STR width 18 is used here instead of 20.
        sql = sql & " ISNULL((SELECT LTRIM(RTRIM(STR(SUM((((IMPORTE/1.05)*5)/100)*VV.COTIZACION1),18,0))) FROM MAGICIVA M, CONVENTAS VV " & _
                    " WHERE M.CODCONVENTAS = VV.CODCONVENTAS  And VV.CODCONVENTAS = CV.CODCONVENTAS " & _
                    " And M.CODIVA IN(SELECT CODIVA FROM IVA WHERE NUMIVA = '5' AND CODEMPRESA = @CODEMPRESA)),0) AS TOTALIVA5,   " & vbCrLf
        sql = sql & "CASE WHEN ISNULL(TC.CODCOMPROBANTESET,0)  IN (101,112,104,105)" & vbCrLf
        sql = sql & "THEN" & vbCrLf
        sql = sql & "'0'" & vbCrLf
        sql = sql & "ELSE" & vbCrLf
        ' The exempt amount comes straight from the voucher header times its own COTIZACION1. A
        ' NULL product becomes 0.
        sql = sql & "LTRIM(RTRIM(STR(ISNULL(CV.IMPORTEEXENTA*CV.COTIZACION1,0),20,0))) end AS _11_IMPORTEEXENTA, " & vbCrLf

        sql = sql & "-- LTRIM(RTRIM(STR(ISNULL(VEN.TOTALVENTA*VEN.COTIZACION1,0),20,0))) AS _12_TOTALVENTA " & vbCrLf
        ' The total recomputes the 10 percent, 5 percent and exempt parts, rounds each one, casts
        ' each to bigint and adds them. Example: 110000 + 105000 + 20000 gives 235000. The result
        ' is numeric, unlike the string columns around it.
        sql = sql & "cast(ISNULL((SELECT LTrim(RTrim(Str((((SUM((M.IMPORTE) * C1.COTIZACION1) ))), 20, 0))) " & vbCrLf
        sql = sql & "FROM MAGICIVA M, IVA I,CONVENTAS C1  " & vbCrLf
        sql = sql & "WHERE(C1.CODCONVENTAS = M.CODCONVENTAS And M.CODIVA = I.CODIVA) " & vbCrLf
        sql = sql & "And I.PORCENTAJEIVA = 10.00000  " & vbCrLf
        sql = sql & "And C1.CODCONVENTAS = CV.CODCONVENTAS),0) AS bigint) + "
        sql = sql & "cast(ISNULL((SELECT LTRIM(RTRIM(STR(SUM((M.IMPORTE)*CC.COTIZACION1),20,0))) " & vbCrLf
        sql = sql & "FROM MAGICIVA M, CONVENTAS CC  " & vbCrLf
        sql = sql & "WHERE M.CODCONVENTAS = CC.CODCONVENTAS  And CC.CODCONVENTAS = CV.CODCONVENTAS " & vbCrLf
        sql = sql & "And M.CODIVA IN(SELECT CODIVA FROM IVA WHERE NUMIVA = '5' AND CODEMPRESA = @CODEMPRESA)),0) AS bigint) + " & vbCrLf
        sql = sql & "cast(LTRIM(RTRIM(STR(ISNULL(CV.IMPORTEEXENTA*CV.COTIZACION1,0),20,0))) AS bigint)  AS _12_TOTALVENTA, " & vbCrLf

        ' Only MODALIDADPAGO 0 maps to 1. A NULL value, including a voucher with no VENTAS row,
        ' becomes 1 through ISNULL and so yields 2.
        sql = sql & "Case WHEN ISNULL(VEN.MODALIDADPAGO,1) =0 THEN 1 ELSE 2 END  AS _13_CONDICIONVENTA, " & vbCrLf
        ' The flag is 'N' when the currency symbol is GS or cannot be found, and 'S' for any other
        ' symbol.
        sql = sql & "Case WHEN ISNULL((SELECT RTRIM(SIMBOLO) FROM MONEDA MM WHERE MM.CODMONEDA=VEN.CODMONEDA),'GS')='GS' THEN 'N' ELSE 'S' END AS _14_MONEXTRANJERA, " & vbCrLf
        ' Each imputation flag is 'S' for any nonzero value and 'N' for zero or NULL.
        sql = sql & "Case WHEN ISNULL(CV.IMPUTAIVA,0)=0 THEN 'N' ELSE 'S' END AS _15_IMPUTAIVA, " & vbCrLf
        sql = sql & "Case WHEN ISNULL(CV.IMPUTAIRE,0)=0 THEN 'N' ELSE 'S' END AS _16_IMPUTAIRE, " & vbCrLf
        sql = sql & "Case WHEN ISNULL(CV.IMPUTAIRP_RSP,0)=0  THEN 'N' ELSE 'S' END AS _17_IMPUTAIRP_RSP, " & vbCrLf
        ' Sales vouchers have no associated voucher, so these two columns are empty strings. They
        ' hold the positions the returns half fills.
        sql = sql & "''  AS _18_NROVTA_ASOC, " & vbCrLf
        sql = sql & "''  AS _19_TIMBRADOVTA_ASOC " & vbCrLf


        ' The inner joins drop vouchers whose client or voucher type is missing. VENTAS is
        ' optional.
        sql = sql & " FROM CLIENTES CLI  " & vbCrLf
        sql = sql & " INNER JOIN CONVENTAS CV On CLI.CODCLIENTE = CV.CODCLIENTE  " & vbCrLf
        sql = sql & " INNER JOIN TIPOCOMPROBANTE TC On CV.CODCOMPROBANTE = TC.CODCOMPROBANTE " & vbCrLf
        sql = sql & "LEFT JOIN VENTAS VEN On VEN.CODVENTA  = CV.CODVENTA  " & vbCrLf

        ' Only vouchers of the company that are not annulled and whose type has TXT = 1 are listed.
        sql = sql & "WHERE CV.ANULADO = 0 And CV.CODEMPRESA = @CODEMPRESA And CV.FECCOMPROBANTE BETWEEN @FECHA1 And @FECHA2   " & vbCrLf
        ' A voucher drops out when its NUMVENTA matches any voucher in the period with zero
        ' exempt, taxed, IVA and retention amounts. The match is by NUMVENTA alone, not by company
        ' or voucher key.
        sql = sql & "And CV.NUMVENTA Not in(select NUMVENTA from CONVENTAS v1 where v1.IMPORTEEXENTA = 0 And v1.IMPORTEGRABADA = 0   " & vbCrLf
        sql = sql & "And v1.IMPORTEIVA =0 And v1.IMPORTERETENCION = 0  " & vbCrLf
        sql = sql & "And v1.FECCOMPROBANTE BETWEEN @FECHA1 And @FECHA2) AND TC.TXT=1  " & vbCrLf

        sql = sql & "/*DEVOLUCIONES DE COMPRAS*/ " & vbCrLf
        sql = sql & "UNION all " & vbCrLf

        ' Second half, one row per purchase return (DEVOLUCIONCOMPRA). PROVEEDOR is aliased CLI so
        ' the identification and name expressions read the same column names as in the first half.
        sql = sql & "   Select " & vbCrLf
        sql = sql & "1 AS _1_TIPO,  " & vbCrLf
        sql = sql & "------------------------------------------------------------------------------------------------------------  " & vbCrLf
        sql = sql & "CASE  " & vbCrLf

        sql = sql & " WHEN ISNULL(CLI.CODIDENTIFICACION,0)IN(11,12,13,14,15,16,17,18)/*RUC,CI,PASAP,CIEX,DIPLO,IDENTRI,CLIEX*/" & vbCrLf
        sql = sql & "	THEN ISNULL(CLI.CODIDENTIFICACION,0)" & vbCrLf
        sql = sql & " WHEN ISNULL(CLI.CODIDENTIFICACION,0)= 0 AND LTRIM(RTRIM(ISNULL(CLI.RUC,'')))=''AND  LTRIM(RTRIM(CLI.NUMCEDULA))= ''/*CI Y RUC VACIO VA SIN NOMBRE*/" & vbCrLf
        sql = sql & " 	THEN 15	 " & vbCrLf

        sql = sql & " WHEN ISNULL(CLI.CODIDENTIFICACION,0)= 0 AND LTRIM(RTRIM(CLI.RUC)) <> '' AND LEN(RTRIM(LTRIM(CLI.RUC)))>3 /*RUC*/" & vbCrLf
        sql = sql & "	THEN 11" & vbCrLf

        sql = sql & " WHEN ISNULL(CLI.CODIDENTIFICACION,0)= 0 AND LTRIM(RTRIM(ISNULL(CLI.RUC,'')))=''AND  LTRIM(RTRIM(CLI.NUMCEDULA))<> ''/*CI*/" & vbCrLf
        sql = sql & "	THEN  12" & vbCrLf

        sql = sql & "ELSE 15 END AS _2_TIPO_IDENTIFICACION, " & vbCrLf
        sql = sql & "CASE " & vbCrLf

        ' Unlike the first half, code 18 is in this list, so those suppliers report NUMCEDULA and
        ' never reach a '1' branch.
        sql = sql & " WHEN ISNULL(CLI.CODIDENTIFICACION,0)IN(12,13,14,16,17,18)/*CI,PASAP,CIEX,DIPLO,IDENTRI,CLIEX*/" & vbCrLf
        sql = sql & "	THEN LTRIM(RTRIM(CLI.NUMCEDULA)) " & vbCrLf

        sql = sql & " WHEN ISNULL(CLI.CODIDENTIFICACION,0)= 0 AND LTRIM(RTRIM(ISNULL(CLI.RUC,'')))=''AND  LTRIM(RTRIM(CLI.NUMCEDULA))= ''/*CI Y RUC VACIO VA SIN NOMBRE*/" & vbCrLf
        sql = sql & " 	THEN 'X' " & vbCrLf

        sql = sql & " WHEN ISNULL(CLI.CODIDENTIFICACION,0)= 15 /*SIN NOMBRE*/" & vbCrLf
        sql = sql & "	THEN 'X'  " & vbCrLf

        sql = sql & " WHEN ISNULL(CLI.CODIDENTIFICACION,0)= 0 AND LTRIM(RTRIM(CLI.RUC)) <> '' AND LEN(RTRIM(LTRIM(CLI.RUC)))>3 /*RUC*/" & vbCrLf
        sql = sql & "	THEN SUBSTRING(LTRIM(RTRIM(CLI.RUC)),1,LEN(LTRIM(RTRIM(CLI.RUC))) - 2) " & vbCrLf

        sql = sql & " WHEN ISNULL(CLI.CODIDENTIFICACION,0)= 11 AND LEN(RTRIM(LTRIM(CLI.RUC)))>3 /*RUC*/" & vbCrLf
        sql = sql & "	THEN SUBSTRING(RTRIM(LTRIM(CLI.RUC)),1,LEN(RTRIM(LTRIM(CLI.RUC))) - 2)" & vbCrLf
        sql = sql & "	--THEN '22'" & vbCrLf

        sql = sql & " WHEN ISNULL(CLI.CODIDENTIFICACION,0)= 0 AND LTRIM(RTRIM(ISNULL(CLI.RUC,'')))=''AND  LTRIM(RTRIM(CLI.NUMCEDULA))<> ''/*CI*/" & vbCrLf
        sql = sql & "	THEN  LTRIM(RTRIM(CLI.NUMCEDULA))" & vbCrLf

        sql = sql & " ELSE 'X'  END AS _3_RUC," & vbCrLf
        sql = sql & "CASE " & vbCrLf
        ' Only code 15 gets a fixed name here. Every other supplier, code 18 included, gets
        ' APELLIDO plus NOMBRE.
        sql = sql & " WHEN ISNULL(CLI.CODIDENTIFICACION,0)= 15 THEN 'SIN NOMBRE'  ELSE " & vbCrLf
        sql = sql & "SUBSTRING((LTRIM(RTRIM(CLI.APELLIDO)) + ' ' + LTRIM(RTRIM(CLI.NOMBRE))),0,250) END AS _4_NOMBRE,  " & vbCrLf

        sql = sql & "------------------------------------------------------------------------------------------------------------- " & vbCrLf
        sql = sql & "TC.CODCOMPROBANTESET AS _5_COMPROBANTE, " & vbCrLf
        sql = sql & "------------------------------------------------------------------------------------------------------------- " & vbCrLf
        ' The return date fills the sale-date column, with the same dd/mm/yyyy style.
        sql = sql & "CONVERT(VARCHAR(10),DV.FECHADEVOLUCION,103) AS _6_FECHAVENTA, " & vbCrLf
        sql = sql & "------------------------------------------------------------------------------------------------------------- " & vbCrLf
        sql = sql & "ISNULL(RTRIM(DV.NROTIMBRADO),'0')  _7_NROTIMBRADO, " & vbCrLf
        sql = sql & "------------------------------------------------------------------------------------------------------------- " & vbCrLf

        ' The number comes from the database function fnNumeroFacturaDevolucionCompra, called with
        ' the return key.
        sql = sql & "dbo.fnNumeroFacturaDevolucionCompra(DV.CODDEVOLUCION)  AS _8_NUMVENTA, " & vbCrLf

        sql = sql & "------------------------------------------------------------------------------------------------------------- " & vbCrLf
        sql = sql & "CASE WHEN ISNULL(TC.CODCOMPROBANTESET,0)  IN (101,112,104,105)" & vbCrLf
        sql = sql & "THEN" & vbCrLf
        sql = sql & "'0'" & vbCrLf
        sql = sql & "ELSE" & vbCrLf
        ' The first CAST takes amount minus tax and the second takes the tax, where amount =
        ' COSTOBRUTO × CANTIDADDEVUELTA and tax = amount / COHEFICIENTE × PORCENTAJEIVA / 100.
        ' Their sum gives back the gross amount times COTIZACION1, up to each part's separate
        ' rounding.
        sql = sql & " CAST(LTRIM(RTRIM(STR((ISNULL((SELECT SUM((DVD.COSTOBRUTO * DVD.CANTIDADDEVUELTA) - (DVD.COSTOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE *  I.PORCENTAJEIVA / 100))  " & vbCrLf
        sql = sql & " FROM DEVOLUCIONCOMPRADETALLE DVD  " & vbCrLf
        ' Detail lines whose product or matching IVA row of the company is missing are left out of
        ' every sum here.
        sql = sql & " INNER JOIN PRODUCTOS P On DVD.CODPRODUCTO = P.CODPRODUCTO  " & vbCrLf
        sql = sql & " INNER JOIN IVA I On DVD.IVA = I.PORCENTAJEIVA  " & vbCrLf
        sql = sql & " WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION And DVD.IVA = 10 And I.CODEMPRESA = @CODEMPRESA), 0) * DV.COTIZACION1),20,0))) As bigint) + " & vbCrLf
        sql = sql & "CAST(LTRIM(RTRIM(STR((ISNULL((SELECT SUM(DVD.COSTOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE * I.PORCENTAJEIVA / 100)  " & vbCrLf
        sql = sql & " FROM DEVOLUCIONCOMPRADETALLE DVD  " & vbCrLf
        sql = sql & " INNER JOIN PRODUCTOS P On DVD.CODPRODUCTO = P.CODPRODUCTO  " & vbCrLf
        sql = sql & " INNER JOIN IVA I On DVD.IVA = I.PORCENTAJEIVA  " & vbCrLf
        sql = sql & "WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION And DVD.IVA = 10 And I.CODEMPRESA = @CODEMPRESA), 0) * DV.COTIZACION1),20,0))) As bigint) end As _9_TOTALVENTA10, " & vbCrLf
        sql = sql & "------------------------------------------------------------------------------------------------------------- " & vbCrLf
        ' Reports only the tax part of the 10 percent lines, the same term used as the second
        ' addend of _9_.
        sql = sql & "LTRIM(RTRIM(STR((ISNULL((SELECT SUM(DVD.COSTOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE * I.PORCENTAJEIVA / 100)  " & vbCrLf
        sql = sql & "FROM DEVOLUCIONCOMPRADETALLE DVD  " & vbCrLf
        sql = sql & "INNER JOIN PRODUCTOS P On DVD.CODPRODUCTO = P.CODPRODUCTO  " & vbCrLf
        sql = sql & "INNER JOIN IVA I On DVD.IVA = I.PORCENTAJEIVA  " & vbCrLf
        sql = sql & "WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION And DVD.IVA = 10 And I.CODEMPRESA = @CODEMPRESA), 0) * DV.COTIZACION1),20,0))) As TOTALIVA10,  " & vbCrLf
        sql = sql & "------------------------------------------------------------------------------------------------------------ " & vbCrLf
        sql = sql & "CASE WHEN ISNULL(TC.CODCOMPROBANTESET,0)  IN (101,112,104,105)" & vbCrLf
        sql = sql & "THEN" & vbCrLf
        sql = sql & "'0'" & vbCrLf
        sql = sql & "ELSE" & vbCrLf
        ' Same net-plus-tax reconstruction as the 10 percent column, limited to detail lines with
        ' IVA 5.
        sql = sql & "CAST(LTRIM(RTRIM(STR((ISNULL((SELECT SUM((DVD.COSTOBRUTO * DVD.CANTIDADDEVUELTA) - (DVD.COSTOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE * I.PORCENTAJEIVA / 100))  " & vbCrLf
        sql = sql & "FROM DEVOLUCIONCOMPRADETALLE DVD  " & vbCrLf
        sql = sql & "INNER JOIN PRODUCTOS P On DVD.CODPRODUCTO = P.CODPRODUCTO  " & vbCrLf
        sql = sql & "INNER JOIN IVA I On DVD.IVA = I.PORCENTAJEIVA  " & vbCrLf
        sql = sql & "WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION And DVD.IVA = 5 And I.CODEMPRESA = @CODEMPRESA), 0) * DV.COTIZACION1),20,0)))As bigint) + " & vbCrLf
        sql = sql & "CAST(LTRIM(RTRIM(STR((ISNULL((SELECT SUM(DVD.COSTOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE * I.PORCENTAJEIVA / 100)  " & vbCrLf
        sql = sql & "FROM DEVOLUCIONCOMPRADETALLE DVD  " & vbCrLf
        sql = sql & "INNER JOIN PRODUCTOS P On DVD.CODPRODUCTO = P.CODPRODUCTO  " & vbCrLf
        sql = sql & "INNER JOIN IVA I On DVD.IVA = I.PORCENTAJEIVA  " & vbCrLf
        sql = sql & "WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION And DVD.IVA = 5 And I.CODEMPRESA = @CODEMPRESA), 0) * DV.COTIZACION1),20,0))) As bigint) end As _10_TOTALVENTA5, " & vbCrLf
        sql = sql & "------------------------------------------------------------------------------------------------------------- " & vbCrLf
        sql = sql & " LTRIM(RTRIM(STR((ISNULL((SELECT SUM(DVD.COSTOBRUTO * DVD.CANTIDADDEVUELTA / I.COHEFICIENTE * I.PORCENTAJEIVA / 100)  " & vbCrLf
        sql = sql & "FROM DEVOLUCIONCOMPRADETALLE DVD  " & vbCrLf
        sql = sql & "INNER JOIN PRODUCTOS P On DVD.CODPRODUCTO = P.CODPRODUCTO  " & vbCrLf
        sql = sql & "INNER JOIN IVA I On DVD.IVA = I.PORCENTAJEIVA  " & vbCrLf
        sql = sql & "WHERE DVD.CODDEVOLUCION = DV.CODDEVOLUCION And DVD.IVA = 5 And I.CODEMPRESA = @CODEMPRESA), 0) * DV.COTIZACION1),20,0))) As TOTALIVA5, " & vbCrLf
        sql = sql & "------------------------------------------------------------------------------------------------------------- " & vbCrLf
        sql = sql & "CASE WHEN ISNULL(TC.CODCOMPROBANTESET,0)  IN (101,112,104,105)" & vbCrLf
        sql = sql & "THEN" & vbCrLf
        sql = sql & "'0'" & vbCrLf
        sql = sql & "ELSE" & vbCrLf
        ' The exempt amount is DV.TOTALEXENTA converted by the return's own COTIZACION1.
        sql = sql & "LTRIM(RTRIM(STR(ISNULL(DV.TOTALEXENTA * DV.COTIZACION1,0),20,0))) end AS _11_IMPORTEEXENTA, " & vbCrLf
        sql = sql & "------------------------------------------------------------------------------------------------------------- " & vbCrLf
        ' The return total is TOTALDEVOLUCION from the header, not the sum of the columns above,
        ' and it is not zeroed for the listed voucher types.
        sql = sql & "LTRIM(RTRIM(STR(ISNULL(DV.TOTALDEVOLUCION*DV.COTIZACION1,0),20,0))) AS _12_TOTALVENTA, " & vbCrLf
        sql = sql & "------------------------------------------------------------------------------------------------------------- " & vbCrLf
        ' The returns half reports a fixed condition '1' and 'N' for foreign currency, whatever
        ' the return's currency is.
        sql = sql & " '1'  AS _13_CONDICIONVENTA," & vbCrLf
        sql = sql & "-------------------------------------------------------------------------------------------------------------" & vbCrLf
        sql = sql & " 'N' AS _14_MONEXTRANJERA," & vbCrLf
        sql = sql & "-------------------------------------------------------------------------------------------------------------" & vbCrLf
        sql = sql & "Case WHEN ISNULL(DV.IMPUTAIVA,0)=0 THEN 'N' ELSE 'S' END AS _15_IMPUTAIVA," & vbCrLf
        sql = sql & "-------------------------------------------------------------------------------------------------------------" & vbCrLf
        sql = sql & "Case WHEN ISNULL(DV.IMPUTAIRE,0)=0 THEN 'N' ELSE 'S' END AS _16_IMPUTAIRE," & vbCrLf
        sql = sql & "-------------------------------------------------------------------------------------------------------------" & vbCrLf
        sql = sql & "Case WHEN ISNULL(DV.IMPUTAIRP_RSP,0)=0 THEN 'N' ELSE 'S' END AS _17_IMPUTAIRP_RSP," & vbCrLf
        sql = sql & "-------------------------------------------------------------------------------------------------------------" & vbCrLf
        sql = sql & "CASE" & vbCrLf
        ' A purchase number longer than 9 characters is split 3-3-7 with hyphens. Example:
        ' '0010020000123' becomes '001-002-0000123'. A shorter number, or no linked purchase (NULL
        ' length), gives 'NO TIENE'.
        sql = sql & "WHEN LEN(C.NUMCOMPRA) >9 THEN SUBSTRING(C.NUMCOMPRA,1,3) + '-' + SUBSTRING(C.NUMCOMPRA,4,3) + '-' + SUBSTRING(C.NUMCOMPRA,7,7) ELSE 'NO TIENE' END AS _19_NROVTA_ASOC," & vbCrLf
        sql = sql & "---------------------------------------------------------------------------------------------------" & vbCrLf
        ' The TIMBRADO of the linked purchase, or '' when there is none.
        sql = sql & "ISNULL(RTrim(C.NROTIMBRADO),'')  AS _20_TIMBRADOVTA_ASOC" & vbCrLf
        sql = sql & "-------------------------------------------------------------------------------------------------------------" & vbCrLf

        ' Returns are kept only when their branch, supplier, voucher type and currency rows all
        ' exist. The purchase link is optional.
        sql = sql & " FROM DEVOLUCIONCOMPRA DV " & vbCrLf
        sql = sql & " INNER JOIN SUCURSAL SU On DV.CODSUCURSAL = SU.CODSUCURSAL " & vbCrLf
        sql = sql & " INNER JOIN PROVEEDOR CLI On DV.CODPROVEEDOR = CLI.CODPROVEEDOR " & vbCrLf
        sql = sql & " INNER JOIN TIPOCOMPROBANTE TC On DV.CODCOMPROBANTE = TC.CODCOMPROBANTE " & vbCrLf
        sql = sql & "INNER JOIN MONEDA M On DV.CODMONEDA = M.CODMONEDA " & vbCrLf
        sql = sql & "Left OUTER JOIN COMPRAS C On C.CODCOMPRA=DV.CODCOMPRA" & vbCrLf

        ' This filters by return date, TXT = 1 and company.
        sql = sql & "WHERE DV.FECHADEVOLUCION BETWEEN @FECHA1 And @FECHA2 AND TC.TXT=1 " & vbCrLf
        sql = sql & " And DV.CODEMPRESA = @CODEMPRESA " & vbCrLf

        Try

            cmd = New SqlCommand
            cmd.Connection = cnn
            cmd.CommandType = CommandType.Text
            ' CommandTimeout is in seconds, so this allows a very long-running query.
            cmd.CommandTimeout = 150000
            cmd.CommandText = sql
            ' A Nothing date is sent as an empty string, so the parameter always carries a string
            ' value for the CAST in the batch.
            cmd.Parameters.AddWithValue("@PFECHA1", If(Fecha1, ""))
            cmd.Parameters.AddWithValue("@PFECHA2", If(Fecha2, ""))
            da = New SqlDataAdapter(cmd)
            ' Fill runs the whole batch and adds the rows of both halves to dt, with columns named
            ' by the first SELECT.
            da.Fill(dt)
            ' Closing here and again in Finally is harmless, because Close on an already closed
            ' SqlConnection does nothing.
            cnn.Close()
        Catch ex As Exception
            ' Any error is shown in a message box and then raised again to the caller, so an
            ' empty or partly filled dt is not returned as if it were valid.
            MsgBox(ex.ToString)
            Throw

        Finally

            ' Runs on success and on error, so the connection is always closed and passed to
            ' ser.Cerrar.
            cnn.Close()
            ser.Cerrar(cnn)

        End Try

        ' This is reached only when Fill completed, since the Catch rethrows.
        Return dt

    End Function

#End Region

End Class
