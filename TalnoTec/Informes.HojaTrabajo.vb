' Builds a fixed-asset revaluation and depreciation worksheet for one company and period. It loads
' a report DataSet from an XML file and reads each asset's revaluation record from SQL Server. For
' each asset it recomputes the updated value, this year's depreciation charge, the accumulated
' depreciation and the net value, adding one Detalle row per asset and one Cabecera summary row at
' the end. While reading, it builds one UPDATE statement per asset into a single string, and after
' the reader closes that batch runs on a second connection to write the figures back to revaluo.
' The start and end dates arrive as text and are bound as @fechaInicio and @fechaFin in both the
' query and the update batch.
Imports BD
Imports Cadenas = Funcion.Cadenas
Imports System.Data.SqlClient

Partial Public Class Informes


    ''' <summary>
    ''' Direccion must point to XML that defines the Detalle and Cabecera tables with Campo and
    ''' Numero columns. A range filter applies only when both of its bounds are nonzero.
    ''' cargacoeficiente makes the coefi text override each asset's stored coefficient.
    ''' Deprecia_Este_Periodo decides whether assets acquired in the start year get a charge, and
    ''' Ver_Activos_del_Periodo decides whether those assets are listed at all.
    ''' </summary>
    Public Function InfHojaTrabajo(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String, ByVal fecini As String, ByVal fecfin As String, ByVal candecimales As Integer, ByVal Desde_Centro_De_Costos As Long, ByVal Hasta_Centro_De_Costos As Long, ByVal Desde_Sucursal As Long, ByVal Hasta_Sucursal As Long, ByVal cargacoeficiente As Boolean, ByVal coefi As String, ByVal Deprecia_Este_Periodo As Boolean, ByVal Ver_Activos_del_Periodo As Boolean) As DataSet

        Dim ds As New DataSet
        Dim blanco As String = " "
        Dim fila As Integer
        Dim periodo As Integer
        Dim revaluado As Decimal
        Dim Actualizaciondevalores As Decimal
        Dim revaluoanterior As Decimal
        Dim depreciacionacumuladaenelejercicio As Decimal
        Dim montodepreciaaodeeltotalrevaluado As Decimal
        Dim netoporcorregirrevaluado As Decimal
        Dim montoejercicio As Decimal
        Dim Depreciacumul As Decimal
        Dim ctadeprec As Decimal
        Dim Revaluoacumulado As Decimal
        Dim sqlinsert As String = ""
        Dim CodRev, activo As Long


        ' After loading, the Detalle and Cabecera tables must exist, because ds.Tables(name)
        ' returns Nothing for a missing table and the later NewRow calls would then fail.
        ds.ReadXml(Direccion)

        Dim updateRevaluo, campo, campo15, campo16, campo17 As String
        Dim dRow As DataRow

        Dim conexion As New ABD

        cnn = conexion.Abrir
        sql = ""


        ' Rows must match R.INICIO and R.FIN exactly after the text dates are cast to datetime.
        ' The revaluoacumulado subquery sums the rounded montoejercicio of the same asset's
        ' earlier periods (inicio before this one), giving 0 when there are none.
        sql = "declare @fecini character(10), @fecfin character(10)  " & vbCrLf & _
            "set @fecini = @fechaInicio set @fecfin = @fechaFin " & vbCrLf & _
            " SELECT R.codusuario, R.codempresa, R.codsucursal, R.codrevaluo, " & vbCrLf & _
            "R.codactivo, RTRIM(A.DESACTIVO) AS DESACTIVO, day(A.fecadquisicion) AS DIA, " & vbCrLf & _
            "month(A.fecadquisicion) AS MES, year(A.fecadquisicion) AS ANHO, " & vbCrLf & _
            "A.COSTO, A.fecadquisicion,  A.cohefiactual, A.cuentaactivo, V.CANTIDADANHO, " & vbCrLf & _
            "R.ravaluoanterior, R.depreciaacumulada, R.valorrevaluo, " & vbCrLf & _
           "R.montoejercicio, R.depreacuanterior, R.diferencia, R.cuotadepre, " & vbCrLf & _
           "R.depreacu, " & vbCrLf & _
            "rtrim(P.desplancuenta) as desplancuenta, " & vbCrLf & _
            "R.neto, R.inicio, R.fin,  " & vbCrLf & _
            "isnull((select round(sum(montoejercicio),0) from revaluo rr where rr.codactivo=r.codactivo and rr.inicio < r.inicio),0) as revaluoacumulado " & vbCrLf & _
            "FROM REVALUO R, ACTIVOFIJO A, VIDAUTIL V, PLANCUENTAS P, CENTROCOSTO C " & vbCrLf & _
           "WHERE R.CODEMPRESA = " & EmpCodigo & " " & vbCrLf & _
           "AND R.INICIO = cast(@fecini as datetime) " & vbCrLf & _
           "AND R.FIN = cast(@fecfin as datetime) " & vbCrLf & _
           "AND R.CODACTIVO = A.CODACTIVO " & vbCrLf & _
           "AND A.CUENTAACTIVO = P.CODPLANCUENTA " & vbCrLf & _
           "AND A.CODVIDAUTIL = V.CODVIDAUTIL " & vbCrLf & _
           "AND A.CODCENTRO = C.CODCENTRO "

        Dim Desde, Hasta As String
        ' The cost-centre codes are first translated into NUMCENTRO values, so the range compares
        ' centre numbers, not CODCENTRO keys.
        If Not Desde_Centro_De_Costos = 0 And Not Hasta_Centro_De_Costos = 0 Then
            Desde = Funcion.Validar_Tabla("NUMCENTRO", "CENTROCOSTO", "CODCENTRO", Desde_Centro_De_Costos, EmpCodigo)
            Hasta = Funcion.Validar_Tabla("NUMCENTRO", "CENTROCOSTO", "CODCENTRO", Hasta_Centro_De_Costos, EmpCodigo)
            sql = sql & " AND c.numcentro between @DesdeCentro AND @HastaCentro "
        End If

        If Not Desde_Sucursal = 0 And Not Hasta_Sucursal = 0 Then
            ' Branch codes are compared against the asset's own branch, not the revaluation
            ' record's branch.
            sql = sql & " AND a.codsucursal between " & Desde_Sucursal & " AND " & Hasta_Sucursal & ""
        End If

        ' Sorting by account and then by acquisition year, month and day keeps each account's
        ' assets together in purchase order.
        sql = sql & "ORDER BY CUENTAACTIVO, ANHO, MES, DIA "


        updateRevaluo = " update revaluo set "
        '*************************************************datos de la empresa*************************************************
        Dim dar1 As SqlDataReader
        ' If the company row is missing, all three values stay Nothing and reach the header as
        ' empty cells. FORMULARIONRO receives the RUC column, and NROORDEN receives the
        ' FORMULARIONRO column.
        dar1 = Funcion.DatosEmpresa(EmpCodigo, SucCodigo)
        Dim NROORDEN As Object
        Dim NROORDEN2 As Object
        Dim FORMULARIONRO As Object
        If dar1.Read Then
            FORMULARIONRO = dar1("RUC")
            NROORDEN = dar1("FORMULARIONRO")
            NROORDEN2 = dar1("NROORDEN2")
        End If
        dar1.Close()
        '*************************************************datos de la empresa*************************************************
        Try
            cmd = New SqlCommand(sql, cnn)
            ' If(x, "") sends an empty string instead of Nothing. Both centre parameters are
            ' always added, and they are simply unreferenced when no centre filter was appended.
            cmd.Parameters.AddWithValue("@fechaInicio", If(fecini, ""))
            cmd.Parameters.AddWithValue("@fechaFin", If(fecfin, ""))
            cmd.Parameters.AddWithValue("@DesdeCentro", If(Desde, ""))
            cmd.Parameters.AddWithValue("@HastaCentro", If(Hasta, ""))
            dar = cmd.ExecuteReader
            Try
                Dim contador As Long = 0

                While dar.Read

                    ' When Ver_Activos_del_Periodo is False, assets acquired in the start date's
                    ' year are skipped entirely and get neither a row nor an update.
                    If (Ver_Activos_del_Periodo = False And dar("ANHO") <> CDate(fecini).Year) Or Ver_Activos_del_Periodo = True Then
                    dRow = ds.Tables("Detalle").NewRow
                    If cargacoeficiente = True Then
                        ' Val reads the leading numeric part of coefi using a period as the
                        ' decimal mark. Text with no leading number yields 0, which would zero the
                        ' updated value.
                        revaluado = Val(coefi)
                    Else
                        revaluado = dar("cohefiactual")
                    End If

                    ' Campo3 holds the status label and starts empty for every asset.
                    dRow("Campo3") = ""
                    CodRev = dar("codrevaluo")
                    activo = dar("codactivo")

                    If activo = 1033 Then
                            activo = dar("codactivo")
                    End If

                        ' The updated value is the previous revaluation times the coefficient, and
                        ' the increase is the period's revaluation amount. For example, 1,000,000
                        ' × 1.05 gives 1,050,000, so montoejercicio is 50,000.
                        Actualizaciondevalores = dar("RAVALUOANTERIOR") * revaluado
                        montoejercicio = Actualizaciondevalores - dar("RAVALUOANTERIOR")
                        ' An asset acquired in the start year with no charge this period keeps its
                        ' previous value and gets no revaluation increase.
                        If Deprecia_Este_Periodo = False And dar("ANHO") = CDate(fecini).Year Then
                            Actualizaciondevalores = dar("RAVALUOANTERIOR")
                            montoejercicio = 0
                        End If

                        ' These variables are declared outside the loop, so they are reset here;
                        ' otherwise branches that don't assign them would carry over the previous
                        ' asset's figures.
                        depreciacionacumuladaenelejercicio = 0
                        ctadeprec = 0
                        Depreciacumul = 0
                        Revaluoacumulado = 0
                        netoporcorregirrevaluado = 0
                        montodepreciaaodeeltotalrevaluado = 0

                    ' Branches on the useful life in years: a positive life computes the remaining
                    ' years, and zero or less means the asset is not depreciated.
                    If dar("CANTIDADANHO") > 0 Then  ''DEPRECIADO  
                            If Deprecia_Este_Periodo = True Then
                                ' Remaining life counts the acquisition year as a partial year.
                                ' For a 5-year life, acquired in March 2020, with an end date in
                                ' 2022: 5 − 2 − 9/12 = 2.25.
                                montodepreciaaodeeltotalrevaluado = dar("CANTIDADANHO") - (Year(CDate(fecfin)) - dar("ANHO")) - ((12 - dar("MES")) / 12)
                            Else
                                ' Without this period's charge the acquisition year counts as a
                                ' whole year. The same asset gives 5 − 2 + 1 = 4.
                                montodepreciaaodeeltotalrevaluado = dar("CANTIDADANHO") - (Year(CDate(fecfin)) - dar("ANHO"))
                                montodepreciaaodeeltotalrevaluado = montodepreciaaodeeltotalrevaluado + 1
                            End If
                            If montodepreciaaodeeltotalrevaluado > 0 Then
                                If activo = 1430 Then
                                    activo = dar("codactivo")
                                End If
                                ' This year's charge spreads the updated value over the remaining
                                ' years, e.g. 1,050,000 / 2.25 = 466,666.67.
                                Depreciacumul = Actualizaciondevalores / montodepreciaaodeeltotalrevaluado
                                depreciacionacumuladaenelejercicio = dar("depreciaacumulada")
                                If Deprecia_Este_Periodo = False And dar("ANHO") = CDate(fecini).Year Then
                                    Depreciacumul = 0
                                End If
                                ' The new accumulated depreciation is the prior accumulated figure
                                ' from the record plus this year's charge.
                                Revaluoacumulado = depreciacionacumuladaenelejercicio + Depreciacumul
                                periodo = dar("MES")
                                netoporcorregirrevaluado = Actualizaciondevalores - Depreciacumul
                                ' A zero net value is labelled as depreciated, except for assets
                                ' acquired in the start year.
                                If netoporcorregirrevaluado = 0 Then
                                    If dar("ANHO") = CDate(fecini).Year Then
                                        dRow("Campo3") = ""
                                    Else
                                        dRow("Campo3") = "BIEN DEPRECIADO"
                                    End If
                                Else
                                    dRow("Campo3") = ""
                                End If
                                ' A remaining life of exactly one year also marks the asset as
                                ' depreciated, whatever its net value.
                                If montodepreciaaodeeltotalrevaluado = 1 Then
                                    dRow("Campo3") = "BIEN DEPRECIADO"
                                End If
                                If Deprecia_Este_Periodo = False Then
                                    ' Without this period's charge the reported remaining life
                                    ' drops by one, so the example of 4 years is stored as 3.
                                    montodepreciaaodeeltotalrevaluado = montodepreciaaodeeltotalrevaluado - 1
                                End If
                            Else
                                If depreciacionacumuladaenelejercicio >= 0 Or Actualizaciondevalores >= 0 Then  ''ultimo año
                                    ' A negative remaining life means the useful life ended before
                                    ' this year, so every amount is zeroed and the asset is
                                    ' labelled depreciated.
                                    If montodepreciaaodeeltotalrevaluado < 0 Then
                                        revaluado = 0
                                        depreciacionacumuladaenelejercicio = 0
                                        ctadeprec = 0
                                        Actualizaciondevalores = 0
                                        montoejercicio = 0
                                        montodepreciaaodeeltotalrevaluado = 0
                                        Depreciacumul = 0
                                        Revaluoacumulado = 0
                                        netoporcorregirrevaluado = 0
                                        dRow("Campo3") = "BIEN DEPRECIADO"
                                    Else
                                        ' A remaining life of exactly zero is the final year, in
                                        ' which the charge is sized so the net value ends at zero.
                                        If montodepreciaaodeeltotalrevaluado = 0 Then
                                            Depreciacumul = Actualizaciondevalores / dar("CANTIDADANHO")
                                            periodo = dar("MES")
                                            If Year(CDate(fecfin)) = dar("ANHO") Then
                                                If Deprecia_Este_Periodo = True Then
                                                    ' The last-year charge is prorated by the months
                                                    ' after the acquisition month. For acquisition month
                                                    ' 4 it becomes 8/12 of the annual share.
                                                    Depreciacumul = (Depreciacumul * (12 - periodo)) / 12
                                                    Revaluoacumulado = Math.Round(depreciacionacumuladaenelejercicio / dar("CANTIDADANHO") + Depreciacumul, 0)
                                                Else
                                                    Depreciacumul = 0
                                                End If
                                            Else
                                                Revaluoacumulado = Math.Round(depreciacionacumuladaenelejercicio / dar("CANTIDADANHO") + Depreciacumul, 0)
                                            End If
                                            ' Whatever the rounded figure left undepreciated is
                                            ' added to the charge. With a value of 120,000 and a
                                            ' 5-year life, the charge is 24,000, the net is
                                            ' 96,000, and the charge becomes 120,000. The
                                            ' accumulated figure then equals the full value and
                                            ' the net is set to 0.
                                            netoporcorregirrevaluado = Actualizaciondevalores - Revaluoacumulado
                                            Depreciacumul = Depreciacumul + netoporcorregirrevaluado
                                            Revaluoacumulado = Depreciacumul
                                            netoporcorregirrevaluado = 0
                                            dRow("Campo3") = "BIEN DEPRECIADO"
                                        End If
                                    End If
                                Else
                                    revaluado = 0
                                    depreciacionacumuladaenelejercicio = 0
                                    ctadeprec = 0
                                    Actualizaciondevalores = 0
                                    montoejercicio = 0
                                    montodepreciaaodeeltotalrevaluado = 0
                                    Depreciacumul = 0
                                    Revaluoacumulado = 0
                                    netoporcorregirrevaluado = 0
                                    dRow("Campo3") = "BIEN DEPRECIADO"
                                End If
                            End If
                        Else
                            ' With no useful life there is no depreciation, so the net equals the
                            ' whole updated value.
                            depreciacionacumuladaenelejercicio = 0
                            ctadeprec = 0
                            montodepreciaaodeeltotalrevaluado = 0
                            Depreciacumul = 0
                            netoporcorregirrevaluado = Actualizaciondevalores
                            dRow("Campo3") = "" ''BIEN NO DEPRECIADO
                        End If

                        dRow("Campo1") = dar("DESACTIVO")
                        dRow("Campo2") = dar("DESPLANCUENTA")
                        Dim fecha1 As Date
                        fecha1 = dar("fecadquisicion")
                        dRow("Campo4") = fecha1
                        dRow("Numero1") = dar("DIA")
                        dRow("Numero2") = dar("MES")
                        dRow("Numero3") = dar("ANHO")
                        dRow("Numero4") = dar("COSTO")
                        dRow("Numero5") = dar("CANTIDADANHO")
                        ' For a newly acquired asset shown without a charge, only the previous
                        ' value, coefficient, remaining life and net (the previous value) are
                        ' filled in, and the depreciation columns are 0.
                        If Ver_Activos_del_Periodo = True And dar("ANHO") = CDate(fecini).Year And Deprecia_Este_Periodo = False Then
                            dRow("Numero6") = dar("RAVALUOANTERIOR")
                            dRow("Numero7") = 0
                            dRow("Numero8") = revaluado
                            dRow("Numero9") = 0
                            dRow("Numero10") = 0
                            dRow("Numero11") = 0
                            dRow("Numero12") = 0
                            dRow("Numero13") = 0
                            dRow("Numero14") = 0
                            dRow("Numero15") = montodepreciaaodeeltotalrevaluado
                            dRow("Numero16") = dar("RAVALUOANTERIOR")
                            dRow("Numero17") = dar("cuentaactivo")
                        Else
                            dRow("Numero6") = dar("RAVALUOANTERIOR")
                            dRow("Numero7") = dar("depreciaacumulada")
                            ' Most branches below report the record's previous value and
                            ' accumulated depreciation; only the last else reports zeros.
                            If dRow("Campo3") = "BIEN DEPRECIADO" And montodepreciaaodeeltotalrevaluado = 0 And dar("anho") + dar("CANTIDADANHO") = CDate(fecini).Year Then
                                dRow("Numero6") = dar("RAVALUOANTERIOR")
                                dRow("Numero7") = dar("depreciaacumulada")
                            Else
                                If montodepreciaaodeeltotalrevaluado > 0 Then
                                    dRow("Numero6") = dar("RAVALUOANTERIOR")
                                    dRow("Numero7") = dar("depreciaacumulada")
                                Else
                                    ' And binds tighter than Or here, so the test reads as
                                    ' "accumulated ≥ 0 Or (updated ≥ 0 And remaining = 0)".
                                    If depreciacionacumuladaenelejercicio >= 0 Or Actualizaciondevalores >= 0 And montodepreciaaodeeltotalrevaluado = 0 Then
                                        dRow("Numero6") = dar("RAVALUOANTERIOR")
                                        dRow("Numero7") = dar("depreciaacumulada")
                                    Else
                                        dRow("Numero6") = 0
                                        dRow("Numero7") = 0
                                    End If
                                End If
                            End If
                            dRow("Numero8") = revaluado
                            dRow("Numero9") = Actualizaciondevalores
                            dRow("Numero10") = montoejercicio
                            dRow("Numero11") = depreciacionacumuladaenelejercicio
                            dRow("Numero12") = ctadeprec
                            dRow("Numero13") = Depreciacumul
                            dRow("Numero14") = Revaluoacumulado
                            dRow("Numero15") = montodepreciaaodeeltotalrevaluado
                            dRow("Numero16") = netoporcorregirrevaluado
                            dRow("Numero17") = dar("cuentaactivo")
                        End If
                        contador = contador + 1

                        ' Numero20 is the sum of earlier periods' revaluation amounts from the
                        ' query's subquery, not the Revaluoacumulado variable.
                        dRow("Numero20") = dar("RevaluoAcumulado")
                        ds.Tables("Detalle").Rows.Add(dRow)
                            ' Rounding happens after the row was added, so the report shows
                            ' unrounded figures while the database receives the updated value and
                            ' accumulated depreciation rounded to candecimales. The other amounts
                            ' are written unrounded.
                            Actualizaciondevalores = Math.Round(Actualizaciondevalores, candecimales)
                            Revaluoacumulado = Math.Round(Revaluoacumulado, candecimales)
                            ' Each number goes through Cadenas.Reemplazar with "," and "." so that
                            ' a comma decimal separator reaches SQL as a period. Each UPDATE is
                            ' keyed on the period, asset, revaluation code and company. Every
                            ' statement uses the same @fechaInicio and @fechaFin names, so one
                            ' pair of parameters serves the whole batch.
                            sqlinsert = sqlinsert & updateRevaluo & " valorrevaluo = " & Cadenas.Reemplazar(Actualizaciondevalores, ",", ".") & ", " & vbCrLf & _
                        "montoejercicio =  " & Cadenas.Reemplazar(montoejercicio, ",", ".") & ", " & vbCrLf & _
                        "depreacuanterior =  " & Cadenas.Reemplazar(depreciacionacumuladaenelejercicio, ",", ".") & ", " & vbCrLf & _
                        "diferencia =  " & Cadenas.Reemplazar(ctadeprec, ",", ".") & ", " & vbCrLf & _
                        "cuotadepre =  " & Cadenas.Reemplazar(Depreciacumul, ",", ".") & ", " & vbCrLf & _
                        "depreacu =  " & Cadenas.Reemplazar(Revaluoacumulado, ",", ".") & ", " & vbCrLf & _
                        "neto =  " & Cadenas.Reemplazar(netoporcorregirrevaluado, ",", ".") & " " & vbCrLf & _
                        "FROM REVALUO R WHERE  " & vbCrLf & _
                        "R.INICIO = @fechaInicio " & vbCrLf & _
                        "AND R.FIN = @fechaFin " & vbCrLf & _
                        "AND R.CODACTIVO = " & activo & " " & vbCrLf & _
                        "AND R.CODREVALUO = " & CodRev & " " & vbCrLf & _
                        "AND R.CODEMPRESA = " & EmpCodigo & "  " & vbCrLf
                        End If
                End While

                ' The header row holds the company, both dates and their day, month and year
                ' parts, the company's tax fields, and the order numbers read earlier.
                dRow = ds.Tables("Cabecera").NewRow()
                dRow("Campo1") = EmpDescripcion
                dRow("Campo2") = fecini
                dRow("Campo3") = fecfin
                dRow("Campo8") = CDate(fecini).Day
                dRow("Campo9") = CDate(fecini).Month
                dRow("Campo10") = CDate(fecini).Year
                dRow("Campo11") = CDate(fecfin).Day
                dRow("Campo12") = CDate(fecfin).Month
                dRow("Campo13") = CDate(fecfin).Year
                dRow("Campo4") = Funcion.Descripcion_Tabla("RUCCONTRIBUYENTE", "EMPRESA", "CODEMPRESA", EmpCodigo, EmpCodigo)
                dRow("Campo5") = NROORDEN
                dRow("Campo6") = NROORDEN2
                dRow("Campo14") = Funcion.Descripcion_Tabla("NOMCONTRIBUYENTE", "EMPRESA", "CODEMPRESA", EmpCodigo, EmpCodigo)
                Dim DeSucursal, HaSucursal As String
                Dim DesdeCc, HastaCc As String
                DeSucursal = Funcion.Descripcion_Tabla("DESSUCURSAL", "SUCURSAL", "CODSUCURSAL", Desde_Sucursal, EmpCodigo)
                HaSucursal = Funcion.Descripcion_Tabla("DESSUCURSAL", "SUCURSAL", "CODSUCURSAL", Hasta_Sucursal, EmpCodigo)
                DesdeCc = Funcion.Descripcion_Tabla("DESCENTRO", "CENTROCOSTO", "CODCENTRO", Desde_Centro_De_Costos, EmpCodigo)
                HastaCc = Funcion.Descripcion_Tabla("DESCENTRO", "CENTROCOSTO", "CODCENTRO", Hasta_Centro_De_Costos, EmpCodigo)
                ' contador counts only the detail rows actually added, so assets skipped by the
                ' period filter are excluded.
                dRow("Numero1") = contador
                ds.Tables("Cabecera").Rows.Add(dRow)

                ' The reader is closed before the update batch runs.
                dar.Close()

                ' When no asset passed the filters the batch is empty and nothing is written.
                If sqlinsert <> "" Then
                    Dim conexion2 As New ABD
                    cnn2 = conexion2.Abrir
                    ' The batch runs on its own connection, which the Finally closes even if an
                    ' UPDATE fails.
                    cmd2 = New SqlCommand(sqlinsert, cnn2)
                    cmd2.Parameters.AddWithValue("@fechaInicio", If(fecini, ""))
                    cmd2.Parameters.AddWithValue("@fechaFin", If(fecfin, ""))
                    Try
                        cmd2.ExecuteNonQuery()
                    Finally
                        cnn2.Close()
                    End Try
                End If

            Catch ex As SqlException
                ' A SqlException from reading or updating shows a message box, and the method
                ' still returns the partly filled DataSet. Other exceptions pass up after the
                ' Finally blocks run.
                MsgBox(ex.Message)
            Finally
                ' Closing an already closed reader or connection does nothing, so repeating these
                ' calls is harmless.
                dar.Close()
                cnn.Close()
            End Try
        Finally
            ' This outer Finally also closes the connection when building the command or
            ' ExecuteReader fails, since those steps happen before the inner Try begins.
            cnn.Close()
        End Try
        Return ds

    End Function



End Class
