' Builds a fixed-asset revaluation and depreciation report for one company and period, and writes
' the recalculated figures back to the database. The single function loads a dataset layout from
' an XML file and queries the revaluation rows for the period, with optional cost-centre, branch
' and acquisition-year filters. For each row it works out the restated value, the remaining useful
' life, the yearly depreciation and the net value, and adds a row to "Detalle". Along the way it
' queues one UPDATE per asset, adds a "Cabecera" summary row, and then runs the queued updates as
' one batch on a separate connection.
Imports System.Data.SqlClient
Partial Public Class Informes

    ''' <summary>
    ''' Returns the dataset read from Direccion, filled in. fecini and fecfin must be date strings
    ''' that both SQL Server's cast to datetime and VB's CDate can parse. Zero in a range bound
    ''' means that bound was not given. The other flags decide which assets appear and whether
    ''' assets bought in the start year get depreciation for this period.
    ''' </summary>
    Public Function InfHojaTrabajoUltima(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String, ByVal fecini As String, ByVal fecfin As String, ByVal candecimales As Integer, ByVal Desde_Centro_De_Costos As Long, ByVal Hasta_Centro_De_Costos As Long, ByVal Desde_Sucursal As Long, ByVal Hasta_Sucursal As Long, ByVal cargacoeficiente As Boolean, ByVal coefi As String, ByVal Deprecia_Este_Periodo As Boolean, ByVal Ver_Activos_del_Periodo As Boolean) As DataSet
        Dim ds As New DataSet
        Dim blanco As String = " "
        Dim fr As DateTime
        Dim ra_anterior As Decimal
        Dim ra_ejercicio As Decimal
        Dim ra_diferencia As Decimal
        Dim ra_cuotadepreciacion As Decimal
        Dim ra_depreacu As Decimal
        Dim ra_neto As Decimal
        Dim mes_actual As Integer
        Dim coefiactual As Decimal
        Dim darEmpresa As SqlDataReader
        Dim errores As String
        Dim ra_codactivo As Long
        Dim ra_codrev As Long
        Dim VAlidardepre As Decimal
        Dim valorresidual As Decimal
        errores = ""
        ' The XML must define the "Detalle" and "Cabecera" tables, with the Campo/Numero columns
        ' used below, because rows are created from them by name.
        ds.ReadXml(Direccion)

        Dim updaterevaluo As String
        Dim rowdetalle As DataRow
        Dim Des1 As String
        Dim Hasta1 As String
        Dim DesCen1 As String
        Dim HastaCen1 As String
        Dim ruc As Object
        Dim idr As Object
        Dim no2 As Object
        Dim objabd = New BD.ABD
        ' cnn, sql, cmd and dar are not declared in this function, so they are members shared with
        ' the rest of the partial class.
        cnn = objabd.Abrir
        sql = ""
        ' Each revaluation row is joined to its asset, useful-life, account and cost-centre data.
        ' revaluoacumulado sums, rounded to whole units, the montoejercicio of the same asset's
        ' earlier periods. ANHOEJERCICIO is the year of @fecini and later decides how residual
        ' value is handled.
        sql = " SELECT R.codusuario, R.codempresa, R.codsucursal, R.codrevaluo, " & vbCrLf &
            "R.codactivo, RTRIM(A.DESACTIVO) AS DESACTIVO, day(A.fecadquisicion) AS DIA, " & vbCrLf &
            "month(A.fecadquisicion) AS MES, year(A.fecadquisicion) AS ANHO, " & vbCrLf &
            "A.COSTO, A.fecadquisicion,  A.cohefiactual, A.cuentaactivo, " & vbCrLf &
            "ISNULL(A.VALORRESIDUAL, 0) AS VALORRESIDUAL, ISNULL(A.PORCENTAJEVALORRESIDUAL, 0) AS PORCENTAJEVALORRESIDUAL, " & vbCrLf &
            "isnull(V.CANTIDADANHO, 0) as CANTIDADANHO, " & vbCrLf &
            "ISNULL(R.ravaluoanterior, 0) AS RAVALUOANTERIOR, R.depreciaacumulada, R.valorrevaluo, " & vbCrLf &
            "R.montoejercicio, R.depreacuanterior, R.diferencia, R.cuotadepre, " & vbCrLf &
            "R.depreacu, " & vbCrLf &
            "rtrim(P.desplancuenta) as desplancuenta, " & vbCrLf &
            "R.neto, R.inicio, R.fin,  " & vbCrLf &
            "isnull((select round(sum(montoejercicio),0) from revaluo rr where rr.codactivo=r.codactivo and rr.inicio < r.inicio),0) as revaluoacumulado, " & vbCrLf &
            "YEAR(@fecini) AS ANHOEJERCICIO " & vbCrLf &
            "FROM REVALUO R, ACTIVOFIJO A, VIDAUTIL V, PLANCUENTAS P, CENTROCOSTO C " & vbCrLf &
            "WHERE R.CODEMPRESA = " & EmpCodigo & " " & vbCrLf &
            "AND R.INICIO = cast(@fecini as datetime) " & vbCrLf &
            "AND R.FIN = cast(@fecfin as datetime) " & vbCrLf &
            "AND R.CODACTIVO = A.CODACTIVO " & vbCrLf &
            "AND A.CUENTAACTIVO = P.CODPLANCUENTA " & vbCrLf &
            "AND A.CODVIDAUTIL = V.CODVIDAUTIL " & vbCrLf &
            "AND A.CODCENTRO = C.CODCENTRO "

        ' The cost-centre filter applies only when both bounds are non-zero. The codes are
        ' translated to centre numbers, and those numbers are compared as text.
        If Not Desde_Centro_De_Costos = 0 And Not Hasta_Centro_De_Costos = 0 Then
            Des1 = Funcion.Validar_Tabla("NUMCENTRO", "CENTROCOSTO", "CODCENTRO", Desde_Centro_De_Costos, EmpCodigo)
            Hasta1 = Funcion.Validar_Tabla("NUMCENTRO", "CENTROCOSTO", "CODCENTRO", Hasta_Centro_De_Costos, EmpCodigo)
            sql = sql & " AND c.numcentro between '" & Des1 & "' AND '" & Hasta1 & "' "
        End If

        ' When neither bound is given, one centre number is left out. When only one bound is
        ' given, there is no cost-centre filter at all.
        If Desde_Centro_De_Costos = 0 And Hasta_Centro_De_Costos = 0 Then
            sql = sql & " AND c.numcentro <> '999' "
        End If

        ' Branch codes are compared as numbers, and only when both bounds are non-zero.
        If Not Desde_Sucursal = 0 And Not Hasta_Sucursal = 0 Then
            sql = sql & " AND a.codsucursal between " & Desde_Sucursal & " AND " & Hasta_Sucursal & ""
        End If

        ' Combined with the year check at the start of the loop, turning this on while
        ' Ver_Activos_del_Periodo is off leaves no detail rows.
        If Deprecia_Este_Periodo = True Then
            'CUANDO SE DESEA VER SOLO LOS ACTIVOS DE UN AÑO EN ESPECIFICO  
            sql = sql & " AND year(A.fecadquisicion)  = " & CDate(fecini).Year & " "
        End If


        sql = sql & " "

        updaterevaluo = " update revaluo set "
        valorresidual = 0
        ' The company reader is closed before the main query runs. FORMULARIONRO and NROORDEN2 are
        ' kept for the header row.
        darEmpresa = Funcion.DatosEmpresa(EmpCodigo, SucCodigo)
        If darEmpresa.Read Then
            ruc = darEmpresa("RUC")
            idr = darEmpresa("FORMULARIONRO")
            no2 = darEmpresa("NROORDEN2")
        End If
        darEmpresa.Close()
        Try

            cmd = New SqlCommand(sql, cnn)
            cmd.CommandTimeout = 999999999
            ' Both dates go in as ten-character text and are cast on the server. A Nothing
            ' argument becomes an empty string.
            cmd.Parameters.Add("@fecini", SqlDbType.Char, 10).Value = If(fecini, "")
            cmd.Parameters.Add("@fecfin", SqlDbType.Char, 10).Value = If(fecfin, "")

            dar = cmd.ExecuteReader
            Try
                Dim contador As Long
                contador = 0
                While (dar.Read = True)
                    If dar("CODACTIVO") = "2612" Then
                        Dim aaa3333 = "PLOPPLOP"
                    End If

                    ' With Ver_Activos_del_Periodo off, assets acquired in the year of fecini are
                    ' skipped. With it on, every returned row is reported.
                    If (Not Ver_Activos_del_Periodo And dar("ANHO") <> CDate(fecini).Year) Or Ver_Activos_del_Periodo Then
                        Dim diferencia_coeficiente As Decimal
                        rowdetalle = ds.Tables("Detalle").NewRow()


                        If cargacoeficiente = True Then
                            ' Val reads only the leading number and uses a period as the decimal
                            ' mark. So "1.05" gives 1.05, but "1,05" gives 1.
                            coefiactual = Val(coefi)
                        Else
                            ' Without a manual coefficient, the rate comes from the DEPRECIACION
                            ' row for the company and the year and month of fecini.
                            coefiactual = Funcion.ExecuteScalar("select isnull(tasadepre,0) from DEPRECIACION WHERE ANHODEPRE = " & Year(CDate(fecini)) & "  and  MESDEPRE = " & Month(CDate(fecini)) & " AND CODEMPRESA= " & EmpCodigo & " ")
                        End If

                        rowdetalle("Campo3") = ""
                        ra_codrev = dar("codrevaluo")
                        ra_codactivo = dar("codactivo")

                        If ra_codactivo = 1812 Then
                            ra_codactivo = dar("codactivo")
                        End If
                        ' The restated value is the previous value times the coefficient, and
                        ' ra_anterior holds the increase. For example, 1000 × 1.05 gives 1050, so
                        ' ra_anterior is 50.
                        ra_ejercicio = dar("RAVALUOANTERIOR") * coefiactual
                        ra_anterior = (ra_ejercicio) - (dar("RAVALUOANTERIOR"))

                        ' An asset acquired in the start year, when period depreciation is off,
                        ' keeps its previous value with no increase.
                        If Deprecia_Este_Periodo = False And dar("ANHO") = CDate(fecini).Year Then
                            ra_ejercicio = dar("RAVALUOANTERIOR")
                            ra_anterior = 0
                        End If

                        ra_cuotadepreciacion = 0
                        ra_depreacu = 0
                        ra_diferencia = 0
                        ra_neto = 0
                        VAlidardepre = 0
                        diferencia_coeficiente = 0

                        ' Only assets with a positive useful life get depreciation. Otherwise the
                        ' branch at the end of this If keeps the restated value as the net value,
                        ' with no quota.
                        If dar("CANTIDADANHO") > 0 Then
                            If Deprecia_Este_Periodo = True Then
                                ' Remaining life in years, reduced by the part of the acquisition
                                ' year after its month. For a five-year life acquired two years
                                ' before fecfin in month 3: 5 − 2 − (12 − 3)/12 = 2.25.
                                diferencia_coeficiente = (dar("CANTIDADANHO") - (Year(fecfin) - dar("ANHO"))) - (((13 - 1) - dar("MES")) / 12)
                            Else
                                ' Whole remaining years, counting the current one. For a five-year
                                ' life acquired two years before fecfin: 5 − 2 + 1 = 4.
                                diferencia_coeficiente = (dar("CANTIDADANHO") - (Year(CDate(fecfin)) - dar("ANHO")))
                                diferencia_coeficiente = diferencia_coeficiente + 1
                            End If

                            If diferencia_coeficiente > 0 Then
                                If ra_codactivo = 1814 Then
                                    ra_codactivo = dar("codactivo")
                                End If
                                valorresidual = dar("VALORRESIDUAL")

                                ' A stored residual of zero is worked out as cost × percentage /
                                ' 100 and saved. A separate connection is needed because the main
                                ' reader still holds cnn. A failure only shows a message, and the
                                ' calculated value is still used.
                                If dar("VALORRESIDUAL") = 0 Then
                                    valorresidual = dar("COSTO") * dar("PORCENTAJEVALORRESIDUAL") / 100
                                    sql4 = "UPDATE ACTIVOFIJO" & vbCrLf &
                                           "SET VALORRESIDUAL = " & valorresidual.ToString().Replace(",", ".") & vbCrLf &
                                           "WHERE CODACTIVO = " & dar("CODACTIVO")
                                    Dim objabd4 = New BD.ABD
                                    cnn4 = objabd4.Abrir
                                    cmd4 = New SqlCommand(sql4, cnn4)
                                    cmd4.CommandTimeout = 999999999
                                    Try
                                        cmd4.ExecuteNonQuery()
                                    Catch ex As Exception
                                        MsgBox("Ocurrio un error en la insercion del valor residual 1")
                                    End Try

                                    cnn4.Close()
                                End If

                                ' For the single exercise year tested here, an asset with a
                                ' previous value gets its residual recalculated from the restated
                                ' value and saved the same way.
                                If dar("RAVALUOANTERIOR") <> 0 And dar("ANHOEJERCICIO") = 2020 Then
                                    valorresidual = ra_ejercicio * dar("PORCENTAJEVALORRESIDUAL") / 100
                                    sql4 = "UPDATE ACTIVOFIJO" & vbCrLf &
                                           "SET VALORRESIDUAL = " & valorresidual.ToString().Replace(",", ".") & vbCrLf &
                                           "WHERE CODACTIVO = " & dar("CODACTIVO")
                                    Dim objabd4 = New BD.ABD
                                    cnn4 = objabd4.Abrir
                                    cmd4 = New SqlCommand(sql4, cnn4)
                                    cmd4.CommandTimeout = 999999999
                                    Try
                                        cmd4.ExecuteNonQuery()
                                    Catch ex As Exception
                                        MsgBox("Ocurrio un error en la insercion del valor residual 2")
                                    End Try
                                    cnn4.Close()
                                End If
                                ' From that exercise year onward, the residual is taken off before
                                ' spreading the value over the remaining life. With 1050 restated,
                                ' 50 residual and 4 years left, the quota is (1050 − 50) / 4 =
                                ' 250.
                                If Val(dar("ANHOEJERCICIO")) >= 2020 Then
                                    ra_cuotadepreciacion = (ra_ejercicio - valorresidual) / diferencia_coeficiente
                                Else
                                    ra_cuotadepreciacion = ra_ejercicio / diferencia_coeficiente
                                End If

                                VAlidardepre = dar("depreciaacumulada")
                                ' Start-year acquisitions get no quota unless period depreciation
                                ' is on. Stored accumulated depreciation plus the quota gives the
                                ' new accumulated total.
                                If Deprecia_Este_Periodo = False And dar("ANHO") = CDate(fecini).Year Then
                                    ra_cuotadepreciacion = 0
                                End If

                                ra_depreacu = VAlidardepre + ra_cuotadepreciacion


                                mes_actual = dar("MES")
                                ra_neto = (ra_ejercicio) - (ra_cuotadepreciacion)
                                ' A zero net value marks the asset as fully depreciated, except
                                ' when it was acquired in the start year.
                                If ra_neto = 0 Then
                                    If dar("ANHO") = CDate(fecini).Year Then
                                        rowdetalle("Campo3") = ""
                                    Else
                                        rowdetalle("Campo3") = "BIEN DEPRECIADO"
                                    End If
                                Else
                                    rowdetalle("Campo3") = ""
                                End If


                                ' A remaining life of exactly one year is also labelled fully
                                ' depreciated.
                                If diferencia_coeficiente = 1 Then
                                    rowdetalle("Campo3") = "BIEN DEPRECIADO"
                                End If
                                ' In whole-year mode the reported remaining life leaves out the
                                ' current year, so 4 is shown as 3.
                                If Not Deprecia_Este_Periodo = True Then
                                    diferencia_coeficiente = diferencia_coeficiente - 1
                                End If
                            Else
                                If VAlidardepre >= 0 Or ra_ejercicio >= 0 Then

                                    ' A negative remaining life means the asset's life has ended.
                                    ' Every amount and the coefficient are zeroed for the report
                                    ' row and for the update.
                                    If diferencia_coeficiente < 0 Then
                                        coefiactual = 0
                                        VAlidardepre = 0
                                        ra_diferencia = 0
                                        ra_ejercicio = 0
                                        ra_anterior = 0
                                        diferencia_coeficiente = 0
                                        ra_cuotadepreciacion = 0
                                        ra_depreacu = 0
                                        ra_neto = 0
                                        rowdetalle("Campo3") = "BIEN DEPRECIADO"
                                    ElseIf diferencia_coeficiente = 0 Then
                                        ra_cuotadepreciacion = ra_ejercicio / dar("CANTIDADANHO")
                                        mes_actual = dar("MES")

                                        If Year(CDate(fecfin)) = dar("ANHO") Then
                                            'SE AGREGO EL FLAG PARA DETERMINAR SI SE VERA DEPRECIACION DEL PERIODO
                                            If Deprecia_Este_Periodo = True Then
                                                ' An asset acquired in the fecfin year is prorated
                                                ' by the months left after acquisition. For example,
                                                ' 1200 / 5 = 240, and with month 3 that becomes 240
                                                ' × 9 / 12 = 180.
                                                ra_cuotadepreciacion = (ra_cuotadepreciacion * (12 - mes_actual)) / 12
                                                ra_depreacu = Math.Round(VAlidardepre / dar("CANTIDADANHO") + ra_cuotadepreciacion, 0)
                                            Else
                                                ra_cuotadepreciacion = 0
                                            End If
                                        Else
                                            ra_depreacu = Math.Round(VAlidardepre / dar("CANTIDADANHO") + ra_cuotadepreciacion, 0)
                                        End If
                                        ' Whatever net value is left is added to the quota, and
                                        ' the accumulated total is rebuilt from the stored figure.
                                        ' This leaves the net value at exactly zero in the final
                                        ' year.
                                        ra_neto = (ra_ejercicio) - (ra_depreacu)
                                        ra_cuotadepreciacion = ra_cuotadepreciacion + (ra_neto)
                                        VAlidardepre = dar("depreciaacumulada")
                                        ra_depreacu = VAlidardepre + ra_cuotadepreciacion
                                        ra_neto = 0
                                        rowdetalle("Campo3") = "BIEN DEPRECIADO"
                                    End If
                                Else
                                    coefiactual = 0
                                    VAlidardepre = 0
                                    ra_diferencia = 0
                                    ra_ejercicio = 0
                                    ra_anterior = 0
                                    diferencia_coeficiente = 0
                                    ra_cuotadepreciacion = 0
                                    ra_depreacu = 0
                                    ra_neto = 0
                                    rowdetalle("Campo3") = "BIEN DEPRECIADO"
                                End If
                            End If
                        Else
                            ' Without a useful life, the asset keeps its restated value as its net
                            ' value and gets no depreciation.
                            VAlidardepre = 0
                            ra_diferencia = 0
                            diferencia_coeficiente = 0
                            ra_cuotadepreciacion = 0
                            ra_neto = ra_ejercicio
                            rowdetalle("Campo3") = ""
                        End If
                        rowdetalle("Campo1") = dar("DESACTIVO")
                        rowdetalle("Campo2") = dar("DESPLANCUENTA")

                        fr = dar("fecadquisicion")
                        rowdetalle("Campo4") = fr

                        rowdetalle("Numero1") = dar("DIA")
                        rowdetalle("Numero2") = dar("MES")
                        rowdetalle("Numero3") = dar("ANHO")

                        rowdetalle("Numero4") = dar("COSTO")
                        rowdetalle("Numero5") = dar("CANTIDADANHO")

                        ' Start-year acquisitions shown without period depreciation report only
                        ' the previous value, the coefficient and the remaining life. All
                        ' calculated amounts are zero.
                        If Ver_Activos_del_Periodo And dar("ANHO") = CDate(fecini).Year And Deprecia_Este_Periodo = False Then
                            rowdetalle("Numero6") = dar("RAVALUOANTERIOR")
                            rowdetalle("Numero7") = 0 'Depreciacion acumulada 

                            rowdetalle("Numero8") = coefiactual
                            rowdetalle("Numero9") = 0
                            rowdetalle("Numero10") = 0
                            rowdetalle("Numero11") = 0
                            rowdetalle("Numero12") = 0
                            rowdetalle("Numero13") = 0
                            rowdetalle("Numero14") = 0
                            rowdetalle("Numero15") = diferencia_coeficiente
                            rowdetalle("Numero16") = dar("RAVALUOANTERIOR")

                            rowdetalle("Numero17") = dar("cuentaactivo")
                        Else
                            rowdetalle("Numero6") = dar("RAVALUOANTERIOR")
                            rowdetalle("Numero7") = dar("depreciaacumulada")


                            ' Numero6 and Numero7 show the stored previous value and accumulated
                            ' depreciation. They are zero only in the last case, where
                            ' VAlidardepre is negative and the asset is not in a
                            ' zero-remaining-life year with a non-negative restated value.
                            If rowdetalle("Campo3") = "BIEN DEPRECIADO" And diferencia_coeficiente = 0 And dar("anho") + dar("CANTIDADANHO") = CDate(fecini).Year Then
                                rowdetalle("Numero6") = dar("RAVALUOANTERIOR")
                                rowdetalle("Numero7") = dar("depreciaacumulada")
                            Else
                                If diferencia_coeficiente > 0 Then
                                    rowdetalle("Numero6") = dar("RAVALUOANTERIOR")
                                    rowdetalle("Numero7") = dar("depreciaacumulada")

                                Else
                                    If VAlidardepre >= 0 Or (ra_ejercicio >= 0 And diferencia_coeficiente = 0) Then
                                        rowdetalle("Numero6") = dar("RAVALUOANTERIOR")
                                        rowdetalle("Numero7") = dar("depreciaacumulada")
                                    Else
                                        rowdetalle("Numero6") = 0
                                        rowdetalle("Numero7") = 0
                                    End If
                                End If
                            End If

                            rowdetalle("Numero8") = coefiactual

                            rowdetalle("Numero9") = ra_ejercicio
                            rowdetalle("Numero10") = ra_anterior
                            rowdetalle("Numero11") = VAlidardepre
                            rowdetalle("Numero12") = ra_diferencia
                            rowdetalle("Numero13") = ra_cuotadepreciacion
                            rowdetalle("Numero14") = ra_depreacu

                            rowdetalle("Numero15") = diferencia_coeficiente

                            rowdetalle("Numero16") = ra_neto
                            rowdetalle("Numero17") = dar("cuentaactivo")
                        End If

                        ' Counts the detail rows. The total becomes Numero1 of the header.
                        contador = contador + 1

                        rowdetalle("Numero20") = dar("RevaluoAcumulado")


                        ' The row is added before rounding, so the report shows unrounded amounts
                        ' while the database gets values rounded to candecimales.
                        ds.Tables("Detalle").Rows.Add(rowdetalle)

                        ra_ejercicio = Math.Round(ra_ejercicio, candecimales)
                        ra_depreacu = Math.Round(ra_depreacu, candecimales)

                        ' Adds one UPDATE per asset, keyed by asset, revaluation code, company and
                        ' the period dates. Commas in the decimal text become periods so SQL
                        ' Server reads the numbers whatever the culture. The statements run
                        ' together after the loop.
                        errores = errores & updaterevaluo & " valorrevaluo = " & Global.Funcion.Cadenas.Reemplazar(ra_ejercicio, ",", ".") & ", " & vbCrLf & _
                                    "montoejercicio =  " & Global.Funcion.Cadenas.Reemplazar(ra_anterior, ",", ".") & ", " & vbCrLf & _
                                    "depreacuanterior =  " & Global.Funcion.Cadenas.Reemplazar(VAlidardepre, ",", ".") & ", " & vbCrLf & _
                                    "diferencia =  " & Global.Funcion.Cadenas.Reemplazar(ra_diferencia, ",", ".") & ", " & vbCrLf & _
                                    "cuotadepre =  " & Global.Funcion.Cadenas.Reemplazar(ra_cuotadepreciacion, ",", ".") & ", " & vbCrLf & _
                                    "depreacu =  " & Global.Funcion.Cadenas.Reemplazar(ra_depreacu, ",", ".") & ", " & vbCrLf & _
                                    "neto =  " & Global.Funcion.Cadenas.Reemplazar(ra_neto, ",", ".") & " " & vbCrLf & _
                                   "FROM REVALUO R WHERE  " & vbCrLf & _
                                   "R.INICIO = @fecini " & vbCrLf & _
                                   "AND R.FIN = @fecfin " & vbCrLf & _
                                   "AND R.CODACTIVO = " & ra_codactivo & " " & vbCrLf & _
                                   "AND R.CODREVALUO = " & ra_codrev & " " & vbCrLf & _
                                   "AND R.CODEMPRESA = " & EmpCodigo & "  " & vbCrLf


                    End If
                End While


                ' One header row holds the company, period parts, tax registration and name, form
                ' data and the detail count.
                rowdetalle = ds.Tables("Cabecera").NewRow()

                rowdetalle("Campo1") = EmpDescripcion
                rowdetalle("Campo2") = fecini
                rowdetalle("Campo3") = fecfin
                rowdetalle("Campo8") = CDate(fecini).Day
                rowdetalle("Campo9") = CDate(fecini).Month
                rowdetalle("Campo10") = CDate(fecini).Year
                rowdetalle("Campo11") = CDate(fecfin).Day
                rowdetalle("Campo12") = CDate(fecfin).Month
                rowdetalle("Campo13") = CDate(fecfin).Year
                rowdetalle("Campo4") = Funcion.Descripcion_Tabla("RUCCONTRIBUYENTE", "EMPRESA", "CODEMPRESA", EmpCodigo, EmpCodigo)
                rowdetalle("Campo5") = idr
                rowdetalle("Campo6") = no2
                rowdetalle("Campo14") = Funcion.Descripcion_Tabla("NOMCONTRIBUYENTE", "EMPRESA", "CODEMPRESA", EmpCodigo, EmpCodigo)
                Des1 = Funcion.Descripcion_Tabla("DESSUCURSAL", "SUCURSAL", "CODSUCURSAL", Desde_Sucursal, EmpCodigo)
                Hasta1 = Funcion.Descripcion_Tabla("DESSUCURSAL", "SUCURSAL", "CODSUCURSAL", Hasta_Sucursal, EmpCodigo)
                DesCen1 = Funcion.Descripcion_Tabla("DESCENTRO", "CENTROCOSTO", "CODCENTRO", Desde_Centro_De_Costos, EmpCodigo)
                HastaCen1 = Funcion.Descripcion_Tabla("DESCENTRO", "CENTROCOSTO", "CODCENTRO", Hasta_Centro_De_Costos, EmpCodigo)


                rowdetalle("Numero1") = contador

                ds.Tables("Cabecera").Rows.Add(rowdetalle)

                ' The reader must be closed before the update batch runs.
                dar.Close()

                ' The batch reuses the @fecini and @fecfin names, so every queued statement shares
                ' the same two parameters. Errors are shown in a message box and are not rethrown.
                If errores <> "" Then
                    Dim objabd2 = New BD.ABD
                    cnn2 = objabd2.Abrir
                    cmd2 = New SqlCommand(errores, cnn2)
                    cmd2.CommandTimeout = 999999999
                    cmd2.Parameters.AddWithValue("@fecini", If(fecini, ""))
                    cmd2.Parameters.AddWithValue("@fecfin", If(fecfin, ""))

                    Try
                        cmd2.ExecuteNonQuery()

                    Catch ex As Exception
                        MsgBox(sql & vbCrLf & errores & vbCrLf & ex.Message & vbCrLf & ex.ToString)
                    End Try
                    cnn2.Close()

                End If
            Catch ex As Exception
                ' Any error while reading or building rows is shown, and the dataset is still
                ' returned with whatever rows were added before the failure.
                MsgBox(sql & vbCrLf & errores & vbCrLf & ex.Message & vbCrLf & ex.ToString)
            Finally
                dar.Close()
                cnn.Close()
            End Try
        Finally
            cnn.Close()
        End Try
        ' The caller gets the dataset from the XML with Detalle and Cabecera filled, or partly
        ' filled after an error.
        Return ds
    End Function
End Class
