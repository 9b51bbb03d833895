' Builds a fixed-asset revaluation and depreciation worksheet for one company and period. It loads
' a report DataSet from an XML file and reads the REVALUO rows for the period, joined with asset,
' useful-life, account and cost-center data. For each asset it computes the revalued balance, the
' year's depreciation quota, the accumulated depreciation and the remaining life. Each result
' becomes a "Detalle" row and also adds an UPDATE statement to one text batch that writes the same
' figures back to REVALUO. Residual values are written to ACTIVOFIJO on separate connections while
' the reader is still open. After the loop, one "Cabecera" row with the period, company data and
' row count is added, the reader is closed, the batch runs once on a new connection, and the
' DataSet is returned.
Imports System.Data.SqlClient
Imports System.Math
Imports System.Object
Imports System.String
Imports Funcion.Cadenas

Partial Public Class Informes
    ''' <summary>
    ''' fecini and fecfin must be strings that CDate can parse, and they must equal REVALUO's INICIO
    ''' and FIN exactly for rows to match. coefi is read only when cargacoeficiente is True. Errors
    ''' are shown in message boxes rather than thrown, so the caller always receives the DataSet.
    ''' </summary>
    Public Function InfHojaTrabajoUltima_2(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String, ByVal fecini As String, ByVal fecfin As String, ByVal candecimales As Integer, ByVal Desde_Centro_De_Costos As Long, ByVal Hasta_Centro_De_Costos As Long, ByVal Desde_Sucursal As Long, ByVal Hasta_Sucursal As Long, ByVal cargacoeficiente As Boolean, ByVal coefi As String, ByVal Deprecia_Este_Periodo As Boolean, ByVal Ver_Activos_del_Periodo As Boolean) As DataSet
        ' The schema comes from the XML read below, which must define the tables named Detalle and
        ' Cabecera that this method fills.
        Dim ds As New DataSet
        Dim dr As DataRow

        ' Revalued balance: the previous revaluation times the coefficient. It is written back as
        ' valorrevaluo and shown as Numero9.
        Dim saldoactualanterior As Decimal
        Dim neto As Decimal
        ' Despite its name, cuotadepremensual holds the remaining useful life in years, which can
        ' be fractional, not in months. neto22 is the net book value left after this period's
        ' quota.
        Dim cuotadepremensual, neto22, cuotadepre, sumacuotas As Decimal
        Dim mescompra As Integer
        ' contador counts the detail rows actually added. codactivo and codrevaluo hold the key of
        ' the current asset's REVALUO row for its UPDATE.
        Dim contador, codactivo, codrevaluo As Long
        Dim depreacu, cuotaactual As Decimal
        Dim tasadepre As Decimal

        Dim dar3 As SqlClient.SqlDataReader

        Dim newsql2 As String = "" 'Campo en donde voy a guardar las difrentes sentencias sql para actualizar
        Dim upsql As String


        'Direccion es un XML
        ds.ReadXml(Direccion)

        sql = ""

        Dim bd7 As New BD.ABD
        ' This connection stays busy with the main reader for the whole loop, so every write
        ' inside the loop opens its own connection.
        cnn = bd7.Abrir

        ' revaluoacumulado sums montoejercicio of the asset's earlier periods. CUOTADEPREANTERIOR
        ' sums the quotas of periods that start in the year before this one. SALDO2019 takes the
        ' 2019 period's neto only for assets bought before 2019, and is 0 otherwise. The company
        ' code is concatenated into the text, while the dates arrive as parameters.
        sql = "declare @fecini character(10), @fecfin character(10)  
set @fecini = @pfecini set @fecfin = @pfecfin 
 SELECT R.codusuario, R.codempresa, R.codsucursal, R.codrevaluo, 
R.codactivo, RTRIM(A.DESACTIVO) AS DESACTIVO, day(A.fecadquisicion) AS DIA, 
month(A.fecadquisicion) AS MES, year(A.fecadquisicion) AS ANHO, 
A.COSTO, CONVERT(VARCHAR(10),A.fecadquisicion,103) AS fecadquisicion ,  A.cohefiactual, A.cuentaactivo, 
ISNULL(A.VALORRESIDUAL, 0) AS VALORRESIDUAL, ISNULL(A.PORCENTAJEVALORRESIDUAL, 0) AS PORCENTAJEVALORRESIDUAL, 
isnull(V.CANTIDADANHO, 0) as CANTIDADANHO, 
ISNULL(R.ravaluoanterior, 0) AS RAVALUOANTERIOR, R.depreciaacumulada, R.valorrevaluo, 
R.montoejercicio, R.depreacuanterior, R.diferencia, R.cuotadepre, 
R.depreacu, 
rtrim(P.desplancuenta) as desplancuenta, 
R.neto, R.inicio, R.fin,  
isnull((select round(sum(montoejercicio),0) from revaluo rr where rr.codactivo=r.codactivo and rr.inicio < r.inicio),0) as revaluoacumulado, 
 isnull((select round(sum(CUOTADEPRE),0) from revaluo rr where rr.codactivo=r.codactivo and 
 rr.inicio >= DATEADD(yy, -1, r.inicio)
 and rr.inicio < DATEADD(yy, -1,r.FIN)),0) as CUOTADEPREANTERIOR ,
 YEAR(@fecini) AS ANHOEJERCICIO, 
CASE WHEN  year(A.fecadquisicion) < 2019 THEN (SELECT ISNULL(neto,0) FROM REVALUO R1 WHERE R1.CODACTIVO = R.CODACTIVO And YEAR(R1.INICIO) = 2019 And YEAR(R1.FIN) = 2019 
) ELSE 0 END AS SALDO2019 
FROM REVALUO R, ACTIVOFIJO A, VIDAUTIL V, PLANCUENTAS P, CENTROCOSTO C 
WHERE R.CODEMPRESA = " & EmpCodigo & " 
AND R.INICIO = cast(@fecini as datetime) 
AND R.FIN = cast(@fecfin as datetime) 
AND R.CODACTIVO = A.CODACTIVO 
AND A.CUENTAACTIVO = P.CODPLANCUENTA 
AND A.CODVIDAUTIL = V.CODVIDAUTIL 
AND A.CODCENTRO = C.CODCENTRO /*and desplancuenta like '%EQUIPOS DE INFORMATICA%'*/ "

        Dim DesdeContar As String = ""
        Dim HastaContar As String = ""
        ' The cost-center range applies only when both bounds are nonzero. The codes are first
        ' translated to their NUMCENTRO values, and those values are compared as a range. If
        ' exactly one bound is zero, no cost-center condition is added.
        If Desde_Centro_De_Costos <> 0 And
            Hasta_Centro_De_Costos <> 0 Then
            DesdeContar = Me.Funcion.Validar_Tabla("NUMCENTRO", "CENTROCOSTO", "CODCENTRO", Desde_Centro_De_Costos, EmpCodigo)
            HastaContar = Me.Funcion.Validar_Tabla("NUMCENTRO", "CENTROCOSTO", "CODCENTRO", Hasta_Centro_De_Costos, EmpCodigo)
            sql += " AND c.numcentro between @DesdeContar AND @HastaContar "
        End If

        If Desde_Centro_De_Costos = 0 And
            Hasta_Centro_De_Costos = 0 Then
            ' With no range chosen, cost center number '999' is excluded.
            sql += " AND c.numcentro <> '999' "
        End If


        ' Like the cost-center filter, the branch range is added only when both bounds are
        ' nonzero.
        If Desde_Sucursal <> 0 And
            Hasta_Sucursal <> 0 Then
            sql += " AND a.codsucursal between " & Desde_Sucursal & " AND " & Hasta_Sucursal & "" & ""
        End If

        If Deprecia_Este_Periodo = True Then
            ' Limits the report to assets acquired in fecini's year; for a start date in 2023,
            ' only assets bought in 2023 remain.
            sql += " AND year(A.fecadquisicion)  = " & CDate(fecini).Year & " "
        End If

        ' Ordering by account and then by acquisition date keeps the detail rows grouped by
        ' account.
        sql += "ORDER BY CUENTAACTIVO, ANHO, MES, DIA "

        ' Prefix repeated at the start of every statement in the update batch.
        upsql = " update revaluo set "

        Dim saldo As Decimal = 0D

        Dim Ruc, formularionro, nroorden2, rucContador, nomcontador As Object
        Try
        ' Company data comes from the first returned row. If there is none, these variables stay
        ' Nothing and the header cells that use them receive no value.
        dar3 = Me.Funcion.DatosEmpresa(EmpCodigo, SucCodigo)
        If dar3.Read Then
            Ruc = dar3!RUC
            formularionro = dar3!FORMULARIONRO
            nroorden2 = dar3!NROORDEN2
            rucContador = dar3!RUCCONTADOR
            nomcontador = dar3!NOMCONTADOR
        End If
        dar3.Close()

            cmd = New SqlClient.SqlCommand(sql, cnn)
            ' Null dates become empty strings. The cost-center parameters are always supplied,
            ' even when the range condition was not added to the text.
            cmd.Parameters.AddWithValue("@pfecini", If(fecini, ""))
            cmd.Parameters.AddWithValue("@pfecfin", If(fecfin, ""))
            cmd.Parameters.AddWithValue("@DesdeContar", If(DesdeContar, ""))
            cmd.Parameters.AddWithValue("@HastaContar", If(HastaContar, ""))
            ' A timeout this large leaves the query with no practical time limit.
            cmd.CommandTimeout = 999999999
            dar = cmd.ExecuteReader
            Try
                contador = 0
                While dar.Read()
                    'si el activo no es del periodo lo salto

                    If (Not Ver_Activos_del_Periodo And dar!ANHO <> CDate(fecini).Year) Or Ver_Activos_del_Periodo Then
                        ' When Ver_Activos_del_Periodo is False, assets acquired in fecini's year
                        ' are skipped; when it is True, every row is kept.
                        dr = ds.Tables("Detalle").NewRow

                        ' Val reads the leading number using a dot as the decimal separator, so
                        ' "1.05" gives 1.05. Otherwise the rate comes from DEPRECIACION for
                        ' fecini's year and month.
                        If cargacoeficiente = True Then
                            tasadepre = Val(coefi)
                        Else
                            tasadepre = Me.Funcion.ExecuteScalar("select isnull(tasadepre,0) from DEPRECIACION WHERE ANHODEPRE = " & Year(CDate(fecini)) & "  and  MESDEPRE = " & Month(CDate(fecini)) & " AND CODEMPRESA= " & EmpCodigo & " ")
                        End If

                        dr("Campo3") = ""

                        codrevaluo = dar!codrevaluo
                        codactivo = dar!codactivo
                        ' The residual value is reset for each asset, so a value from the previous
                        ' asset never carries over.
                        saldo = 0D

                        ' With a previous revaluation of 1,000,000 and a coefficient of 1.05, the
                        ' new balance is 1,050,000 and neto is 50,000. That increase is written
                        ' back as montoejercicio.
                        saldoactualanterior = (dar!RAVALUOANTERIOR * tasadepre)
                        neto = saldoactualanterior - dar!RAVALUOANTERIOR


                        ' An asset bought this year is carried at its prior value with no increase
                        ' when the period is not being depreciated.
                        If Deprecia_Este_Periodo = False And dar!ANHO = CDate(fecini).Year Then
                            saldoactualanterior = dar!RAVALUOANTERIOR
                            neto = 0
                        End If


                        ' All per-asset figures restart at zero, so a branch that does not set a
                        ' figure writes 0 for it.
                        sumacuotas = 0
                        cuotadepre = 0
                        cuotaactual = 0
                        depreacu = 0
                        neto22 = 0
                        cuotadepremensual = 0


                        ' Assets with no useful life skip depreciation entirely; see the Else
                        ' branch further down.
                        If dar!CANTIDADANHO > 0 Then
                            If Deprecia_Este_Periodo = True Then
                                ' Division binds before subtraction, so only the months left after
                                ' the purchase are removed as a fraction. Example: 5-year life,
                                ' bought in April 2023, period ending 2023: 5 - 0 - 8/12 ≈ 4.33.
                                cuotadepremensual = (dar!CANTIDADANHO - (Year(CDate(fecfin)) - dar!ANHO)) - (12 - dar!MES) / 12
                            Else
                                ' The current year is counted as remaining. Example: 5-year life,
                                ' bought in 2020, period ending 2023: 5 - 3 + 1 = 3.
                                cuotadepremensual = dar!CANTIDADANHO - (Year(CDate(fecfin)) - dar!ANHO)
                                cuotadepremensual += 1
                            End If

                            ' Positive means life remains, so this period gets a regular quota.
                            If cuotadepremensual > 0 Then
                                'Actualizo el valor residual para el activo actual
                                saldo = dar!VALORRESIDUAL
                                ' A stored residual value of zero is derived from cost times
                                ' percentage and saved on ACTIVOFIJO. Example: cost 10,000,000 at
                                ' 10% gives 1,000,000. Commas are replaced with dots so the number
                                ' forms a valid SQL literal.
                                If dar!VALORRESIDUAL = 0 Then
                                    saldo = (dar!COSTO * dar!PORCENTAJEVALORRESIDUAL) / 100
                                    sql4 = "UPDATE ACTIVOFIJO" & vbNewLine &
                                   "SET VALORRESIDUAL = " & saldo.ToString.Replace(",", ".") & vbNewLine &
                                   "WHERE CODACTIVO = " & dar!CODACTIVO

                                    ' This write uses its own connection because cnn is busy with
                                    ' the open reader. If it fails, a message is shown and the
                                    ' loop goes on.
                                    Dim bd6 As New BD.ABD
                                    cnn4 = bd6.Abrir
                                    cmd4 = New SqlClient.SqlCommand(sql4, cnn4)
                                    cmd4.CommandTimeout = 999999999
                                    Try
                                        cmd4.ExecuteNonQuery()

                                    Catch ex As Exception
                                        MsgBox("Ocurrio un error en la insercion del valor residual 1")

                                    End Try
                                    cnn4.Close()
                                End If


                                ' Actualizo en la revaluacion
                                If dar!RAVALUOANTERIOR <> 0 And dar!ANHOEJERCICIO >= 2020 Then
                                    ' For exercises from 2020 on with a prior revaluation, the
                                    ' residual value is recomputed from the percentage and stored
                                    ' again, replacing any nonzero stored value.
                                    saldo = (dar!COSTO * dar!PORCENTAJEVALORRESIDUAL) / 100
                                    sql4 = "UPDATE ACTIVOFIJO" & vbNewLine &
                                   "SET VALORRESIDUAL = " & saldo.ToString.Replace(",", ".") & vbNewLine &
                                   "WHERE CODACTIVO = " & dar!CODACTIVO

                                    Dim bd5 As New BD.ABD
                                    cnn4 = bd5.Abrir
                                    cmd4 = New SqlClient.SqlCommand(sql4, cnn4)
                                    cmd4.CommandTimeout = 999999999
                                    Try
                                        cmd4.ExecuteNonQuery()
                                    Catch ex As Exception
                                        MsgBox("Ocurrio un error en la insercion del valor residual 2")
                                    End Try
                                    cnn4.Close()
                                End If

                                'Agregue para el revaluo que es 2021 ( Contabilidad3 )

                                If Val(dar!ANHOEJERCICIO) >= 2020 Then

                                    ' From 2020 on, the residual value is excluded from the
                                    ' depreciable base. Example: (1,050,000 - 100,000) / 3 ≈
                                    ' 316,666.67. Before 2020, the whole revalued balance is
                                    ' spread over the remaining years.
                                    cuotadepre = (saldoactualanterior - saldo) / cuotadepremensual
                                Else

                                    cuotadepre = saldoactualanterior / cuotadepremensual
                                End If

                                ' The stored accumulated depreciation becomes depreacuanterior in
                                ' the update and Numero11 in the report.
                                sumacuotas = dar!depreciaacumulada
                                ' An asset bought this year receives no quota when the period is
                                ' not being depreciated.
                                If Not Deprecia_Este_Periodo And dar!ANHO = CDate(fecini).Year Then
                                    cuotadepre = 0
                                End If


                                depreacu = sumacuotas + cuotadepre ' depre actual +? depre acumulada total
                                mescompra = dar!MES
                                neto22 = saldoactualanterior - cuotadepre  ' neto del sistema ( Total Revaluo - cuota de depre )
                                ' When the quota consumes the whole balance, the net cell shows
                                ' the residual value only for assets bought in earlier years.
                                If neto22 = 0 Then

                                    If dar!ANHO = CDate(fecini).Year Then
                                        dr("Campo3") = ""

                                    Else
                                        If saldo > 0 Then
                                            dr("Numero16") = saldo
                                            dr("Campo3") = ""

                                        Else
                                            dr("Numero16") = saldo

                                        End If

                                    End If
                                Else
                                    dr("Campo3") = ""
                                End If
                                ' In the final year of life, the net shown is the previous
                                ' revaluation less the previous year's quotas when a residual
                                ' value exists. Otherwise the asset is marked as fully
                                ' depreciated.
                                If cuotadepremensual = 1 Then
                                    If saldo > 0 Then
                                        dr("Numero16") = CDec(dar!RAVALUOANTERIOR) - CDec(dar!CUOTADEPREANTERIOR)
                                        dr("Campo3") = ""
                                    Else
                                        dr("Campo3") = "BIEN DEPRECIADO"
                                    End If

                                End If
                                If Not Deprecia_Este_Periodo Then
                                    ' Leaves the years remaining after this period. Example: 3
                                    ' becomes 2, which is shown as Numero15 and tested again
                                    ' below.
                                    cuotadepremensual -= 1
                                End If
                            Else
                                ' Reached when the remaining life is zero or negative.
                                If sumacuotas >= 0 Or saldoactualanterior >= 0 Then

                                    If cuotadepremensual >= 0 Then
                                        If cuotadepremensual = 0 Then
                                            ' With life exactly used up, a base quota is the
                                            ' balance over the life years. Example: 1,200,000 over
                                            ' 5 gives 240,000.
                                            cuotadepre = saldoactualanterior / dar!CANTIDADANHO
                                            mescompra = dar!MES

                                            If Year(CDate(fecfin)) = dar!ANHO Then
                                                If Deprecia_Este_Periodo = True Then
                                                    ' In the acquisition year, only the months after
                                                    ' purchase count. Example: bought in March, so
                                                    ' 240,000 × 9/12 = 180,000.
                                                    cuotadepre = (cuotadepre * (12 - mescompra)) / 12
                                                    depreacu = Round((sumacuotas / dar!CANTIDADANHO) + cuotadepre, 0)
                                                Else
                                                    cuotadepre = 0
                                                End If
                                            Else
                                                depreacu = Round((sumacuotas / dar!CANTIDADANHO) + cuotadepre, 0)
                                            End If

                                            neto22 = saldoactualanterior - depreacu
                                            ' The quota absorbs whatever net remains, so the asset
                                            ' closes at zero. Example: 1,200,000 - 240,000 =
                                            ' 960,000, so the quota becomes 1,200,000, accumulated
                                            ' becomes 1,200,000 and net becomes 0.
                                            cuotadepre = cuotadepre + neto22
                                            depreacu = cuotadepre
                                            neto22 = 0
                                            If saldo >= 0 Then

                                                dr("Numero16") = CDec(dar!RAVALUOANTERIOR) - CDec(dar!CUOTADEPREANTERIOR)
                                                dr("Campo3") = ""
                                            Else
                                                dr("Campo3") = "BIEN DEPRECIADO"

                                            End If

                                        End If

                                    Else


                                        ' A negative remaining life zeroes every figure, including
                                        ' the rate, so nothing is revalued or depreciated.
                                        saldoactualanterior = 0
                                        sumacuotas = 0
                                        cuotaactual = 0
                                        neto = 0
                                        tasadepre = 0
                                        cuotadepremensual = 0
                                        cuotadepre = 0
                                        depreacu = 0
                                        neto22 = 0
                                    End If

                                Else
                                    saldoactualanterior = 0
                                    sumacuotas = 0
                                    cuotaactual = 0
                                    neto = 0
                                    tasadepre = 0
                                    cuotadepremensual = 0
                                    cuotadepre = 0
                                    depreacu = 0
                                    neto22 = 0
                                    If saldo > 0 Then
                                        dr("Numero16") = CDec(dar!RAVALUOANTERIOR) - CDec(dar!CUOTADEPREANTERIOR)
                                        dr("Campo3") = ""

                                    Else
                                        dr("Numero16") = CDec(dar!RAVALUOANTERIOR) - CDec(dar!CUOTADEPREANTERIOR)

                                    End If

                                End If

                            End If
                        Else
                            ' With no useful life, nothing is depreciated and the net book value
                            ' equals the revalued balance.
                            sumacuotas = 0
                            cuotaactual = 0
                            cuotadepremensual = 0
                            cuotadepre = 0
                            neto22 = saldoactualanterior
                            dr("Campo3") = ""

                        End If

                        dr("Campo1") = dar!DESACTIVO
                        dr("Campo2") = dar!DESPLANCUENTA

                        ' fecadquisicion arrives as dd/mm/yyyy text (style 103). Converting it to
                        ' Date therefore depends on the current culture reading that order.
                        Dim da As Date = dar!fecadquisicion
                        dr("Campo4") = da
                        dr("Numero1") = dar!DIA
                        dr("Numero2") = dar!MES
                        dr("Numero3") = dar!ANHO
                        dr("Numero4") = dar!COSTO
                        dr("Numero5") = dar!CANTIDADANHO

                        dr("Numero19") = dar!SALDO2019

                        ' Assets bought this period that are shown but not depreciated report only
                        ' the prior revaluation, the rate and the remaining years; the other
                        ' amounts are zero.
                        If Ver_Activos_del_Periodo = True And dar!ANHO = CDate(fecini).Year And Deprecia_Este_Periodo = False Then
                            If Year(CDate(dar!fecadquisicion)) = Year(CDate(dar!fin)) Then
                                dr("Numero6") = 0
                            Else
                                dr("Numero6") = dar!RAVALUOANTERIOR
                            End If

                            dr("Numero7") = 0
                            dr("Numero8") = tasadepre
                            dr("Numero9") = 0
                            dr("Numero10") = 0
                            dr("Numero11") = 0
                            dr("Numero12") = 0
                            dr("Numero13") = 0
                            dr("Numero14") = 0
                            dr("Numero15") = cuotadepremensual
                            If saldo > 0 Then
                                dr("Numero16") = CDec(dar!RAVALUOANTERIOR) - CDec(dar!CUOTADEPREANTERIOR)
                            Else
                                dr("Numero16") = dar!RAVALUOANTERIOR
                            End If


                            dr("Numero17") = dar!cuentaactivo
                        Else
                            '            'Numero6 - Total de Revaluo anterior anterior 
                            '            'Numero7 - Depre acumulada anterior
                            '            'Numero9 - Total de revaluo anterior 
                            '            'Numero10 - Monto de ejercicio, 
                            '            'Numero11 - Depre Anterior
                            '            'Numero12 - diferencia
                            '            'Numero13 - cuota de depre
                            '            'Numero14 - depre acumulada
                            '            'Numero15 - Meses depreciables
                            '            'Numero16 - Total 
                            If Year(CDate(dar!fecadquisicion)) = Year(CDate(dar!fin)) Then
                                ' An asset bought in the year the period ends has no prior
                                ' revaluation to show.
                                dr("Numero6") = 0
                            Else
                                dr("Numero6") = dar!RAVALUOANTERIOR
                            End If

                            dr("Numero7") = dar!depreciaacumulada

                            ' Covers an asset whose life ends exactly in this year. Example:
                            ' bought in 2018 with a 5-year life, for a 2023 period.
                            If dr("Campo3") = "BIEN DEPRECIADO" And cuotadepremensual = 0 And dar!anho + dar!CANTIDADANHO = CDate(fecini).Year Then
                                dr("Numero6") = dar!RAVALUOANTERIOR

                                dr("Numero7") = dar!depreciaacumulada
                            Else
                                If cuotadepremensual > 0 Then
                                    If Year(CDate(dar!fecadquisicion)) = Year(CDate(dar!fin)) Then
                                        dr("Numero6") = 0
                                    Else
                                        dr("Numero6") = dar!RAVALUOANTERIOR
                                    End If

                                    dr("Numero7") = dar!depreciaacumulada 'envio el valor de la depreciacion
                                Else
                                    ' And binds tighter than Or, so this reads as sumacuotas >= 0
                                    ' Or (saldoactualanterior >= 0 And cuotadepremensual = 0).
                                    If sumacuotas >= 0 Or saldoactualanterior >= 0 And cuotadepremensual = 0 Then
                                        dr("Numero6") = dar!RAVALUOANTERIOR
                                        dr("Numero7") = dar!depreciaacumulada 'envio el valor de la depreciacion
                                    Else
                                        dr("Numero6") = 0
                                        dr("Numero7") = 0
                                    End If
                                End If
                            End If

                            dr("Numero8") = tasadepre
                            '            'Numero9 - Total de Revaluo anterior( Campo1)  
                            dr("Numero9") = saldoactualanterior   'Campo 1
                            '            'Numero10 - Monto de ejercicio, 
                            dr("Numero10") = neto
                            '            'Numero11 - Depre Anterior
                            dr("Numero11") = sumacuotas
                            '            'Numero12 - diferencia
                            dr("Numero12") = cuotaactual
                            '            'Numero13 - cuota de depre
                            dr("Numero13") = cuotadepre
                            '            'Numero14 - depre acumulada
                            If depreacu = 0 Then
                                ' When no accumulated depreciation was computed, the cost is shown
                                ' in its place.
                                dr("Numero14") = dar!COSTO
                            Else
                                dr("Numero14") = depreacu
                            End If

                            '            'Numero15 - Meses depreciables
                            dr("Numero15") = cuotadepremensual
                            '            'Numero16 - Neto Contable  
                            If saldo > 0 Then
                                ' With a residual value, the net is the previous revaluation less
                                ' the previous year's quotas, and any fully-depreciated mark is
                                ' cleared.
                                dr("Numero16") = dar!RAVALUOANTERIOR - dar!CUOTADEPREANTERIOR
                                dr("Campo3") = ""

                            Else
                                If cuotadepremensual < 0 Then
                                    dr("Campo3") = "BIEN DEPRECIADO"
                                End If

                            End If

                            ' An asset with no residual percentage and life remaining uses the
                            ' same net formula, which overrides the earlier cases.
                            If saldo = 0 And dar!PORCENTAJEVALORRESIDUAL = 0 And cuotadepremensual > 0 Then
                                dr("Numero16") = CDec(dar!RAVALUOANTERIOR) - CDec(dar!CUOTADEPREANTERIOR)
                                dr("Campo3") = ""


                            End If
                            '            'Numero17 - Cuenta Contable  
                            dr("Numero17") = dar!cuentaactivo
                            ' The residual percentage is shown only on this branch.
                            dr("Numero18") = dar!PORCENTAJEVALORRESIDUAL
                        End If

                        ' Counts only the rows that passed the period filter; it becomes the
                        ' header's Numero1.
                        contador += 1

                        ' Shows the sum of montoejercicio from earlier periods, as computed by the
                        ' query.
                        dr("Numero20") = dar.Item("RevaluoAcumulado")


                        ' Exhausted life overrides the earlier cells: the quota is zero and the
                        ' accumulated amount comes from the stored row. Assets bought after 2019
                        ' keep their residual value as net; older ones show 0 and are marked
                        ' depreciated.
                        If cuotadepremensual <= 0 Then
                            dr("Numero13") = 0
                            dr("Numero14") = dar.Item("depreciaacumulada")
                            If Date.Parse(dar("FecAdquisicion")).Year > 2019 Then
                                dr("Numero16") = (dar!COSTO * dar!PORCENTAJEVALORRESIDUAL) / 100
                            Else
                                dr("Numero16") = 0
                                dr("Campo3") = "BIEN DEPRECIADO"

                            End If

                        End If


                        ' The row is added only after every cell, including the overrides above,
                        ' has been set.
                        ds.Tables("Detalle").Rows.Add(dr)

                        ' Only valorrevaluo and depreacu are rounded to candecimales before
                        ' writing; the other figures are written unrounded. Reemplazar turns a
                        ' comma decimal separator into a dot for SQL.
                        saldoactualanterior = Math.Round(saldoactualanterior, candecimales)

                        depreacu = Math.Round(depreacu, candecimales)
                        ' Statements are appended one after another with only line breaks between
                        ' them, and they run as one batch later. The UPDATE ... FROM alias form
                        ' matches exactly one period, asset, revaluation code and company.
                        newsql2 += upsql & " valorrevaluo = " & Global.Funcion.Cadenas.Reemplazar(saldoactualanterior, ",", ".") & ", " & vbNewLine &
                            "montoejercicio =  " & Global.Funcion.Cadenas.Reemplazar(neto, ",", ".") & ", " & vbNewLine &
                            "depreacuanterior =  " & Global.Funcion.Cadenas.Reemplazar(sumacuotas, ",", ".") & ", " & vbNewLine &
                            "diferencia =  " & Global.Funcion.Cadenas.Reemplazar(cuotaactual, ",", ".") & ", " & vbNewLine &
                            "cuotadepre =  " & Global.Funcion.Cadenas.Reemplazar(cuotadepre, ",", ".") & ", " & vbNewLine &
                            "depreacu =  " & Global.Funcion.Cadenas.Reemplazar(depreacu, ",", ".") & ", " & vbNewLine &
                            "neto =  " & Global.Funcion.Cadenas.Reemplazar(neto22, ",", ".") & " " & vbNewLine &
                            "FROM REVALUO R WHERE  " & vbNewLine &
                            "R.INICIO = @pfecini " & vbNewLine &
                            "AND R.FIN = @pfecfin " & vbNewLine &
                            "AND R.CODACTIVO = " & codactivo & " " & vbNewLine &
                            "AND R.CODREVALUO = " & codrevaluo & " " & vbNewLine &
                            "AND R.CODEMPRESA = " & EmpCodigo & "  " & vbNewLine

                    End If

                End While

                'Cabecera
                dr = ds.Tables("Cabecera").NewRow()
                ' The day, month and year of each period bound go into separate header cells.
                dr("Campo8") = CDate(fecini).Day           'fDia
                dr("Campo9") = CDate(fecini).Month
                dr("Campo10") = CDate(fecini).Year
                dr("Campo11") = CDate(fecfin).Day           'fDia
                dr("Campo12") = CDate(fecfin).Month
                dr("Campo13") = CDate(fecfin).Year


                ' Company name, RUC and representative are looked up in EMPRESA by the company
                ' code.
                dr("Campo1") = Me.Funcion.Descripcion_Tabla("NOMCONTRIBUYENTE", "EMPRESA", "CODEMPRESA", EmpCodigo, EmpCodigo)
                dr("Campo3") = formularionro
                dr("Campo4") = nroorden2
                dr("Campo2") = Me.Funcion.Descripcion_Tabla("RUCCONTRIBUYENTE", "EMPRESA", "CODEMPRESA", EmpCodigo, EmpCodigo)
                dr("Campo5") = Me.Funcion.Descripcion_Tabla("NOMREPRESENTANTE", "EMPRESA", "CODEMPRESA", EmpCodigo, EmpCodigo)
                dr("Campo7") = nomcontador
                dr("Campo14") = rucContador
                dr("Campo6") = Me.Funcion.Descripcion_Tabla("RUCREPRESENTANTE", "EMPRESA", "CODEMPRESA", EmpCodigo, EmpCodigo)
                Dim dessucursal As String = Me.Funcion.Descripcion_Tabla("DESSUCURSAL", "SUCURSAL", "CODSUCURSAL", Desde_Sucursal, EmpCodigo)
                Dim hasucursal As String = Me.Funcion.Descripcion_Tabla("DESSUCURSAL", "SUCURSAL", "CODSUCURSAL", Hasta_Sucursal, EmpCodigo)
                Dim descentro As String = Me.Funcion.Descripcion_Tabla("DESCENTRO", "CENTROCOSTO", "CODCENTRO", Desde_Centro_De_Costos, EmpCodigo)
                Dim hacentro As String = Me.Funcion.Descripcion_Tabla("DESCENTRO", "CENTROCOSTO", "CODCENTRO", Hasta_Centro_De_Costos, EmpCodigo)
                ' The detail row count is shown in the header.
                dr("Numero1") = contador

                ds.Tables("Cabecera").Rows.Add(dr)

                dar.Close()

                ' The batch is empty when no detail row was produced, so nothing is executed.
                If newsql2 <> "" Then
                    Dim bd4 As New BD.ABD
                    cnn2 = bd4.Abrir
                    cmd2 = New SqlClient.SqlCommand(newsql2, cnn2)
                    ' Every statement in the batch shares these two date parameters.
                    cmd2.Parameters.AddWithValue("@pfecini", If(fecini, ""))
                    cmd2.Parameters.AddWithValue("@pfecfin", If(fecfin, ""))
                    cmd2.CommandTimeout = 999999999

                    Try
                        cmd2.ExecuteNonQuery()
                    Catch ex As Exception
                        ' A failure shows the query, the batch and the exception. No row of the
                        ' batch is retried, and the DataSet is still returned.
                        MsgBox(sql & vbNewLine & newsql2 & vbNewLine & ex.Message & vbNewLine & ex.ToString)
                    End Try

                    cnn2.Close()
                End If


            Catch ex As Exception
                ' Catches errors from the query or the loop and shows the SQL built so far.
                MsgBox(sql & vbNewLine &
                                newsql2 & vbNewLine & ex.Message & vbNewLine & ex.ToString)
            Finally
                ' Closes the reader and the main connection whether the loop finished or failed.
                dar.Close()
                cnn.Close()
            End Try
        Catch ex As Exception
            ' Also covers failures while reading company data, before the main query runs.
            MsgBox(sql & vbNewLine & ex.Message & vbNewLine & ex.ToString)
        Finally
            cnn.Close()
        End Try

        ' The DataSet is returned even after an error, so it may hold only the rows added before
        ' the failure.
        Return ds

    End Function

End Class
