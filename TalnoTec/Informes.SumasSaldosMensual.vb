' Builds a monthly budget report dataset: it loads a report template from an XML file, queries
' budget amounts per account for one company and year, converts each month into the report
' currency and fills the Detalle and Cabecera tables. The connection, command, reader, SQL text
' and helper values live in class-level fields of Informes (cnn, cmd, dar, sql, aux,
' tempCODMONEDA, tempCotizacion2), so every call overwrites them. The connection is opened before
' the query and is closed both when the query fails and after the read loop ends.
Option Strict Off
Option Explicit On


Imports BD.ABD
Partial Public Class Informes


    ''' <summary>
    ''' Only months mes through ames are filled, and the other Numero columns of each detail row
    ''' stay 0. If mes is greater than ames, none are filled. Direccion must name an XML file whose
    ''' dataset holds Detalle and Cabecera tables.
    ''' </summary>
    Public Function InfSumasSaldosMensual(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String, ByVal fecini As String, ByVal fecfin As String, ByVal mes As Integer, ByVal ames As Integer, ByVal Ingresos As String, ByVal Egresos As String, ByVal texmes As String, ByVal texames As String, ByVal Desde_Sucursal As Long, ByVal Hasta_Sucursal As Long, ByVal Tamano_Titulo As String, Optional ByVal FactorCambio As Integer = 0, Optional ByVal MonInforme As Integer = 1, Optional ByVal MonPrincipal As Integer = 0, Optional ByVal MonSecundaria As Integer = 0) As System.Data.DataSet
        Dim dser As DataSet = New DataSet
        Dim pmedida As String = " "
        ' The template read here supplies the tables and columns that the rows below are written
        ' into.
        dser.ReadXml(Direccion)

        Dim dr1 As DataRow
        Dim k As Long

        Dim cod As New BD.ABD
        cnn = cod.Abrir
        '**********************************************************
        'VARIABLES PARA CALCULAR LA COTIZACION BASE PROMEDIO

        sql = ""

        ' Rows are grouped per budget code, so when several presupuesto rows share a code, for
        ' example across branches, the largest value of each month and rate is kept. mesInfN
        ' multiplies the month by the highest cotizacion1: for mes3 = 500 and cotizacion1 = 7000
        ' it yields 3,500,000. tipo compares the leading characters of the account number with the
        ' Ingresos prefix. With Ingresos "4", account 41001 gives INGRESOS, and every other
        ' selected account gives GASTOS.
        sql = "select pr.codpresupuesto, pl.numplancuenta, pl.desplancuenta,avg(pr.cotizacion2) as cotizacion3, " & vbCrLf & _
              " max (pr.cotizacion1) as cotizacion1, max (pr.cotizacion2) as cotizacion2, max (pr.codmoneda) as codmoneda, " & vbCrLf & _
              "(CASE when Substring(cast(pl.numplancuenta as VARCHAR(13)),1, len(@Ingresos)) = @Ingresos then " & vbCrLf & _
              "'INGRESOS' else 'GASTOS' End) as tipo, max(pr.mes1) as mes1, max(pr.mes2) as mes2, max(pr.mes3) as mes3, max(pr.mes4) as mes4, " & vbCrLf & _
              "max(pr.mes5) as mes5, max(pr.mes6) as mes6, max(pr.mes7) as mes7, max(pr.mes8) as mes8, max(pr.mes9) as mes9, max(pr.mes10) as mes10, " & vbCrLf & _
              "max(pr.mes11) as mes11, max(pr.mes12) as mes12, " & vbCrLf & _
              "(max(pr.mes1) * max (pr.cotizacion1)) as mesInf1, (max(pr.mes2) * max (pr.cotizacion1)) as mesInf2, (max(pr.mes3) * max (pr.cotizacion1)) as mesInf3, (max(pr.mes4) * max (pr.cotizacion1)) as mesInf4, " & vbCrLf & _
              "(max(pr.mes5) * max (pr.cotizacion1)) as mesInf5,  (max(pr.mes6) * max (pr.cotizacion1)) as mesInf6,  (max(pr.mes7) * max (pr.cotizacion1)) as mesInf7,  (max(pr.mes8) * max (pr.cotizacion1)) as mesInf8,  (max(pr.mes9) * max (pr.cotizacion1)) as mesInf9,  (max(pr.mes10) * max (pr.cotizacion1)) as mesInf10, " & vbCrLf & _
              "(max(pr.mes11) * max (pr.cotizacion1)) as mesInf11,  (max(pr.mes12) * max (pr.cotizacion1)) as mesInf12 " & vbCrLf & _
              "from plancuentas pl, presupuesto pr " & vbCrLf & _
              "WHERE pr.codempresa = " & EmpCodigo & " " & vbCrLf & _
              "and pr.codpresupuesto = pl.codplancuenta " & vbCrLf & _
              "and pr.codanho = year(@fecini) " & vbCrLf & _
              "and (Substring(cast(numplancuenta as VARCHAR(13)),1, len(@Ingresos)) = @Ingresos " & vbCrLf & _
              "or Substring(cast(numplancuenta as VARCHAR(13)),1, len(@Egresos)) = @Egresos) "


        ' The branch range is applied only when both bounds are nonzero. Desde 2 and Hasta 5 keep
        ' branches 2 to 5, while a zero on either side leaves all branches in.
        If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then
            sql = sql & " AND pr.codsucursal between " & Desde_Sucursal & " AND " & Hasta_Sucursal & ""
        End If
        ' Grouping is appended after the optional branch filter so the WHERE clause is complete
        ' before it.
        sql = sql + "group by pr.codpresupuesto, pl.numplancuenta, pl.desplancuenta " & vbCrLf & _
                    "order by pr.codpresupuesto, pl.numplancuenta, pl.desplancuenta "

        Try
            cmd = New SqlClient.SqlCommand(sql, cnn)
            ' Nothing is replaced by an empty string so each parameter is bound to a string value.
            cmd.Parameters.AddWithValue("@Ingresos", If(Ingresos, ""))
            cmd.Parameters.AddWithValue("@Egresos", If(Egresos, ""))
            cmd.Parameters.AddWithValue("@fecini", If(fecini, ""))
            ' The reader stays open through the loop below and is closed in that block's Finally.
            dar = cmd.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.ToString)
            cnn.Close()
            Throw
        End Try
        Try

            Dim cont1, t, sumaledb, sumalhab, sumaled, sumalh As Decimal
            k = 0
            Dim i As Long
            Dim j As Integer
            Dim campofecha As String
            Dim cod_codplancuenta As Long
            Dim cotizacion As Decimal

            campofecha = "mes" + Str(mes).Trim

            Do While dar.Read

                dr1 = dser.Tables("Detalle").NewRow
                dr1.Item("Campo1") = dar.Item("numplancuenta")
                dr1.Item("Campo2") = dar.Item("desplancuenta")
                dr1.Item("Campo3") = dar.Item("tipo")
                dr1.Item("Numero1") = 0
                dr1.Item("Numero2") = 0
                dr1.Item("Numero3") = 0
                dr1.Item("Numero4") = 0
                dr1.Item("Numero5") = 0
                dr1.Item("Numero6") = 0
                dr1.Item("Numero7") = 0
                dr1.Item("Numero8") = 0
                dr1.Item("Numero9") = 0
                dr1.Item("Numero10") = 0
                dr1.Item("Numero11") = 0
                dr1.Item("Numero12") = 0

                '---------------INICIAMOS LÓGICA PARA CALCULO DE COTIZACION---------------------
                tempCODMONEDA = (dar.Item("CODMONEDA"))

                j = 0

                ' With a nonzero factor, converted amounts are mesInf divided by the factor, so
                ' 3,500,000 / 1000 gives 3500 for the month. Amounts loaded in the report currency
                ' that is not also the secondary currency are copied unchanged.
                If FactorCambio <> 0 Then
                    If MonInforme = tempCODMONEDA Then 'Cuando se esta desplegando el informe en la MONEDA PRINCIPAL, dividimos el MON.Principal por el factor de cambio 
                        'de esta manera obtenemos el resultado para desplegar (7000 / 1000 = Mon.Secundaria)
                        If MonSecundaria = tempCODMONEDA Then
                            'SE ESTA LISTANDO MONTOS EN la misma MONEDA ORIGINAL EN LA QUE SE CARGO
                            For j = mes To ames
                                campofecha = "mesInf" + Str(j).Trim
                                Dim temp As String
                                temp = "numero" + Str(j).Trim

                                ' The month value passes through aux.Text and aux.TextoSQL before
                                ' the division, and the result is read back from aux.Text.
                                aux.Text = 0
                                aux.Text = dar(campofecha)
                                aux.TextoSQL(aux.Text)

                                dr1.Item(temp) = (aux.Text / FactorCambio)
                            Next
                        Else
                            For j = mes To ames
                                campofecha = "mes" + Str(j).Trim
                                Dim temp As String
                                temp = "numero" + Str(j).Trim
                                ' Copies the raw monthly amount without any conversion.
                                dr1.Item(temp) = dar.Item(campofecha)
                            Next
                        End If
                    Else
                        'Cotizacion1 = MON.PRINCIPAL, COTIZACION2 = MON.SECUNDARIA
                        For j = mes To ames
                            campofecha = "mesInf" + Str(j).Trim
                            Dim temp As String
                            temp = "numero" + Str(j).Trim

                            aux.Text = 0
                            aux.Text = dar(campofecha)
                            aux.TextoSQL(aux.Text)

                            dr1.Item(temp) = (aux.Text / FactorCambio)
                        Next
                    End If
                Else 'CUANDO NO HAY FACTOR DE CAMBIO LOS MONTOS SE MULTIPLICARAN POR LA COTIZACION CORRECTA (VER LINEAS DE CALCULO DE COTIZACION)

                    'INICIAMOS EL ALGORITMO DE CALCULO DE COTIZACION
                    'LIBERAMOS VARIABLE TEMPCOTIZACION2
                    tempCotizacion2 = (dar.Item("COTIZACION2"))

                    ' When the highest cotizacion2 of the group is 0, the group's average
                    ' cotizacion2 is used as the divisor instead.
                    If tempCotizacion2 = 0 Then tempCotizacion2 = (dar.Item("cotizacion3"))

                    ' Amounts loaded in the report currency are shown exactly as loaded.
                    If MonInforme = tempCODMONEDA Then
                        For j = mes To ames
                            campofecha = "mes" + Str(j).Trim
                            Dim temp As String
                            temp = "numero" + Str(j).Trim
                            dr1.Item(temp) = dar(campofecha)
                        Next

                    ElseIf MonSecundaria = tempCODMONEDA Then
                        ' Amounts in the secondary currency are shown as mesInf, already
                        ' multiplied by cotizacion1, with no further division.
                        For j = mes To ames
                            campofecha = "mesInf" + Str(j).Trim
                            Dim temp As String
                            temp = "numero" + Str(j).Trim

                            aux.Text = 0
                            aux.Text = dar(campofecha)
                            aux.TextoSQL(aux.Text)

                            dr1.Item(temp) = (aux.Text)
                        Next

                    Else
                        'SI LLEGASTE HASTA ESTA LINEA ES PORQUE LA MONEDA INFORME ELEGIDA AL MOMENTO DE GENERAR EL INFORME ES DISTINTA DE LA MONEDA PRINCIPAL Y SECUNDARIA
                        'USAMOS EL ULTIMO TIPO DE CAMBIO, DIVIDIMOS LA MONEDA ORIGINAL DE CARGA ENTRE LA ULTIMA COTIZACION
                        j = 0

                        For j = mes To ames
                            campofecha = "mesInf" + Str(j).Trim
                            Dim temp As String
                            temp = "numero" + Str(j).Trim

                            aux.Text = 0
                            aux.Text = dar(campofecha)
                            aux.TextoSQL(aux.Text)

                            ' For example, mesInf 3,500,000 with tempCotizacion2 = 7000 gives 500.
                            dr1.Item(temp) = ((aux.Text / tempCotizacion2))
                        Next

                    End If
                End If

                ' k counts the detail rows added and is written to the header as Numero1.
                dser.Tables("Detalle").Rows.Add(dr1)
                k = k + 1
            Loop

            dr1 = dser.Tables("Cabecera").NewRow
            dr1.Item("Campo1") = EmpDescripcion
            ' Val of a blank or non-numeric size returns 0, so the title size falls back to 14.
            If Val(Tamano_Titulo) = 0 Then Tamano_Titulo = 14
            dr1.Item("Numero15") = Val(Tamano_Titulo)

            dr1.Item("Campo2") = texmes
            dr1.Item("Campo3") = texames
            dr1.Item("Campo4") = fecini
            dr1.Item("Campo5") = fecfin
            dr1.Item("Numero1") = k

            dser.Tables("Cabecera").Rows.Add(dr1)
        Catch exc As Exception
            ' Errors while reading or filling rows are shown and rethrown, and the Finally block
            ' still closes the reader and the connection.
            MsgBox(exc.ToString)
            Throw
        Finally
            dar.Close()
            cnn.Close()
        End Try

        Return dser

    End Function
End Class
