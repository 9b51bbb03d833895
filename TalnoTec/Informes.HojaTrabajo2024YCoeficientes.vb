' Builds three fixed-asset report DataSets: a yearly working sheet of depreciation and revaluation
' figures per asset, a list of the company's useful-life categories, and a list of depreciation
' rates by month. Each function loads the report's table layout from an XML file and opens a
' connection through BD.ABD. It then runs one query, copies each row into the "Detalle" table, and
' adds a single "Cabecera" row with company data and the detail row count. All three reassign the
' same cnn, sql, cmd and dar variables, so overlapping calls would replace each other's connection
' and reader. Errors while reading rows are shown in a message box, and the partly filled DataSet
' is still returned.
Imports System.Data.SqlClient
Imports System.data.SqlDbType
Imports BD.abd
Imports Funcion.Funcion

Imports System.Runtime.InteropServices

Partial Public Class Informes

    ''' <summary>
    ''' Fills the working sheet for the calendar year of fecini. The query returns one row for each
    ''' REVALUO record whose INICIO falls in that year, joined to its asset, useful life, cost
    ''' centre and account. Optional filters are appended before the ORDER BY. fecfin feeds only the
    ''' header dates.
    ''' </summary>
    Public Function InfHojaTrabajo_2024(ByVal Direccion As String, _
                                  ByVal EmpCodigo As Long, _
                                  ByVal EmpDescripcion As String, _
                                  ByVal SucCodigo As Long, _
                                  ByVal SucDescripcion As String, _
                                  ByVal fecini As String, _
                                  ByVal fecfin As String, _
                                  ByVal candecimales As Integer,
                                  ByVal Desde_Centro_De_Costos As Long,
                                  ByVal Hasta_Centro_De_Costos As Long,
                                  ByVal Desde_Sucursal As Long,
                                  ByVal Hasta_Sucursal As Long,
                                  ByVal cargacoeficiente As Boolean,
                                  ByVal coefi As String,
                                  ByVal Deprecia_Este_Periodo As Boolean,
                                  ByVal Ver_Activos_del_Periodo As Boolean) As DataSet

        Dim ds As New DataSet
        Dim darEmpresa As SqlDataReader

        ' The XML at Direccion must define the "Detalle" and "Cabecera" tables with the Campo and
        ' Numero columns assigned below.
        ds.ReadXml(Direccion)

        Dim dr As DataRow
        Dim filas As Long
        Dim desde_centro As String
        Dim hasta_centro As String

        Dim conSQLrae As New BD.ABD

        cnn = conSQLrae.Abrir

        sql = ""
        ' Remaining life is acquisition year plus life years plus one minus the revaluation year,
        ' clamped at 0 when negative. Every amount column below becomes 0, and ESTADO becomes
        ' 'BIEN DEPRECIADO', when that value is 0. Example: an asset acquired in 2018 with 5 years
        ' and revalued in 2024 gives 2018+5+1-2024 = 0, so all its amounts read 0; for 2023 it
        ' gives 1 and the stored amounts pass through. ARESTANTES_8 drops the +1 in its ELSE
        ' branch, so the same 2024 case yields -1, which the reader loop turns into 0.
        sql = " DECLARE @ANHO VARCHAR(10) " & vbCrLf &
              " SET @ANHO = YEAR(@fecini) " & vbCrLf &
              " SELECT  " & vbCrLf &
              " A.CODACTIVO, " & vbCrLf &
              " YEAR(R.INICIO) AS PERIODO, " & vbCrLf &
              " V.DESVIDAUTIL, " & vbCrLf &
              " A.NUMACTIVO NUMACTIVO,day(A.fecadquisicion) AS DIA, month(A.fecadquisicion) AS MES, year(A.fecadquisicion) AS ANHO, A.CUENTAACTIVO CUENTAACTIVO, " & vbCrLf &
              " RTRIM(A.DESACTIVO) AS [DESCRIPCION_1], --DESCRIPCION BIENES " & vbCrLf &
              " A.COSTO AS [COSTO_2], -- VALOR COSTO ADQUISICION " & vbCrLf &
              " CONVERT(VARCHAR(10), A.FECADQUISICION, 103) [FECHAADQUI_3],  --FECHA ADQUISICION " & vbCrLf &
              " R.COHEFICIENTE [COEFICIENTE_4], " & vbCrLf &
              " A.PORCENTAJEVALORRESIDUAL [PORCENTAJEVALORRESIDUAL_5], " & vbCrLf &
              " ISNULL(CAST(MONTOEJERCICIO AS INT),0) AS VResidual_6, " & vbCrLf &
              " V.CANTIDADANHO [AVIDAUTIL_7], " & vbCrLf &
              " CASE  " & vbCrLf &
              " " & vbTab & "WHEN (YEAR(A.FECADQUISICION)+V.CANTIDADANHO)+1-(YEAR(INICIO))<0  " & vbCrLf &
              " " & vbTab & vbTab & "THEN 0 " & vbCrLf &
              " " & vbTab & vbTab & "ELSE (YEAR(A.FECADQUISICION)+V.CANTIDADANHO)-(YEAR(INICIO)) " & vbCrLf &
              " END [ARESTANTES_8], " & vbCrLf &
              " CASE WHEN  " & vbCrLf &
              " CASE  " & vbCrLf &
              " " & vbTab & "WHEN (YEAR(A.FECADQUISICION)+V.CANTIDADANHO)+1-(YEAR(INICIO))<0  " & vbCrLf &
              " " & vbTab & vbTab & "THEN 0 " & vbCrLf &
              " " & vbTab & vbTab & "ELSE (YEAR(A.FECADQUISICION)+V.CANTIDADANHO)+1-(YEAR(INICIO)) " & vbCrLf &
              " END =0 THEN 0  " & vbCrLf &
              "  " & vbCrLf &
              " ELSE RAVALUOANTERIOR END VNetoAnt_9, " & vbCrLf &
              " CASE WHEN  " & vbCrLf &
              " CASE  " & vbCrLf &
              " " & vbTab & "WHEN (YEAR(A.FECADQUISICION)+V.CANTIDADANHO)+1-(YEAR(INICIO))<0  " & vbCrLf &
              " " & vbTab & vbTab & "THEN 0 " & vbCrLf &
              " " & vbTab & vbTab & "ELSE (YEAR(A.FECADQUISICION)+V.CANTIDADANHO)+1-(YEAR(INICIO)) " & vbCrLf &
              " END =0 THEN 0 else VALORREVALUO end VRevaluo_10, " & vbCrLf &
              " CASE WHEN  " & vbCrLf &
              " CASE  " & vbCrLf &
              " " & vbTab & "WHEN (YEAR(A.FECADQUISICION)+V.CANTIDADANHO)+1-(YEAR(INICIO))<0  " & vbCrLf &
              " " & vbTab & vbTab & "THEN 0 " & vbCrLf &
              " " & vbTab & vbTab & "ELSE (YEAR(A.FECADQUISICION)+V.CANTIDADANHO)+1-(YEAR(INICIO)) " & vbCrLf &
              " END =0 THEN 0 else CUOTADEPRE end CdepreAnual_11, " & vbCrLf &
              " CASE WHEN  " & vbCrLf &
              " CASE  " & vbCrLf &
              " " & vbTab & "WHEN (YEAR(A.FECADQUISICION)+V.CANTIDADANHO)+1-(YEAR(INICIO))<0  " & vbCrLf &
              " " & vbTab & vbTab & "THEN 0 " & vbCrLf &
              " " & vbTab & vbTab & "ELSE (YEAR(A.FECADQUISICION)+V.CANTIDADANHO)+1-(YEAR(INICIO)) " & vbCrLf &
              " END =0 THEN 0 else DEPREACU end DepreAcu_12, " & vbCrLf &
              " CASE WHEN  " & vbCrLf &
              " CASE  " & vbCrLf &
              " " & vbTab & "WHEN (YEAR(A.FECADQUISICION)+V.CANTIDADANHO)+1-(YEAR(INICIO))<0  " & vbCrLf &
              " " & vbTab & vbTab & "THEN 0 " & vbCrLf &
              " " & vbTab & vbTab & "ELSE (YEAR(A.FECADQUISICION)+V.CANTIDADANHO)+1-(YEAR(INICIO)) " & vbCrLf &
              " END =0 THEN 0  " & vbCrLf &
              "  " & vbCrLf &
              " ELSE ISNULL(NETO, 0) END VnetoCierre_13, /*COMENTADO POR JUAN GOMEZ*/" & vbCrLf &
              " --ELSE ISNULL(COSTO, 0) END VnetoCierre_13," & vbCrLf &
              " R.DEPRECIAACUMULADA AcuAnterior_14,  " & vbCrLf &
              "(SELECT ISNULL(SUM(RE.MONTOEJERCICIO),0) FROM REVALUO RE " & vbCrLf &
              " where RE.CODACTIVO = R.CODACTIVO AND RE.CODACTIVO <> 1421 AND YEAR(RE.INICIO) < '2020' AND YEAR(RE.INICIO) < @ANHO " & vbCrLf &
              " ) AcuRevaluo_15, " & vbCrLf &
              " YEAR(A.FECADQUISICION)A_adq, " & vbCrLf &
              "  " & vbCrLf &
              " CASE WHEN  " & vbCrLf &
              " CASE  " & vbCrLf &
              " " & vbTab & "WHEN (YEAR(A.FECADQUISICION)+V.CANTIDADANHO)+1-(YEAR(INICIO))<0  " & vbCrLf &
              " " & vbTab & vbTab & "THEN 0 " & vbCrLf &
              " " & vbTab & vbTab & "ELSE (YEAR(A.FECADQUISICION)+V.CANTIDADANHO)+1-(YEAR(INICIO)) " & vbCrLf &
              " END =0 THEN 'BIEN DEPRECIADO' ELSE 'EN DEPRECIACION' " & vbCrLf &
              " END ESTADO, CASE WHEN A.FECHAVENTA IS NULL THEN 'NO' ELSE 'SI'+'; '+CONVERT(VARCHAR(10),A.FECHAVENTA,103) END VENDIDO,ISNULL(A.NODEPRECIAR,0) AS  NODEPRECIAR " & vbCrLf &
              " FROM REVALUO R " & vbCrLf &
              " INNER JOIN ACTIVOFIJO A ON A.CODACTIVO=R.CODACTIVO " & vbCrLf &
              " INNER JOIN VIDAUTIL V ON V.CODVIDAUTIL=A.CODVIDAUTIL " & vbCrLf &
              " INNER JOIN CENTROCOSTO C On A.CODCENTRO = C.CODCENTRO " & vbCrLf &
              " INNER Join PLANCUENTAS P ON A.CUENTAACTIVO = P.CODPLANCUENTA " & vbCrLf &
              "  " & vbCrLf &
              " WHERE  " & vbCrLf &
              " YEAR(INICIO)= @ANHO "

        ' The cost-centre bounds arrive as CODCENTRO codes but are compared on NUMCENTRO, so each
        ' bound is first translated with Validar_Tabla. The filter applies only when both bounds
        ' are non-zero.
        If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then
            desde_centro = Funcion.Validar_Tabla("NUMCENTRO", "CENTROCOSTO", "CODCENTRO", Desde_Centro_De_Costos, EmpCodigo)
            hasta_centro = Funcion.Validar_Tabla("NUMCENTRO", "CENTROCOSTO", "CODCENTRO", Hasta_Centro_De_Costos, EmpCodigo)
            sql = sql & " AND c.numcentro between @desde_centro AND @hasta_centro "
        End If

        ' With no cost-centre range, a sold asset is kept only if its sale year is after the
        ' revaluation year. When exactly one bound is non-zero, neither this filter nor the range
        ' filter is added.
        If Desde_Centro_De_Costos = 0 And Hasta_Centro_De_Costos = 0 Then
            sql = sql & " AND (YEAR(A.FECHAVENTA) > year(INICIO) OR A.FECHAVENTA IS NULL) "
        End If

        ' Branch codes are concatenated as numbers. As with cost centres, a zero in either bound
        ' drops the branch filter entirely.
        If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then
            sql = sql & "AND a.codsucursal between " & Desde_Sucursal & " AND " & Hasta_Sucursal & ""
        End If

        ' Keeps only assets acquired in fecini's year; for example, a fecini in 2024 keeps only
        ' 2024 acquisitions. The year comes from CDate, which parses the text under the current
        ' culture.
        If Deprecia_Este_Periodo Then
            sql = sql & " AND year(A.fecadquisicion)  = " & CDate(fecini).Year & " "
        End If

        sql = sql & "ORDER BY fecadquisicion"

        Try
        ' The company record supplies the form number and order number for the header. If the
        ' reader has no row, both stay Nothing.
        darEmpresa = Funcion.DatosEmpresa(EmpCodigo, SucCodigo)
        Dim Ruc As Object
        Dim Formulario As Object
        Dim Nroorden As Object
        If darEmpresa.Read Then
            Ruc = darEmpresa("RUC")
            Formulario = darEmpresa("FORMULARIONRO")
            Nroorden = darEmpresa("NROORDEN2")
        End If
        darEmpresa.Close()

            ' The very large timeout lets long reports run to completion instead of stopping at
            ' the default limit.
            cmd = New SqlCommand(sql, cnn)
            cmd.CommandTimeout = 999999999
            ' @fecini is sent as text, so the query's YEAR(@fecini) relies on the server
            ' converting it to a date.
            cmd.Parameters.AddWithValue("@fecini", If(fecini, ""))
            ' These parameters are added under the same condition that appended the centre filter
            ' to the SQL, so the command text and its parameters always match.
            If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then
                cmd.Parameters.AddWithValue("@desde_centro", If(desde_centro, ""))
                cmd.Parameters.AddWithValue("@hasta_centro", If(hasta_centro, ""))
            End If
            dar = cmd.ExecuteReader
            Try
                filas = 0
                While dar.Read
                    dr = ds.Tables("Detalle").NewRow
                    ' Each reader column goes into a generic layout column. Numero7 and Numero11
                    ' both carry the previous accumulated depreciation, and Numero12 is always 0.
                    dr("Campo4") = dar("NUMACTIVO")
                    dr("Campo1") = dar("DESCRIPCION_1")
                    dr("Numero1") = dar("DIA")
                    dr("Numero2") = dar("MES")
                    dr("Numero3") = dar("ANHO")
                    dr("Numero4") = dar("COSTO_2")
                    dr("Numero5") = dar("AVIDAUTIL_7")
                    dr("Numero6") = dar("VNetoAnt_9")
                    dr("Numero7") = dar("AcuAnterior_14")
                    dr("Numero8") = dar("COEFICIENTE_4")
                    dr("Numero9") = dar("VRevaluo_10")
                    dr("Numero10") = dar("VResidual_6")
                    dr("Numero11") = dar("AcuAnterior_14")
                    dr("Numero12") = 0
                    dr("Numero13") = dar("CdepreAnual_11")
                    ' Not binds after the comparison, so this reads (DepreAcu_12 not above 0) And
                    ' (AcuAnterior_14 above 0). Example: a DepreAcu_12 of 0 from the
                    ' remaining-life rule with an AcuAnterior_14 of 5000 gives Numero14 = 5000.
                    If Not dar("DepreAcu_12") > 0 And dar("AcuAnterior_14") > 0 Then
                        dr("Numero14") = dar("AcuAnterior_14")
                    Else
                        dr("Numero14") = dar("DepreAcu_12")
                    End If
                    ' Clamps the -1 that ARESTANTES_8 returns in an asset's last counted year, as
                    ' traced at the query.
                    If dar("ARESTANTES_8") < 0 Then
                        dr("Numero15") = 0
                    Else
                        dr("Numero15") = dar("ARESTANTES_8")
                    End If
                    dr("Numero20") = dar("AcuRevaluo_15")
                    dr("Numero16") = dar("VnetoCierre_13")
                    ' A closing net value that is not positive is replaced by the residual value
                    ' when the residual is positive. In both of those cases Campo3 is set to 'BIEN
                    ' DEPRECIADO'; otherwise Campo3 is left unset and the query's ESTADO column is
                    ' not used.
                    If Not dar("VnetoCierre_13") > 0 And dar("VResidual_6") > 0 Then
                        dr("Numero16") = dar("VResidual_6")
                        dr("Campo3") = "BIEN DEPRECIADO"
                    ElseIf Not dar("VnetoCierre_13") > 0 Then
                        dr("Campo3") = "BIEN DEPRECIADO"
                    End If
                    dr("Numero17") = dar("CUENTAACTIVO")
                    dr("Campo5") = dar("DESVIDAUTIL")
                    ds.Tables("Detalle").Rows.Add(dr)
                    filas = filas + 1
                End While

                ' The single header row repeats the input dates, both as text and split into day,
                ' month and year, adds the company RUC and name from EMPRESA, and stores the
                ' detail row count in Numero1.
                dr = ds.Tables("Cabecera").NewRow
                dr("Campo1") = EmpDescripcion
                dr("Campo2") = fecini
                dr("Campo3") = fecfin
                dr("Campo8") = CDate(fecini).Day
                dr("Campo9") = CDate(fecini).Month
                dr("Campo10") = CDate(fecini).Year
                dr("Campo11") = CDate(fecfin).Day
                dr("Campo12") = CDate(fecfin).Month
                dr("Campo13") = CDate(fecfin).Year
                dr("Campo4") = Funcion.Descripcion_Tabla("RUCCONTRIBUYENTE", "EMPRESA", "CODEMPRESA", EmpCodigo, EmpCodigo)
                dr("Campo5") = Formulario
                dr("Campo6") = Nroorden
                dr("Campo14") = Funcion.Descripcion_Tabla("NOMCONTRIBUYENTE", "EMPRESA", "CODEMPRESA", EmpCodigo, EmpCodigo)
                Dim dessuc_desde As String = Funcion.Descripcion_Tabla("DESSUCURSAL", "SUCURSAL", "CODSUCURSAL", Desde_Sucursal, EmpCodigo)
                Dim dessuc_hasta As String = Funcion.Descripcion_Tabla("DESSUCURSAL", "SUCURSAL", "CODSUCURSAL", Hasta_Sucursal, EmpCodigo)
                Dim descentro_desde As String = Funcion.Descripcion_Tabla("DESCENTRO", "CENTROCOSTO", "CODCENTRO", Desde_Centro_De_Costos, EmpCodigo)
                Dim descentro_hasta As String = Funcion.Descripcion_Tabla("DESCENTRO", "CENTROCOSTO", "CODCENTRO", Hasta_Centro_De_Costos, EmpCodigo)
                dr("Numero1") = filas
                ds.Tables("Cabecera").Rows.Add(dr)
                dar.Close()

            Catch ex As Exception
                ' Any failure while reading rows or building the header lands here. The message is
                ' shown, the rows added so far are kept, and the header row is missing if the
                ' failure came before it was added.
                MsgBox(ex.Message & vbCrLf & ex.ToString)
            Finally
                dar.Close()
                cnn.Close()
            End Try
        Finally
            ' Errors before the reader loop, such as a failed company lookup or query, are not
            ' caught here. This Finally closes the connection, and the exception reaches the
            ' caller.
            cnn.Close()
        End Try

        Return ds
    End Function

    ''' <summary>
    ''' Lists the company's useful-life categories with their year count, record date and user,
    ''' joining VIDAUTIL to USUARIO on the user code. The header's Numero15 carries the title size.
    ''' </summary>
    Public Function InfVidaUtil(ByVal Direccion As String, _
                                ByVal EmpCodigo As Long, _
                                ByVal EmpDescripcion As String, _
                                ByVal SucCodigo As Long, _
                                ByVal SucDescripcion As String, _
                                ByVal Tamano_Titulo As String) As DataSet

        Dim ds As New DataSet

        ds.ReadXml(Direccion)

        Dim dr As DataRow
        Dim filas As Long

        Dim conSQL As New BD.ABD

        cnn = conSQL.Abrir

        sql = ""
        sql = " SELECT V.codVidaUtil, rtrim(V.DESVIDAUTIL) as desvidautil, V.CANTIDADANHO, RTRIM(V.FECGRA) AS FECGRA, RTRIM(U.DESUSUARIO) AS DESUSUARIO " & vbCrLf &
              " FROM VIDAUTIL V, USUARIO U WHERE V.CODEMPRESA = " & EmpCodigo & " AND V.CODUSUARIO = U.CODUSUARIO "

        Try
            cmd = New SqlCommand(sql, cnn)
            dar = cmd.ExecuteReader
            Try
                filas = 0
                While dar.Read
                    dr = ds.Tables("Detalle").NewRow
                    dr("Campo1") = dar("CODVIDAUTIL")
                    dr("Campo2") = dar("DESVIDAUTIL")
                    dr("Campo3") = dar("FECGRA")
                    dr("Campo4") = dar("DESUSUARIO")
                    dr("Campo5") = dar("CANTIDADANHO")
                    ds.Tables("Detalle").Rows.Add(dr)
                    filas = filas + 1
                End While

                dr = ds.Tables("Cabecera").NewRow
                dr("Campo1") = EmpDescripcion
                ' Val reads only the leading number, so an empty or non-numeric size such as "abc"
                ' becomes 0 and is replaced by 14, while "16pt" gives 16.
                If Val(Tamano_Titulo) = 0 Then Tamano_Titulo = 14
                dr("Numero15") = Val(Tamano_Titulo)
                dr("Numero1") = filas
                ds.Tables("Cabecera").Rows.Add(dr)

            Catch ex As Exception
                MsgBox(ex.Message & vbCrLf & ex.ToString)
            Finally
                ' The Catch above shows the error. A failing row ends the loop, and the rows
                ' added so far are still returned.
                dar.Close()
                cnn.Close()
            End Try
        Finally
            cnn.Close()
        End Try

        Return ds
    End Function

    ''' <summary>
    ''' Lists the company's depreciation rates by year and month, showing each month by its Spanish
    ''' name. The title size in the header is handled as in InfVidaUtil.
    ''' </summary>
    Public Function InfCoeficientes(ByVal Direccion As String, _
                                    ByVal EmpCodigo As Long, _
                                    ByVal EmpDescripcion As String, _
                                    ByVal SucCodigo As Long, _
                                    ByVal SucDescripcion As String, _
                                    ByVal Tamano_Titulo As String) As DataSet

        Dim ds As New DataSet
        ' Indexed by month number in the first dimension and read only from column 1; row 0 and
        ' column 0 are never filled.
        Dim meses(12, 1) As Object

        meses(1, 1) = "Enero"
        meses(2, 1) = "Febrero"
        meses(3, 1) = "Marzo"
        meses(4, 1) = "Abril"
        meses(5, 1) = "Mayo"
        meses(6, 1) = "Junio"
        meses(7, 1) = "Julio"
        meses(8, 1) = "Agosto"
        meses(9, 1) = "Setiembre"
        meses(10, 1) = "Octubre"
        meses(11, 1) = "Noviembre"
        meses(12, 1) = "Diciembre"

        ds.ReadXml(Direccion)

        Dim dr As DataRow
        Dim filas As Long

        Dim conSQL As New BD.ABD

        cnn = conSQL.Abrir

        sql = ""
        ' The query has no ORDER BY, so rows arrive in whatever order the server returns them.
        sql = " SELECT D.ANHODEPRE, D.MESDEPRE, D.TASADEPRE, RTRIM(D.FECGRA) AS FECGRA, RTRIM(U.DESUSUARIO) AS DESUSUARIO " & vbCrLf &
              " FROM DEPRECIACION D, USUARIO U WHERE D.CODEMPRESA = " & EmpCodigo & " AND D.CODUSUARIO = U.CODUSUARIO "

        Try
            cmd = New SqlCommand(sql, cnn)
            dar = cmd.ExecuteReader
            Try
                filas = 0
                While dar.Read
                    dr = ds.Tables("Detalle").NewRow
                    dr("Campo1") = dar("ANHODEPRE")
                    ' A MESDEPRE of 0 gives Nothing. A value above 12 throws, and the Catch shows
                    ' the error and ends the listing at that row.
                    dr("Campo2") = meses(dar("MESDEPRE"), 1)
                    dr("Campo3") = dar("FECGRA")
                    dr("Campo4") = dar("DESUSUARIO")
                    dr("Campo5") = dar("TASADEPRE")
                    ds.Tables("Detalle").Rows.Add(dr)
                    filas = filas + 1
                End While

                dr = ds.Tables("Cabecera").NewRow
                dr("Campo1") = EmpDescripcion
                If Val(Tamano_Titulo) = 0 Then Tamano_Titulo = 14
                dr("Numero15") = Val(Tamano_Titulo)
                ' filas counts only the detail rows actually added, so after a failed row it
                ' matches the rows returned.
                dr("Numero1") = filas
                ds.Tables("Cabecera").Rows.Add(dr)

            Catch ex As Exception
                MsgBox(ex.Message & vbCrLf & ex.ToString)
            Finally
                dar.Close()
                cnn.Close()
            End Try
        Finally
            cnn.Close()
        End Try

        Return ds
    End Function

End Class
