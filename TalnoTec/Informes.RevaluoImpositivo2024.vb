' Builds the data for a tax revaluation report of fixed assets. It loads a DataSet from an XML
' file, then queries the revaluation rows of the year of fecini joined with asset, useful life,
' cost center and account data. Optional cost center, branch and acquisition year filters narrow
' the query. Each result row becomes a Detalle row, followed by one Cabecera row holding the
' period dates, company and accountant data and the detail count. The company data is read and its
' reader closed before the main query runs, and the shared connection is closed in Finally blocks.
Imports BD
Imports System.Data.SqlClient
Imports Funcion.Funcion

Partial Public Class Informes

    Public Function MakeCondicionesRevImp() As String

    End Function
    ''' <summary>
    ''' Returns the DataSet read from Direccion with the report rows appended. Numeric inputs set to
    ''' 0 turn off their filter, and fecini and fecfin must be strings that CDate can parse.
    ''' </summary>
    Public Function InfRevaluoImpositivo_2024(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String, ByVal fecini As String, ByVal fecfin As String, ByVal candecimales As Integer, ByVal Desde_Centro_De_Costos As Int64, ByVal Hasta_Centro_De_Costos As Int64, ByVal Desde_Sucursal As Int64, ByVal Hasta_Sucursal As Int64, ByVal cargacoeficiente As Boolean, ByVal coefi As String, ByVal Deprecia_Este_Periodo As Boolean, ByVal Ver_Activos_del_Periodo As Boolean) As System.Data.DataSet

        '--------------------------------------------------------------------------------------
        Dim ds As New DataSet
        Dim err As String = " ", columnas As Integer
        Dim VPeriodo, vCodigo, vDesvidautil, vnumactivo, vDIA, vMES As Decimal, vANHO, vFecadquisicion, VDESCRIPCION_1, vFECHAADQUI_3, VDESCRIPCION_2 As String
        Dim vCOSTO_2 As Decimal
        Dim vPORCENTAJEVALORRESIDUAL_5, vCOEFICIENTE_4, vVResidual_6, vAVIDAUTIL_7, vARESTANTES_8, VNETOANT_9, VRevaluo_10, vCdepreANUAL_11, vDepreAcu_12, vNetoCierre_13, A_adq_, vsustentodeno As Decimal
        Dim vSaldo2019, vcuotadepreAnterior, vrevaluoacumulado, vdepreacuanterior, vdiferencia, vadquiren As Decimal
        Dim dar_temp As SqlDataReader
        Dim Sql_Update As String = ""
        Dim NumCentro, vtodepcion As String
        ' The XML must define the Detalle and Cabecera tables with the Campo and Numero columns
        ' used below, or the NewRow calls fail.
        ds.ReadXml(Direccion)
        Dim vNumCentrosFact As String ' Para evitar repetir los números en Cabecera 
        Dim dr As DataRow
        Dim Indice As Long
        Dim vcodactivo As Long
        Dim Desde, Hasta As String


        Dim z As New BD.ABD
        ' The connection opened here is the one the report command uses, and it is closed in both
        ' Finally blocks.
        cnn = z.Abrir

        sql = ""
        ' The remaining years are acquisition year plus useful life minus the period year, floored
        ' at 0. For example, 2018 + 5 - 2024 = -1 gives 0. The value columns use the same sum plus
        ' 1: 2018 + 5 + 1 - 2024 = 0, so the previous net, revaluation and annual quota become 0
        ' and ESTADO is 'BIEN DEPRECIADO'. An asset from 2020 with 5 years gives 1 remaining year
        ' and keeps the stored values. For DepreAcu_12 and VnetoCierre_13 both branches return the
        ' same column.
        sql = " SELECT  " & vbCrLf &
            " A.CODACTIVO, " & vbCrLf &
            " YEAR(R.INICIO) AS PERIODO, " & vbCrLf &
            " V.DESVIDAUTIL, " & vbCrLf &
            " A.NUMACTIVO,day(A.fecadquisicion) AS DIA, month(A.fecadquisicion) AS MES, year(A.fecadquisicion) AS ANHO, A.CUENTAACTIVO CUENTAACTIVO, " & vbCrLf &
            " RTRIM(A.DESACTIVO) AS [DESCRIPCION_1], --DESCRIPCION BIENES " & vbCrLf &
            " A.COSTO AS [COSTO_2], -- VALOR COSTO ADQUISICION " & vbCrLf &
            " CONVERT(VARCHAR(10), A.FECADQUISICION, 103) [FECHAADQUI_3],  --FECHA ADQUISICION " & vbCrLf &
            " R.COHEFICIENTE [COEFICIENTE_4], " & vbCrLf &
            " A.PORCENTAJEVALORRESIDUAL [PORCENTAJEVALORRESIDUAL_5], " & vbCrLf &
            " MONTOEJERCICIO VResidual_6, " & vbCrLf &
            " V.CANTIDADANHO [AVIDAUTIL_7], " & vbCrLf &
            " CASE  " & vbCrLf &
            " " & vbTab & "WHEN (YEAR(A.FECADQUISICION)+V.CANTIDADANHO)-(YEAR(INICIO))<0  " & vbCrLf &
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
            " END =0 THEN DEPREACU else DEPREACU end DepreAcu_12, " & vbCrLf &
            " CASE WHEN  " & vbCrLf &
            " CASE  " & vbCrLf &
            " " & vbTab & "WHEN (YEAR(A.FECADQUISICION)+V.CANTIDADANHO)+1-(YEAR(INICIO))<0  " & vbCrLf &
            " " & vbTab & vbTab & "THEN 0 " & vbCrLf &
            " " & vbTab & vbTab & "ELSE (YEAR(A.FECADQUISICION)+V.CANTIDADANHO)+1-(YEAR(INICIO)) " & vbCrLf &
            " END =0 THEN NETO  " & vbCrLf &
            "  " & vbCrLf &
            " ELSE NETO END VnetoCierre_13, " & vbCrLf &
            " YEAR(A.FECADQUISICION)A_adq, " & vbCrLf &
            "  " & vbCrLf &
            " CASE WHEN  " & vbCrLf &
            " CASE  " & vbCrLf &
            " " & vbTab & "WHEN (YEAR(A.FECADQUISICION)+V.CANTIDADANHO)+1-(YEAR(INICIO))<0  " & vbCrLf &
            " " & vbTab & vbTab & "THEN 0 " & vbCrLf &
            " " & vbTab & vbTab & "ELSE (YEAR(A.FECADQUISICION)+V.CANTIDADANHO)+1-(YEAR(INICIO)) " & vbCrLf &
            " END =0 THEN 'BIEN DEPRECIADO' ELSE 'EN DEPRECIACION' " & vbCrLf &
            " END ESTADO, CASE WHEN A.FECHAVENTA IS NULL THEN 'NO' ELSE 'SI'+'; '+CONVERT(VARCHAR(10),A.FECHAVENTA,103) END VENDIDO " & vbCrLf &
            " FROM REVALUO R " & vbCrLf &
            " INNER JOIN ACTIVOFIJO A ON A.CODACTIVO=R.CODACTIVO " & vbCrLf &
            " INNER JOIN VIDAUTIL V ON V.CODVIDAUTIL=A.CODVIDAUTIL " & vbCrLf &
            " INNER JOIN CENTROCOSTO C On A.CODCENTRO = C.CODCENTRO " & vbCrLf &
            " INNER Join PLANCUENTAS P ON A.CUENTAACTIVO = P.CODPLANCUENTA " & vbCrLf &
            "  " & vbCrLf &
            " WHERE  " & vbCrLf &
            " YEAR(INICIO)= YEAR(@fecini) "
        ' The range applies only when both ends are non-zero. The codes are translated to
        ' NUMCENTRO values, so the BETWEEN compares center numbers, not codes.
        If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then
            Desde = Funcion.Validar_Tabla("NUMCENTRO", "CENTROCOSTO", "CODCENTRO", Desde_Centro_De_Costos, EmpCodigo)
            Hasta = Funcion.Validar_Tabla("NUMCENTRO", "CENTROCOSTO", "CODCENTRO", Hasta_Centro_De_Costos, EmpCodigo)
            sql = sql & " AND c.numcentro between @desde AND @hasta "
        End If
        ' Only when no center range is given are assets sold in or before the period year dropped.
        ' If exactly one end is non-zero, neither center condition is added.
        If Desde_Centro_De_Costos = 0 And Hasta_Centro_De_Costos = 0 Then sql = sql & " AND (YEAR(A.FECHAVENTA) > year(INICIO) OR A.FECHAVENTA IS NULL) "
        ' The branch range is built into the text as numbers and applies only when both ends are
        ' non-zero.
        If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then sql = sql & " AND a.codsucursal between " & Desde_Sucursal & " AND " & Hasta_Sucursal & ""
        ' This keeps only assets acquired in the same calendar year as fecini.
        If Deprecia_Este_Periodo Then sql = sql & " AND year(A.fecadquisicion)  = " & CDate(fecini).Year & " "
        ' Detail rows therefore come out in acquisition date order.
        sql = sql & "ORDER BY FECADQUISICION "

        '------------ VALIDACIONES PARA OBTENER DATOS DE LA EMPRESA A DETACALAR EN CABECERAS -------------
        dar_temp = Funcion.DatosEmpresa(EmpCodigo, SucCodigo)
        Dim x_empresa, x_formularioNro, x_numerooOrden2, x_RUCCONTADOR, x_NOMCONTADOR As Object
        ' If the company has no row, the five header values stay Nothing.
        If dar_temp.Read = True Then
            x_empresa = dar_temp("RUC")
            x_formularioNro = dar_temp("FORMULARIONRO")
            x_numerooOrden2 = dar_temp("NROORDEN2")
            x_RUCCONTADOR = dar_temp("RUCCONTADOR")
            x_NOMCONTADOR = dar_temp("NOMCONTADOR")
        End If
        ' The company reader is closed before the report command runs.
        dar_temp.Close()

        ' The outer Try has no Catch, so an error building or executing the command reaches the
        ' caller after the connection is closed.
        Try
            cmd = New SqlCommand(sql, cnn)
            ' CommandTimeout is in seconds, so the query may run for a very long time before it is
            ' cancelled.
            cmd.CommandTimeout = 999999999
            cmd.Parameters.AddWithValue("@fecini", If(fecini, ""))
            ' The @desde and @hasta parameters are added under the same condition that put them
            ' into the SQL text.
            If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then
                cmd.Parameters.AddWithValue("@desde", If(Desde, ""))
                cmd.Parameters.AddWithValue("@hasta", If(Hasta, ""))
            End If
            dar = cmd.ExecuteReader
            Try
                Indice = 0
                While dar.Read
                    ' The generic columns of Detalle receive the query fields by position in the
                    ' report. Numero columns hold amounts and years, and Campo columns hold text.
                    dr = ds.Tables("Detalle").NewRow
                    dr("Campo1") = dar("DESCRIPCION_1")
                    dr("Numero4") = dar("COSTO_2")
                    dr("Campo4") = dar("FECHAADQUI_3")
                    dr("Numero8") = dar("COEFICIENTE_4")
                    dr("Numero18") = dar("PORCENTAJEVALORRESIDUAL_5")
                    dr("Numero7") = dar("VRESIDUAL_6")
                    dr("Numero5") = dar("AVIDAUTIL_7")
                    dr("Numero15") = dar("ARESTANTES_8")
                    dr("Numero6") = dar("VNETOANT_9")
                    dr("Numero10") = dar("VREVALUO_10")
                    dr("Numero13") = dar("CDEPREANUAL_11")
                    dr("Numero14") = dar("DEPREACU_12")
                    dr("Numero16") = dar("VNETOCIERRE_13")
                    ' The label comes from the closing net value, not from the query's ESTADO
                    ' column. A zero or negative net marks the asset as depreciated, and otherwise
                    ' Campo3 is left unset.
                    If Not dar("VNETOCIERRE_13") > 0 Then dr("Campo3") = "BIEN DEPRECIADO"
                    dr("Numero17") = dar("CUENTAACTIVO")
                    dr("Campo5") = dar("DESVIDAUTIL")
                    ds.Tables("Detalle").Rows.Add(dr)
                    ' Indice counts the detail rows and is written to the header as Numero1.
                    Indice = Indice + 1
                End While

                dr = ds.Tables("Cabecera").NewRow
                ' The start and end dates are split into day, month and year fields for the header
                ' layout.
                dr("Campo8") = CDate(fecini).Day
                dr("Campo9") = CDate(fecini).Month
                dr("Campo10") = CDate(fecini).Year
                dr("Campo11") = CDate(fecfin).Day
                dr("Campo12") = CDate(fecfin).Month
                dr("Campo13") = CDate(fecfin).Year
                ' The taxpayer and representative data are looked up in EMPRESA by EmpCodigo. The
                ' form number, order number and accountant data come from the DatosEmpresa reader.
                dr("Campo1") = Funcion.Descripcion_Tabla("NOMCONTRIBUYENTE", "EMPRESA", "CODEMPRESA", EmpCodigo, EmpCodigo)
                dr("Campo3") = x_formularioNro
                dr("Campo4") = x_numerooOrden2
                dr("Campo2") = Funcion.Descripcion_Tabla("RUCCONTRIBUYENTE", "EMPRESA", "CODEMPRESA", EmpCodigo, EmpCodigo)
                dr("Campo5") = Funcion.Descripcion_Tabla("NOMREPRESENTANTE", "EMPRESA", "CODEMPRESA", EmpCodigo, EmpCodigo)
                dr("Campo7") = x_NOMCONTADOR
                dr("Campo14") = x_RUCCONTADOR
                dr("Campo6") = Funcion.Descripcion_Tabla("RUCREPRESENTANTE", "EMPRESA", "CODEMPRESA", EmpCodigo, EmpCodigo)

                '----------------------------------
                '----------- Condiciones ----------
                '----------------------------------
                Dim vSucursalDesde As String = Funcion.Descripcion_Tabla("DESSUCURSAL", "SUCURSAL", "CODSUCURSAL", Desde_Sucursal, EmpCodigo)
                Dim vSucursalHasta As String = Funcion.Descripcion_Tabla("DESSUCURSAL", "SUCURSAL", "CODSUCURSAL", Hasta_Sucursal, EmpCodigo)
                Dim vCentroDesde As String = Funcion.Descripcion_Tabla("DESCENTRO", "CENTROCOSTO", "CODCENTRO", Desde_Centro_De_Costos, EmpCodigo)
                Dim vCentroHasta As String = Funcion.Descripcion_Tabla("DESCENTRO", "CENTROCOSTO", "CODCENTRO", Hasta_Centro_De_Costos, EmpCodigo)
                ' There is exactly one Cabecera row per call, added after all detail rows.
                dr("Numero1") = Indice
                ds.Tables("Cabecera").Rows.Add(dr)

                dar.Close()
                If Sql_Update <> "" Then
                    Dim z2 As New BD.ABD
                    cnn2 = z2.Abrir
                    cmd2 = New SqlCommand(Sql_Update, cnn2)
                    cmd2.CommandTimeout = 999999999
                    Try
                        cmd2.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox(ex.Message & vbCrLf & ex.ToString)
                    End Try
                    cnn2.Close()
                End If
            Catch ex As Exception
                ' Errors while reading are shown in a message box and not rethrown, so the caller
                ' still receives ds with the rows added before the failure.
                MsgBox(ex.Message & vbCrLf & ex.ToString)
            Finally
                ' This runs whether reading succeeded or not.
                dar.Close()
                cnn.Close()
            End Try
        Finally
            cnn.Close()
        End Try
        ' The returned DataSet holds whatever the XML file contained plus the rows appended here.
        Return ds

    End Function
End Class
