Imports System
Imports System.Data
Imports System.Data.SqlClient
Partial Public Class Informes

#Region "cambio de moneda"

    ''' <summary>
    ''' Chooses one of four cases from two tests: whether the report currency (codMonInf) equals the
    ''' principal currency, and whether the amount's currency (codMonImporte) equals the principal.
    ''' Cases 1 and 4 return importe unchanged. Case 2 returns importeinf. Case 3 divides importe by
    ''' a rate.
    ''' </summary>
    Public Function convertirXmoneda1(ByVal codMonInf As Long, ByVal codMonImporte As Long, ByVal codMonPrinc As Long, ByVal codMonSec As Long, ByVal importe As Decimal, ByVal importeinf As Decimal, ByVal cotizacion1 As Decimal, ByVal cotizacion2 As Decimal, ByVal cotizacion3 As Decimal, ByVal FactorCambio As Decimal) As Decimal
        ' A zero cotizacion3 becomes 1, so when case 3 falls back to it as a divisor it never
        ' divides by zero.
        If cotizacion3 = 0 Then
            cotizacion3 = 1
        End If
        Dim flag As Integer
        If codMonInf = codMonPrinc Then
            If codMonPrinc = codMonImporte Then
                flag = 1
            Else
                flag = 2
            End If
        Else
            If codMonPrinc = codMonImporte Then
                flag = 3
            Else
                flag = 4
            End If
        End If
        Select Case flag
            Case 1
                importe = importe
            Case 2
                importe = importeinf
                ' With a zero factor, importeinf is returned as it is. Otherwise it is scaled, for
                ' example 14000 / factor 7000 gives 2.
                If FactorCambio <> 0 Then
                    importe = importe / FactorCambio
                End If
            Case 3
                ' A nonzero FactorCambio always takes precedence. Without it, a cotizacion2 of 0
                ' or 1 is treated as unusable and cotizacion3 is used instead. For example, 7000
                ' with cotizacion2 7000 gives 1, and with cotizacion2 1 and cotizacion3 0 it stays
                ' 7000.
                If cotizacion2 = 0 Or cotizacion2 = 1 Then
                    If FactorCambio = 0 Then
                        importe = importe / cotizacion3
                    Else
                        importe = importe / FactorCambio
                    End If
                Else
                    If FactorCambio = 0 Then
                        importe = importe / cotizacion2
                    Else
                        importe = importe / FactorCambio
                    End If
                End If
            Case 4
                importe = importe
        End Select

        Return importe
    End Function

    ''' <summary>
    ''' Uses the same four cases as convertirXmoneda1 but takes no FactorCambio. Every division uses
    ''' cotizacion2 or cotizacion3, which defaults to 1 when omitted.
    ''' </summary>
    Public Function convertirXmoneda(ByVal codMonInf As Long, ByVal codMonImporte As Long, ByVal codMonPrinc As Long, ByVal codMonSec As Long, ByVal importe As Decimal, ByVal importeinf As Decimal, ByVal cotizacion1 As Decimal, ByVal cotizacion2 As Decimal, Optional ByVal cotizacion3 As Decimal = 1) As Decimal
        If cotizacion3 = 0 Then
            cotizacion3 = 1
        End If
        Dim flag As Integer
        If codMonInf = codMonPrinc Then
            If codMonPrinc = codMonImporte Then
                flag = 1
            Else
                flag = 2
            End If
        Else
            If codMonPrinc = codMonImporte Then
                flag = 3
            Else
                flag = 4
            End If
        End If
        Select Case flag
            Case 1
                importe = importe
            Case 2
                ' Because a zero cotizacion3 was turned into 1 above, an omitted or zero rate
                ' returns importeinf unchanged.
                importe = importeinf / cotizacion3
            Case 3
                ' After the zero check, cotizacion3 can no longer be 0, so this test really asks
                ' whether it differs from 1. For example, cotizacion3 7000 gives importe / 7000,
                ' while cotizacion3 1 divides by cotizacion2 instead.
                If cotizacion3 <> 0 And cotizacion3 <> 1 Then
                    importe = importe / cotizacion3
                Else
                    importe = importe / cotizacion2
                End If
            Case 4
                importe = importe
        End Select

        Return importe
    End Function
#End Region

#Region "Tipo comprobante"
    Function InfTipoComprobante(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal desdeTipoComprobante As String, ByVal hastaTipoComprobante As String, _
                                ByVal desTipoComprobante1 As String, ByVal desTipoComprobante2 As String, ByVal condiciones As String) As DataSet

        Dim contador As Long = 0
        InfTipoComprobante = New DataSet
        Dim Det As DataRow
        Dim Cab As DataRow
        InfTipoComprobante.Dispose()
        ' The XML at Direccion must define the "Detalle" and "Cabecera" tables with the Campo and
        ' Numero columns filled below. The dataset returned is this one, including when a query
        ' error is caught.
        InfTipoComprobante.ReadXml(Direccion)

        cnn = ser.Abrir()

        ' The account number and description come from correlated subqueries on plancuentas for
        ' the same company. A comprobante type with no matching account gets empty strings, so
        ' Campo3 and Campo4 are never NULL.
        sql = "SELECT RTRIM(V.NUMTIPOCOMPRO) AS NUMTIPOCOMPRO, RTRIM(V.DESCOMPROBANTE) AS DESCOMPROBANTE, RTRIM(V.FECGRA) AS FECGRA, " & vbNewLine & _
"isnull(rtrim(cast((SELECT pla.numplancuenta FROM plancuentas pla where pla.codempresa = " & EmpCodigo & " and V.codplancuenta = pla.codplancuenta) as varchar(40))),'')  as NUMPLANCUENTA, " & vbNewLine & _
"isnull(rtrim(cast((SELECT pla.desplancuenta FROM plancuentas pla where pla.codempresa = " & EmpCodigo & " and V.codplancuenta = pla.codplancuenta) as varchar(40))),'')  as DESPLANCUENTA " & vbNewLine & _
" FROM TIPOCOMPROBANTE V " & vbNewLine & _
" WHERE V.CODEMPRESA = " & EmpCodigo & " "
        ' condiciones is placed between the company filter and ORDER BY with no separator after
        ' it. It must be empty or begin with AND and end with a space.
        sql += condiciones & "ORDER BY V.NUMTIPOCOMPRO"

        Try
            cmd = New SqlCommand(sql, cnn)
            ' A timeout of 0 lets the command wait with no limit.
            cmd.CommandTimeout = 0
            dar = cmd.ExecuteReader()
            Try

                Do While dar.Read
                    Det = InfTipoComprobante.Tables("Detalle").NewRow
                    Det.Item("Campo1") = dar("NUMTIPOCOMPRO")     ''NUMTIPOCOMPRO
                    Det.Item("Campo2") = dar("DESCOMPROBANTE")  ''DESCOMPROBANTE
                    Det.Item("Campo3") = dar("NUMPLANCUENTA")
                    Det.Item("Campo4") = dar("DESPLANCUENTA")
                    InfTipoComprobante.Tables("Detalle").Rows.Add(Det)
                    contador += 1
                Loop

                ' The header row is written after the loop so that Numero1 carries the number of
                ' detail rows, for example 12 when twelve types matched.
                Cab = InfTipoComprobante.Tables("Cabecera").NewRow
                Cab.Item("Campo1") = EmpDescripcion
                Cab.Item("Campo2") = "Desde Tipo Comprobante: " & RTrim(desdeTipoComprobante) & "     " & desTipoComprobante1
                Cab.Item("Campo3") = "Hasta Tipo Comprobante: " & RTrim(hastaTipoComprobante) & "     " & desTipoComprobante2
                Cab.Item("Numero1") = contador
                InfTipoComprobante.Tables("Cabecera").Rows.Add(Cab)

            Finally
                ' The reader and connection are closed here before the outer Catch shows any
                ' error. ser.Cerrar runs again in the outer Finally.
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try
        Catch ex As Exception
            ' Errors are shown to the user instead of being thrown, so callers get a dataset that
            ' may hold partial or no rows.
            MsgBox("Error" & vbNewLine & ex.Message)
        Finally
            ser.Cerrar(cnn)
        End Try

    End Function
#End Region

#Region "Verificar Cuenta"
    Function InfActivoFijo(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, _
                            ByVal SucCodigo As Long, ByVal SucDescripcion As String, ByVal Tamano_Titulo As String, ByVal Desde_Fecha As String, _
                            ByVal Hasta_Fecha As String, ByVal Desde_Centro_De_Costos As Long, ByVal Hasta_Centro_De_Costos As Long, _
                            ByVal Desde_Sucursal As Long, ByVal Hasta_Sucursal As Long, ByVal Desde_Fecha_adqui As String, ByVal Hasta_Fecha_adqui As String) As DataSet
        InfActivoFijo = New DataSet
        Dim Det As DataRow
        Dim Cab As DataRow
        Dim contador As Long
        ' The XML must define the "Detalle" and "Cabecera" tables used below.
        InfActivoFijo.ReadXml(Direccion)
        cnn = ser.Abrir()

        ' The comma joins with vidautil, sucursal and centrocosto act as inner joins, so an asset
        ' lacking any of those rows is left out. Dates come back as dd/mm/yyyy text (style 103),
        ' and a NULL sale date becomes an empty string. A missing asset or depreciation account
        ' shows as 0, with an empty description.
        sql = " select a.codactivo, a.codmoneda, a.codcomprobante, a.codproveedor, a.codcentro,   " & vbNewLine & _
" a.cuentaactivo,  " & vbNewLine & _
" rtrim(isnull((SELECT RTRIM(PLA.NUMPLANCUENTA) AS Cuenta1 FROM PLANCUENTAS PLA WHERE a.cuentaactivo = PLA.CODPLANCUENTA), 0))  AS Cuenta1,   " & vbNewLine & _
" rtrim(isnull((SELECT RTRIM(PLA.DESPLANCUENTA) AS Descripcion FROM PLANCUENTAS PLA WHERE a.cuentaactivo = PLA.CODPLANCUENTA), ' '))  AS Descripcion1,   " & vbNewLine & _
" a.cuentadeprecia, " & vbNewLine & _
" rtrim(isnull((SELECT RTRIM(PLA.NUMPLANCUENTA) AS Cuenta1 FROM PLANCUENTAS PLA WHERE a.cuentadeprecia = PLA.CODPLANCUENTA), 0))  AS Cuenta2,   " & vbNewLine & _
" rtrim(isnull((SELECT RTRIM(PLA.DESPLANCUENTA) AS Descripcion FROM PLANCUENTAS PLA WHERE a.cuentadeprecia = PLA.CODPLANCUENTA), ' '))  AS Descripcion2,   " & vbNewLine & _
" a.codsucursal, RTRIM(s.numsucursal) as numsucursal, RTRIM(s.dessucursal) as dessucursal, " & vbNewLine & _
" a.codusuario, a.codempresa, a.codvidautil, v.cantidadanho, " & vbNewLine & _
" a.codconcompra, a.numcomprobante, a.numactivo, " & vbNewLine & _
" a.desactivo, convert(varchar(10), a.fecadquisicion, 103) as fecadquisicion, " & vbNewLine & _
" a.costo, a.cotizacion1, a.cotizacion2, a.cohefiactual, a.fecgra, ISNULL(CONVERT(VARCHAR(10), A.FECHAVENTA, 103),'') AS FECHAVENTA,  " & vbNewLine & _
" A.PORCENTAJEVALORRESIDUAL AS PVR /*SE AGG A PEDIDO CORREO FECHA 21/01/2022 --ZZ--*/ " & vbNewLine & _
" from activofijo a, vidautil v, sucursal s, centrocosto c " & vbNewLine & _
" where a.codvidautil = v.codvidautil " & vbNewLine & _
" and a.codsucursal = s.codsucursal " & vbNewLine & _
" and a.codcentro = c.codcentro " & vbNewLine & _
" and a.codempresa = " & EmpCodigo & "  " & vbNewLine & _
" and     cast(a.fecadquisicion as datetime) " & vbNewLine & _
" between cast(@DesdeFecha as datetime) " & vbNewLine & _
" and     cast(@HastaFecha as datetime) "
        Dim desdeCenCos As String = ""
        Dim hastaCenCos As String = ""
        ' Both bounds must be nonzero for the range to apply. The codes are passed through
        ' Funcion.Validar_Tabla, and the results are compared with c.numcentro rather than the
        ' center code.
        If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then
            desdeCenCos = Funcion.Validar_Tabla("NUMCENTRO", "CENTROCOSTO", "CODCENTRO", Desde_Centro_De_Costos, EmpCodigo)
            hastaCenCos = Funcion.Validar_Tabla("NUMCENTRO", "CENTROCOSTO", "CODCENTRO", Hasta_Centro_De_Costos, EmpCodigo)
            sql += " AND c.numcentro between @DesdeCenCos AND @HastaCenCos "
        End If
        ' The branch range compares codes directly and needs both bounds nonzero.
        If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then
            sql += vbNewLine & " and a.codsucursal between " & Desde_Sucursal & " and " & Hasta_Sucursal & " "
        End If
        ' Despite the parameter names, these bounds filter a.fechaventa. When set, assets with no
        ' sale date drop out, because a NULL fails BETWEEN.
        If Desde_Fecha_adqui <> "" And Hasta_Fecha_adqui <> "" Then
            sql += vbNewLine & " and a.fechaventa between cast(@DesdeFechaAdqui as datetime) and cast(@HastaFechaAdqui as datetime) "
        End If
        Try
            cmd = New SqlCommand(sql, cnn)
            ' All six parameters are always added, even when the SQL does not reference the
            ' optional ones. Nothing becomes an empty string, and SQL Server casts the text to
            ' DATETIME.
            cmd.Parameters.AddWithValue("@DesdeFecha", If(Desde_Fecha, ""))
            cmd.Parameters.AddWithValue("@HastaFecha", If(Hasta_Fecha, ""))
            cmd.Parameters.AddWithValue("@DesdeCenCos", If(desdeCenCos, ""))
            cmd.Parameters.AddWithValue("@HastaCenCos", If(hastaCenCos, ""))
            cmd.Parameters.AddWithValue("@DesdeFechaAdqui", If(Desde_Fecha_adqui, ""))
            cmd.Parameters.AddWithValue("@HastaFechaAdqui", If(Hasta_Fecha_adqui, ""))
            dar = cmd.ExecuteReader()
            Try
                contador = 0
                Do While dar.Read
                    Det = InfActivoFijo.Tables("Detalle").NewRow
                    Det.Item("Campo1") = dar("NUMACTIVO")
                    Det.Item("Campo2") = dar("DESACTIVO")
                    Det.Item("Campo3") = dar("fecadquisicion")
                    Det.Item("Campo8") = dar("FECHAVENTA")
                    Det.Item("Numero1") = dar("COSTO")
                    Det.Item("Numero2") = dar("COHEFIACTUAL")
                    Det.Item("Campo4") = dar("NUMCOMPROBANTE")
                    Det.Item("Campo5") = dar("Cuenta1")
                    Det.Item("Campo6") = dar("Cuenta2")
                    ' Campo7 joins the branch number and description with one space.
                    Det.Item("Campo7") = dar("NUMSUCURSAL") & " " & dar("dessucursal")
                    Det.Item("Numero3") = dar("cantidadanho")
                    Det.Item("Numero5") = dar("PVR")
                    InfActivoFijo.Tables("Detalle").Rows.Add(Det)
                    contador = contador + 1
                Loop
                Cab = InfActivoFijo.Tables("Cabecera").NewRow
                Cab.Item("Campo1") = EmpDescripcion
                ' Val gives 0 for blank or non-numeric text, so the title size falls back to 14.
                ' For example, "" gives 14 and "12" gives 12.
                If Val(Tamano_Titulo) = 0 Then
                    Tamano_Titulo = 14
                End If
                Cab.Item("Numero15") = Val(Tamano_Titulo)
                ' Numero1 holds the number of detail rows loaded.
                Cab.Item("Numero1") = contador
                InfActivoFijo.Tables("Cabecera").Rows.Add(Cab)
            Finally
                ' Closing happens here before any exception leaves the method.
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try
        Finally
            ' The outer Try has no Catch, so query and read errors reach the caller after cleanup.
            ser.Cerrar(cnn)
        End Try
    End Function
#End Region

End Class
