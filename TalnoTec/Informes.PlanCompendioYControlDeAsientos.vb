' Builds DataSets for three accounting reports: a company's chart of accounts, the chart of a
' model plan, and a listing of journal entry lines with amounts in a chosen currency. Each method
' loads the report's table layout from the XML file at Direccion, adds one header row with
' company, branch and title size, runs one SQL Server query and copies each returned row into the
' detail table. The connection, command, reader and SQL text (cnn, cmd, dar, sql, ser) are not
' declared in these methods, and the entry report also replaces a shared ds, so calls must not
' overlap. The two chart methods finish by indenting each description according to its account
' level.
Imports System.Data.SqlClient
Imports BD
Imports Funcion

Partial Public Class Informes

#Region "INFORME PLAN DE CUENTAS COMPENDIO"

    Public Function InfPlanCompendio(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String, ByVal Tamano_Titulo As String) As DataSet
        Dim ds As New DataSet
        Dim dr As DataRow
        Dim I As Long
        Dim x As Long


        Dim i2 As Integer
        ' Tables(0) and Tables(1) come from this file, so it must define the header table first
        ' and the detail table second, with the columns assigned below.
        ds.ReadXml(Direccion)

        For i = 0 To 0
            dr = ds.Tables(0).NewRow
            dr("EmpCodigo") = EmpCodigo
            dr("EmpDescripcion") = EmpDescripcion
            ' A title size that Val reads as 0, such as an empty or non-numeric string, falls back
            ' to 14; "12abc" would give 12.
            If Val(Tamano_Titulo) = 0 Then Tamano_Titulo = 14
            dr("Numero15") = Val(Tamano_Titulo)
            dr("SucCodigo") = SucCodigo
            dr("SucDescripcion") = SucDescripcion
            ds.Tables(0).Rows.Add(dr)
        Next i
        x = 0
        cnn = ser.Abrir
        sql = ""
        ' Cuenta pads the account number with zeros so that text ordering puts each parent before
        ' its children: 1 becomes 1000000000000 and 110 becomes 1100000000000. Length 10 gets no
        ' padding, and any length not listed yields NULL. Rows whose SUBCUENTA is 0 or NULL are
        ' excluded.
        sql = "select codplancuenta, numplancuenta, " & vbCrLf & "case len(numplancuenta) when 1 then cast(numplancuenta as varchar(18)) + '000000000000' when 3 then cast(numplancuenta as varchar(18)) + '0000000000' when 5 then cast(numplancuenta as varchar(18)) + '00000000' when 7 then cast(numplancuenta as varchar(18)) + '000000' when 10 then cast(numplancuenta as varchar(18)) + '' end as Cuenta, " & vbCrLf & "'    ' + cast(nivelcuenta as varchar(1)) as NivelCuenta, rtrim(desplancuenta) as desplancuenta, " & vbCrLf & "case tipocuenta when 1 then '   Sí' else '   No' end as Orden,  " & vbCrLf & "case asentable when 1 then '      Sí' else '      No' end as Imputable, " & vbCrLf & " subcuenta, rtrim(dessubcuenta) as dessubcuenta " & vbCrLf & "from plancuentas " & vbCrLf & "where codempresa = " & EmpCodigo & " AND SUBCUENTA <> 0 order by Cuenta"
        Try
            cmd = New SqlCommand(sql, cnn)

            dar = cmd.ExecuteReader
            ' Any failure while reading is passed on to the caller once the reader and the
            ' connection are closed.
            Try
                x = 0
                While dar.Read
                    dr = ds.Tables(1).NewRow
                    dr("CodCuenta") = dar.Item("NumPlanCuenta")
                    dr("DesCuenta") = dar.Item("DesPlanCuenta")
                    dr("SubCuenta") = dar.Item("Subcuenta")
                    dr("DesSubCuenta") = dar.Item("dessubcuenta")
                    dr("Orden") = dar.Item("Orden")
                    dr("Imputable") = dar.Item("Imputable")
                    ' Nivel receives the level text with four leading spaces, for example "    3",
                    ' which the loop below reads as a number.
                    dr("Nivel") = dar.Item("NivelCuenta")
                    ds.Tables(1).Rows.Add(dr)
                    x = x + 1
                End While
            Finally
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try
        Finally
            ' Closes the connection again, which also covers a failure in SqlCommand or
            ' ExecuteReader before the inner Try is reached.
            cnn.Close()
        End Try

        i2 = 0
        For i2 = 0 To ds.Tables(1).Rows.Count - 1
            ' The level text is compared as a number. Levels 2 to 5 get 3, 7, 11 and 15 leading
            ' spaces, growing by four per level; level 1 and any other value stay unindented.
            Select Case ds.Tables(1).Rows(i2).Item("Nivel")
                Case 2
                    ds.Tables(1).Rows(i2).Item("DesCuenta") = "   " & ds.Tables(1).Rows(i2).Item("DesCuenta")
                Case 3
                    ds.Tables(1).Rows(i2).Item("DesCuenta") = "       " & ds.Tables(1).Rows(i2).Item("DesCuenta")
                Case 4
                    ds.Tables(1).Rows(i2).Item("DesCuenta") = "           " & ds.Tables(1).Rows(i2).Item("DesCuenta")
                Case 5
                    ds.Tables(1).Rows(i2).Item("DesCuenta") = "               " & ds.Tables(1).Rows(i2).Item("DesCuenta")
            End Select
        Next i2
        Return ds
    End Function

#End Region

    ''' <summary>
    ''' Same report as InfPlanCompendio, but reads the accounts of a model plan identified by
    ''' Codigo_de_Modelo.
    ''' </summary>
    Public Function InfPlanDeCuentasModelo(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String, ByVal Codigo_de_Modelo As Long, ByVal Descripcion_Modelo As String, ByVal Tamano_Titulo As String) As DataSet

        Dim ds As New DataSet
        Dim dr As DataRow
        Dim I As Long
        Dim x As Long


        Dim i2 As Integer
        ds.ReadXml(Direccion)

        For i = 0 To 0
            dr = ds.Tables(0).NewRow
            ' The header's company columns carry the model's code and description.
            dr("EmpCodigo") = Codigo_de_Modelo
            dr("EmpDescripcion") = Descripcion_Modelo
            If Val(Tamano_Titulo) = 0 Then Tamano_Titulo = 14
            dr("Numero15") = Val(Tamano_Titulo)
            dr("SucCodigo") = SucCodigo
            dr("SucDescripcion") = SucDescripcion
            ds.Tables(0).Rows.Add(dr)
        Next i
        x = 0
        cnn = ser.Abrir
        sql = ""
        ' Uses the same zero padding, level text and Sí/No flags as the company chart. There is no
        ' subaccount filter, so every account of the model is listed.
        sql = "select codplancuentamod as codplancuenta, numplancuentamod as numplancuenta,  " & vbCrLf & _
       "case len(numplancuentamod) when 1 then cast(numplancuentamod as varchar(18)) + '000000000000' when 3 then cast(numplancuentamod as varchar(18)) + '0000000000' when 5 then cast(numplancuentamod as varchar(18)) + '00000000' when 7 then cast(numplancuentamod as varchar(18)) + '000000' when 10 then cast(numplancuentamod as varchar(18)) + '' end as Cuenta,  " & vbCrLf & _
       "'    ' + cast(nivelcuentamod as varchar(1)) as NivelCuenta, rtrim(desplancuentamod) as desplancuenta,  " & vbCrLf & _
       "case tipocuentamod when 1 then '   Sí' else '   No' end as Orden,   " & vbCrLf & _
       "case asentablemod when 1 then '      Sí' else '      No' end as Imputable " & vbCrLf & _
       "from planes  " & vbCrLf & _
       "where codmodelo = " & Codigo_de_Modelo & "  order by Cuenta "

        Try
            cmd = New SqlCommand(sql, cnn)

            dar = cmd.ExecuteReader
            Try
                x = 0
                While dar.Read
                    dr = ds.Tables(1).NewRow
                    ' Only five detail columns are filled; the subaccount columns of the detail
                    ' table are left unset.
                    dr("CodCuenta") = dar.Item("NumPlanCuenta")
                    dr("DesCuenta") = dar.Item("DesPlanCuenta")
                    dr("Orden") = dar.Item("Orden")
                    dr("Imputable") = dar.Item("Imputable")
                    dr("Nivel") = dar.Item("NivelCuenta")
                    ds.Tables(1).Rows.Add(dr)
                    x = x + 1
                End While
            Finally
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try
        Finally
            cnn.Close()
        End Try

        i2 = 0
        For i2 = 0 To ds.Tables(1).Rows.Count - 1
            Select Case ds.Tables(1).Rows(i2).Item("Nivel")
                Case 2
                    ds.Tables(1).Rows(i2).Item("DesCuenta") = "   " & ds.Tables(1).Rows(i2).Item("DesCuenta")
                Case 3
                    ds.Tables(1).Rows(i2).Item("DesCuenta") = "       " & ds.Tables(1).Rows(i2).Item("DesCuenta")
                Case 4
                    ds.Tables(1).Rows(i2).Item("DesCuenta") = "           " & ds.Tables(1).Rows(i2).Item("DesCuenta")
                Case 5
                    ds.Tables(1).Rows(i2).Item("DesCuenta") = "               " & ds.Tables(1).Rows(i2).Item("DesCuenta")
            End Select
        Next i2
        Return ds
    End Function

#Region "INFORME DETALLE DE ASIENTO"

    ''' <summary>
    ''' Lists journal entry lines selected by entry number, accounting date or recording date
    ''' (Criterio 1, 2 or 3). Each line's debit and credit are converted into the report currency
    ''' MonInforme.
    ''' </summary>
    Public Function InfControlDeAsientos(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String, ByVal Criterio As Short, ByVal Desde As String, ByVal Hasta As String, ByVal Desde_Centro_De_Costos As Long, ByVal Hasta_Centro_De_Costos As Long, ByVal Desde_Sucursal As Long, ByVal Hasta_Sucursal As Long, ByVal Tamano_Titulo As String, Optional ByVal Desde_Fecha As String = "", Optional ByVal Hasta_Fecha As String = "", Optional ByVal FactorCambio As Integer = 0, Optional ByVal MonInforme As Integer = 1, Optional ByVal MonPrincipal As Integer = 0, Optional ByVal MonSecundaria As Integer = 0, Optional ByVal Redondeo As Integer = 0) As DataSet
        ' ds is shared across calls, so the DataSet from the previous call is disposed and
        ' replaced here.
        ds.Dispose()
        Dim dr As DataRow
        Dim I As Long
        Dim x As Long
        ds = New DataSet
        ds.ReadXml(Direccion)
        Dim Suma As Decimal
        Dim Cotization2 As Decimal
        Dim MonedaDetalle As Decimal
        Dim Sum As Decimal
        For I = 0 To 0
            dr = ds.Tables("Cabecera").NewRow
            dr("EmpCodigo") = EmpCodigo
            dr("EmpDescripcion") = EmpDescripcion
            If Val(Tamano_Titulo) = 0 Then Tamano_Titulo = 14
            dr("Numero15") = Val(Tamano_Titulo)
            dr("SucCodigo") = SucCodigo
            dr("SucDescripcion") = SucDescripcion
            ' Any Criterio other than 1 to 3 leaves the header's Criterio column unset. It also
            ' adds no date filter and no ordering below.
            Select Case Criterio
                Case 1
                    dr("Criterio") = "Nro. de Asiento"
                Case 2
                    dr("Criterio") = "Fecha de Asiento"
                Case 3
                    dr("Criterio") = "Fecha de Grabación"
            End Select

            dr("Desde") = Desde
            dr("Hasta") = Hasta
            ds.Tables("Cabecera").Rows.Add(dr)
        Next I
        x = 0
        cnn = ser.Abrir
        Dim SqlCriterio As String
        Dim SqlFecha As String

        SqlCriterio = ""
        ' SqlFecha is built while SqlCriterio is still empty, so it holds only the date condition.
        ' It is used both inside the two rate subqueries and in the main WHERE clause. For a value
        ' outside 1 to 3, SqlFecha stays Nothing, which concatenates as an empty string.
        Select Case Criterio
            Case 1
                ' With Criterio 1 the date window comes from Desde_Fecha and Hasta_Fecha, because
                ' Desde and Hasta hold entry numbers. Style 103 reads the stored date as
                ' dd/mm/yyyy, while the parameter text is cast under the server session's date
                ' settings.
                SqlFecha = SqlCriterio & " AND CONVERT(DATETIME, ASIE.FECHAASIENTO, 103) BETWEEN (CAST(@DesdeFecha AS DATETIME)) AND (CAST(@HastaFecha AS DATETIME))"

            Case 2
                SqlFecha = SqlCriterio & " AND CONVERT(DATETIME, ASIE.FECHAASIENTO, 103) BETWEEN (CAST(@Desde AS DATETIME)) AND (CAST(@Hasta AS DATETIME))"

            Case 3
                ' Converting FECGRA to dd/mm/yyyy text and back drops the time of day. An entry
                ' recorded late on the Hasta day still matches.
                SqlFecha = SqlCriterio & " AND (CAST(CONVERT(char(10), ASIE.FECGRA, 103) AS DATETIME)) BETWEEN (CAST(@Desde AS DATETIME)) AND (CAST(@Hasta AS DATETIME))"

        End Select


        ' importedinforme and importehinforme are the line amounts multiplied by the entry's
        ' cotizacion1: a debit of 100 at rate 7.5 gives 750. The ISNULL calls turn missing rates
        ' into 0.
        sql = ""
        ' cotizacion3 and cotizacion4 average the rates of entries in MonPrincipal within the same
        ' window. The cast to NUMERIC without a scale makes cotizacion3 a whole number, so an
        ' average of 7.6 becomes 8; cotizacion4 keeps its decimals.
        sql = " SELECT ASIE.FECHAASIENTO AS FECHAASIENTO, (d.codasiento) as codasiento, " & _
              " (asie.numasiento) as numasiento, (asie.codmoneda) as codmoneda, ISNULL (asie.cotizacion1,0) AS cotizacion1, ISNULL (asie.cotizacion2,0) AS cotizacion2, d.coddetasiento, p.numplancuenta, isnull(p.subcuenta,0) as subcuenta, isnull(rtrim(p.dessubcuenta),'') as dessubcuenta, " & _
               vbCrLf & " rtrim(p.desplancuenta) as desplancuenta,CAST (ISNULL ((select AVG (cotizacion1) " & _
               vbCrLf & " from detasiento d, plancuentas p, asientos asie " & _
               vbCrLf & " where p.codplancuenta = d.codplancuenta and d.codasiento = asie.codasiento and asie.codmoneda = " & MonPrincipal & "  and asie.codempresa = " & EmpCodigo & " " & SqlFecha & " ),0) AS NUMERIC) as cotizacion3, " & _
               vbCrLf & " CAST (ISNULL ((select AVG (cotizacion2)" & _
               vbCrLf & " from detasiento d, plancuentas p, asientos asie " & _
               vbCrLf & " where p.codplancuenta = d.codplancuenta and d.codasiento = asie.codasiento and asie.codmoneda = " & MonPrincipal & "  and asie.codempresa = " & EmpCodigo & " " & SqlFecha & " ),0)AS FLOAT) as cotizacion4, " & _
               vbCrLf & " rtrim(d.comentario) as comentario,(d.imported * asie.cotizacion1) as importedinforme, d.imported,(d.importeh * asie.cotizacion1) as importehinforme ,d.importeh " & _
               vbCrLf & " from detasiento d, plancuentas p, asientos asie " & _
               vbCrLf & " where p.codplancuenta = d.codplancuenta and d.codasiento = asie.codasiento  and asie.codempresa = " & EmpCodigo & " "

        ' The cost-center range applies only when both bounds are nonzero; a single zero bound
        ' disables the filter. The branch range below follows the same rule.
        If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then
            SqlCriterio = SqlCriterio & " AND asie.codcentro between " & Desde_Centro_De_Costos & " AND " & Hasta_Centro_De_Costos & ""
        End If

        If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then
            SqlCriterio = SqlCriterio & " AND asie.codsucursal between " & Desde_Sucursal & " AND " & Hasta_Sucursal & ""
        End If
        Dim SqlOrden As String
        SqlOrden = ""
        Select Case Criterio
            Case 1
                ' The number range is added to the cost-center and branch ranges built above.
                SqlCriterio = SqlCriterio & " AND ASIE.NUMASIENTO BETWEEN CAST(@Desde AS BIGINT) AND CAST(@Hasta AS BIGINT) "
                ' Ordering by line number last keeps the lines of each entry together and in their
                ' recorded order.
                SqlOrden = SqlOrden & "  ORDER BY asie.numasiento, CONVERT(DATETIME, asie.fechaasiento, 103), d.coddetasiento"
            Case 2
                SqlOrden = SqlOrden & "  ORDER BY CONVERT(DATETIME, asie.fechaasiento, 103), asie.numasiento, d.coddetasiento"
            Case 3
                SqlOrden = SqlOrden & "  ORDER BY CONVERT(char(8), ASIE.FECGRA, 112), asie.numasiento, d.coddetasiento"
        End Select


        ' Final WHERE order: company, cost center, branch, entry number (Criterio 1), date window,
        ' then ORDER BY.
        sql = sql & SqlCriterio & SqlFecha & SqlOrden
        Try
            cmd = New SqlCommand(sql, cnn)
            ' A CommandTimeout of 0 makes the command wait without a time limit.
            cmd.CommandTimeout = 0
            ' A Nothing argument is sent as an empty string. All four parameters are always added
            ' because the text may refer to any of them; the server ignores those the chosen
            ' criterion does not use.
            cmd.Parameters.AddWithValue("@Desde", If(Desde, ""))
            cmd.Parameters.AddWithValue("@Hasta", If(Hasta, ""))
            cmd.Parameters.AddWithValue("@DesdeFecha", If(Desde_Fecha, ""))
            cmd.Parameters.AddWithValue("@HastaFecha", If(Hasta_Fecha, ""))
            dar = cmd.ExecuteReader
            Try
                x = 0
                While dar.Read
                    dr = ds.Tables("Detalle").NewRow
                    dr("Fecha") = dar.Item("fechaasiento")
                    dr("NroAsiento") = dar.Item("numasiento")
                    dr("Linea") = dar.Item("coddetasiento")
                    dr("Codigo") = dar.Item("numplancuenta")
                    dr("Descripcion") = dar.Item("desplancuenta")
                    dr("DetalleAsiento") = dar.Item("comentario")

                    ' With a nonzero FactorCambio, lines already in the report currency keep their
                    ' original amounts, unless the report currency is also MonSecundaria. Every
                    ' other line takes the rate-converted amount divided by the factor: 100 at
                    ' cotizacion1 8 with factor 4 gives 200.
                    If FactorCambio <> 0 Then
                        If MonInforme = dar.Item("CODMONEDA") Then
                            If MonSecundaria = dar.Item("CODMONEDA") Then
                                dr("Debito") = dar.Item("importedinforme") / FactorCambio
                                dr("Haber") = dar.Item("importehinforme") / FactorCambio
                            Else
                                dr("Debito") = dar.Item("imported")
                                dr("Haber") = dar.Item("importeh")
                            End If
                        Else
                            dr("Debito") = dar.Item("importedinforme") / FactorCambio
                            dr("Haber") = dar.Item("importehinforme") / FactorCambio
                        End If
                    Else
                        MonedaDetalle = dar.Item("CODMONEDA")
                        ' The Decimal variables hold the entry's currency and its second rate.
                        ' When the entry's cotizacion2 is 0, the average cotizacion4 of
                        ' MonPrincipal entries in the same window is used instead.
                        Cotization2 = dar.Item("COTIZACION2")

                        If Cotization2 = 0 Then
                            Cotization2 = dar.Item("cotizacion4")
                        End If


                        ' Lines in the report currency keep their original amounts.
                        If MonInforme = dar.Item("CODMONEDA") Then
                            dr("Debito") = dar.Item("imported")
                            dr("Haber") = dar.Item("importeh")

                        Else
                            ' Lines in the secondary currency use the rate-converted amount as it
                            ' is. Any other currency is converted and then divided by Cotization2:
                            ' 50 at cotizacion1 20, with cotizacion2 0 and cotizacion4 5, gives
                            ' 1000 / 5 = 200.
                            If MonSecundaria = MonedaDetalle Then

                                dr("Debito") = dar.Item("importedinforme")
                                dr("Haber") = dar.Item("importehinforme")
                            Else
                                dr("Debito") = dar.Item("importedinforme") / Cotization2
                                dr("Haber") = dar.Item("importehinforme") / Cotization2
                            End If
                        End If
                    End If
                    ds.Tables("Detalle").Rows.Add(dr)
                    x = x + 1
                End While
            Catch ex As SqlException
                ' A SqlException raised while reading is shown in a message box and ends the loop,
                ' and the rows read so far are still returned. Errors thrown by ExecuteReader are
                ' outside this Catch and pass to the caller.
                MsgBox(ex.ToString)
            Finally
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try
        Finally
            cnn.Close()
        End Try
        ' Returns the shared ds, which the next call to this method disposes and replaces.
        Return ds

    End Function

#End Region

End Class
