' Builds report DataSets for suppliers, payment types, issued payment orders and purchase
' obligations. Each function loads a report schema from the XML file at Direccion, opens a
' connection through ser.Abrir into the shared cnn field, runs one company's query, and copies
' each reader row into a new Detalle row under the generic CampoN and NumeroN columns. After the
' loop it adds one Cabecera row with the company description, sometimes the branch description,
' and the count of detail rows, then closes the reader and connection. The cnn, sql, cmd and dar
' fields are shared by all four functions, and the last two also replace the shared ds field, so
' calls must not overlap.
Imports System.Data.SqlClient

Partial Public Class Informes

#Region "Declaracion de Variables"
#End Region

#Region "Proovedores"
    ''' <summary>
    ''' Lists the suppliers of company EmpCodigo with the user who recorded each one; the query does
    ''' not use SucCodigo or SucDescripcion, and Tamano_Titulo only sets the header's title size.
    ''' </summary>
    Function InfProveedor(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String, ByVal Tamano_Titulo As String) As DataSet
        Dim DsInforme As New DataSet
        Dim Dr As DataRow
        ' The XML at Direccion must define Detalle and Cabecera tables with the CampoN and NumeroN
        ' columns filled below.
        DsInforme.ReadXml(Direccion)
        cnn = ser.Abrir
        sql = ""
        ' USUARIO is joined in the WHERE clause, so a supplier whose CODUSUARIO has no USUARIO row
        ' is left out. FECGRA passes through RTRIM, so it reaches the report as text rather than
        ' as a date.
        sql = " SELECT RTRIM(P.NUMPROVEEDOR) AS NUMPROVEEDOR, RTRIM(P.NOMBRE) AS NOMBRE, RTRIM(P.APELLIDO) AS APELLIDO, RTRIM(P.RUC) AS RUC, RTRIM(P.DIRECCION) AS DIRECCION, RTRIM(P.TELEFONO) AS TELEFONO, RTRIM(P.CELULAR) AS CELULAR, RTRIM(P.FECGRA) AS FECGRA, RTRIM(U.DESUSUARIO) AS USUARIO " & vbCrLf & _
              " FROM PROVEEDOR P, USUARIO U WHERE P.CODEMPRESA = " & EmpCodigo & " AND P.CODUSUARIO = U.CODUSUARIO "
        Try
            cmd = New SqlCommand(sql, cnn)
            dar = cmd.ExecuteReader
            Try
                Dim IteracionInt As Long = 0
                While dar.Read = True
                    Dr = DsInforme.Tables("Detalle").NewRow
                    ' Apellido goes to Campo2 before Nombre in Campo3, and the user in Campo8
                    ' precedes the record date in Campo9, so the report order differs from the
                    ' SELECT order.
                    Dr("Campo1") = dar("NUMPROVEEDOR")
                    Dr("Campo2") = dar("APELLIDO")
                    Dr("Campo3") = dar("NOMBRE")
                    Dr("Campo4") = dar("RUC")
                    Dr("Campo5") = dar("DIRECCION")
                    Dr("Campo6") = dar("TELEFONO")
                    Dr("Campo7") = dar("CELULAR")
                    Dr("Campo8") = dar("USUARIO")
                    Dr("Campo9") = dar("FECGRA")
                    DsInforme.Tables("Detalle").Rows.Add(Dr)
                    IteracionInt = IteracionInt + 1
                End While
                ' An exception inside the loop is caught by the empty Catch, so the DataSet is
                ' still returned with the rows added so far and possibly no Cabecera row.
                Dr = DsInforme.Tables("Cabecera").NewRow
                Dr("Campo1") = EmpDescripcion
                ' Val reads the leading number of the text, so "16" gives 16, "12pt" gives 12, and
                ' an empty or non-numeric value gives 0 and falls back to a title size of 14.
                If Val(Tamano_Titulo) = 0 Then Tamano_Titulo = 14
                Dr("Numero15") = Val(Tamano_Titulo)
                ' Numero1 carries the detail row count, e.g. three suppliers read gives 3.
                Dr("Numero1") = IteracionInt
                DsInforme.Tables("Cabecera").Rows.Add(Dr)
            Catch
            Finally
                ' Runs whether or not reading failed, releasing the reader before the connection
                ' it uses.
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try
        Finally
            ' Also reached when SqlCommand creation or ExecuteReader throws before the inner Try,
            ' so ser.Cerrar runs on that path too; that exception still propagates to the caller.
            ser.Cerrar(cnn)
        End Try
        Return DsInforme
    End Function
#End Region

#Region "Tipo de Pago"
    ''' <summary>
    ''' Lists the payment types of company EmpCodigo with their linked plan account; SucCodigo and
    ''' SucDescripcion are not used.
    ''' </summary>
    Function InfTipodePago(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String) As DataSet
        Dim DsInforme As New DataSet
        Dim Dr As DataRow
        DsInforme.ReadXml(Direccion)
        cnn = ser.Abrir
        sql = ""
        ' The two subqueries fetch the plan account number and description for the type's
        ' CODPLANCUENTA within the same company, cast to varchar(40) and trimmed; when no account
        ' matches, ISNULL turns the result into an empty string.
        sql = "SELECT T.CODTIPOPAGO, T.CODUSUARIO, T.CODEMPRESA, T.CODPLANCUENTA, RTRIM(U.DESUSUARIO) AS USUARIO,  " & vbCrLf & _
        " isnull(rtrim(cast((SELECT pla.numplancuenta FROM plancuentas pla where pla.codempresa = " & EmpCodigo & " and T.codplancuenta = pla.codplancuenta) as varchar(40))), '')  as NUMPLANCUENTA, " & vbCrLf & _
      "isnull(rtrim(cast((SELECT pla.desplancuenta FROM plancuentas pla where pla.codempresa = " & EmpCodigo & " and T.codplancuenta = pla.codplancuenta) as varchar(40))),  '')  as DESPLANCUENTA, " & vbCrLf & _
      " RTRIM(T.NUMTIPOPAGO) AS NUMTIPOPAGO, RTRIM(T.DESTIPOPAGO) AS DESTIPOPAGO, T.PRIORIDAD, T.FECGRA FROM TIPOPAGO T, USUARIO U WHERE T.CODEMPRESA = " & EmpCodigo & "  AND T.CODUSUARIO = U.CODUSUARIO "
        Try
            cmd = New SqlCommand(sql, cnn)
            dar = cmd.ExecuteReader
            Try
                Dim IteracionInt As Long = 0
                While dar.Read = True
                    Dr = DsInforme.Tables("Detalle").NewRow
                    Dr("Campo1") = dar("NUMTIPOPAGO")
                    Dr("Campo2") = dar("DESTIPOPAGO")
                    ' Only a PRIORIDAD of exactly 1 is shown as "SI"; every other value shows
                    ' "NO". A null PRIORIDAD is shown as "NO".
                    Dim Prioridadint As Integer = 0
                    If Not IsDBNull(dar("PRIORIDAD")) Then Prioridadint = dar("PRIORIDAD")
                    If Prioridadint = 1 Then
                        Dr("Campo3") = "SI"
                    Else
                        Dr("Campo3") = "NO"
                    End If
                    ' Because of the ISNULL in the query, a type without a plan account fills
                    ' Campo4 and Campo5 with empty strings rather than DBNull.
                    Dr("Campo4") = dar("NUMPLANCUENTA")
                    Dr("Campo5") = dar("DESPLANCUENTA")
                    Dr("Campo6") = dar("USUARIO")
                    Dr("Campo7") = dar("FECGRA")
                    DsInforme.Tables("Detalle").Rows.Add(Dr)
                    IteracionInt = IteracionInt + 1
                End While
                Dr = DsInforme.Tables("Cabecera").NewRow
                Dr("Campo1") = EmpDescripcion
                Dr("Numero1") = IteracionInt
                DsInforme.Tables("Cabecera").Rows.Add(Dr)
            Catch
            Finally
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try
        Finally
            ser.Cerrar(cnn)
        End Try
        Return DsInforme
    End Function
#End Region

#Region "Orden de Pago Emitidas"
    ''' <summary>
    ''' Lists payment orders of one company and branch whose order date falls between Desde and
    ''' Hasta, both bounds included.
    ''' </summary>
    Function infOrdenDePagoEmitidas(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, _
                  ByVal SucCodigo As Long, ByVal SucDescripcion As String, ByVal Desde As String, ByVal Hasta As String, _
                  ByVal Orden As Integer) As DataSet
        ' ds is a class field, so each call disposes the DataSet left by the previous call and
        ' rebuilds it from the XML schema.
        ds.Dispose()
        ds = New DataSet
        ds.ReadXml(Direccion)
        Dim Dr As DataRow
        Dim Cont As Long = 0
        cnn = ser.Abrir
        sql = ""
        ' FECORDEN and FECGRA come back as dd/mm/yyyy text through CONVERT style 103, while the
        ' filter compares them as DATETIME against the cast parameters.
        sql = "SELECT NROORDEN, RTRIM(U.DESUSUARIO) AS USUARIO, CONVERT(char(10), O.FECORDEN, 103) AS FECORDEN, RTRIM(O.CONCEPTO) AS CONCEPTO, O.IMPORTE, CONVERT(char(10), O.FECGRA, 103) AS FECGRA " & vbCrLf & _
        "FROM ORDENPAGO O, USUARIO U " & vbCrLf & _
        "WHERE O.CODEMPRESA = " & EmpCodigo & " AND O.CODSUCURSAL = " & SucCodigo & "  AND O.CODUSUARIO = U.CODUSUARIO " & vbCrLf & _
        " AND CONVERT(DATETIME, O.FECORDEN, 103) BETWEEN (CAST(@Desde AS DATETIME)) AND (CAST(@Hasta AS DATETIME))"
        ' Orden 0 sorts by order date and 1 by order number; any other value adds no ORDER BY,
        ' leaving the row order to the server.
        Select Case Orden
            Case 0
                sql = sql + " ORDER BY CONVERT(DATETIME, O.FECORDEN, 103)"
            Case 1
                sql = sql + " ORDER BY NROORDEN"
        End Select
        Try
            cmd = New SqlCommand(sql, cnn)
            ' If passes an empty string when Desde or Hasta is Nothing, so the parameter always
            ' carries a value.
            cmd.Parameters.AddWithValue("@Desde", If(Desde, ""))
            cmd.Parameters.AddWithValue("@Hasta", If(Hasta, ""))
            dar = cmd.ExecuteReader
            Try
                Cont = 0
                While dar.Read = True
                    Dr = ds.Tables("Detalle").NewRow
                    Dr("Campo1") = dar("NROORDEN")
                    Dr("Campo2") = dar("FECORDEN")
                    Dr("Campo3") = dar("CONCEPTO")
                    ' IMPORTE is the only amount here and goes to the numeric column Numero1; the
                    ' text fields go to Campo columns.
                    Dr("Numero1") = dar("IMPORTE")
                    Dr("Campo4") = dar("USUARIO")
                    Dr("Campo5") = dar("FECGRA")
                    ds.Tables("Detalle").Rows.Add(Dr)
                    Cont += 1
                End While
                Dr = ds.Tables("Cabecera").NewRow
                Dr("Campo1") = EmpDescripcion
                ' Unlike the first two reports, this header also carries the branch description.
                Dr("Campo2") = SucDescripcion
                Dr("Numero1") = Cont
                ds.Tables("Cabecera").Rows.Add(Dr)
            Catch
            Finally
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try
        Finally
            ser.Cerrar(cnn)
        End Try
        Return ds
    End Function
#End Region

#Region "Info facturas por pagadas por proveedor con saldo, cuotas y montos por moneda"
    ''' <summary>
    ''' Lists purchases of one company and branch dated between Desde and Hasta, with supplier,
    ''' voucher type, currency, highest instalment number and purchase total.
    ''' </summary>
    Function infObligaciones(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, _
                  ByVal SucCodigo As Long, ByVal SucDescripcion As String, ByVal Desde As String, ByVal Hasta As String, _
                  ByVal Orden As Integer) As DataSet
        ds.Dispose()
        ds = New DataSet
        ds.ReadXml(Direccion)
        Dim Dr As DataRow
        Dim Cont As Long = 0
        cnn = ser.Abrir
        sql = ""
        ' NUMEROCUOTA is the highest NUMEROCUOTA in FACTURAPAGAR for the purchase, or NULL when
        ' none exist. DESPROVEEDOR joins the trimmed surname and name with no separator. The
        ' BETWEEN filters bound supplier, currency and voucher codes to fixed ranges.
        sql = " SELECT  " & vbCrLf & _
        " COM.CODMONEDA,   " & vbCrLf & _
        " RTRIM(M.NUMMONEDA) AS NUMMONEDA, " & vbCrLf & _
        " RTRIM(M.DESMONEDA) AS DESMONEDA,  " & vbCrLf & _
        " CONVERT(DATETIME, COM.FECHACOMPRA, 103) AS FECHACOMPRA, " & vbCrLf & _
        " COM.CODPROVEEDOR, " & vbCrLf & _
        " RTRIM(P.APELLIDO) + RTRIM(P.NOMBRE) AS DESPROVEEDOR, " & vbCrLf & _
        " COM.CODCOMPROBANTE, " & vbCrLf & _
        " RTRIM(C.DESCOMPROBANTE) AS DESCOMPROBANTE, " & vbCrLf & _
        " RTRIM(COM.NUMCOMPRA) AS NUMCOMPRA, " & vbCrLf & _
        " (SELECT MAX(NRO.NUMEROCUOTA) AS NUMEROCUOTA FROM FACTURAPAGAR NRO WHERE NRO.CODCOMPRA = COM.CODCOMPRA) AS NUMEROCUOTA, " & vbCrLf & _
        " COM.TOTALCOMPRA, COM.COTIZACION1, COM.COTIZACION2 " & vbCrLf & _
        " FROM COMPRAS COM, MONEDA M, PROVEEDOR P, TIPOCOMPROBANTE C " & vbCrLf & _
        " WHERE COM.CODMONEDA = M.CODMONEDA AND COM.CODPROVEEDOR = P.CODPROVEEDOR AND C.CODCOMPROBANTE = COM.CODCOMPROBANTE " & vbCrLf & _
        " AND COM.CODEMPRESA = @EmpCodigo  " & vbCrLf & _
        " AND CONVERT(DATETIME, COM.FECHACOMPRA, 103) BETWEEN (CAST(@Desde AS DATETIME)) AND (CAST(@Hasta AS DATETIME))  " & vbCrLf & _
        " AND COM.CODPROVEEDOR BETWEEN 1 AND 99999999999 " & vbCrLf & _
        " AND COM.CODMONEDA BETWEEN 1 AND 3 " & vbCrLf & _
        " AND COM.CODCOMPROBANTE BETWEEN 1 AND 9999 " & vbCrLf & _
        " AND COM.CODSUCURSAL = @SucCodigo "
        ' Both Orden values sort by purchase date; any other value adds no ORDER BY.
        Select Case Orden
            Case 0
                sql = sql + " ORDER BY COM.FECHACOMPRA"
            Case 1
                sql = sql + " ORDER BY COM.FECHACOMPRA"
        End Select
        Try
            cmd = New SqlCommand(sql, cnn)
            ' Company and branch codes are passed here as parameters, together with the date
            ' bounds.
            cmd.Parameters.AddWithValue("@Desde", If(Desde, ""))
            cmd.Parameters.AddWithValue("@Hasta", If(Hasta, ""))
            cmd.Parameters.AddWithValue("@EmpCodigo", EmpCodigo)
            cmd.Parameters.AddWithValue("@SucCodigo", SucCodigo)
            dar = cmd.ExecuteReader
            Try
                Cont = 0
                While dar.Read = True
                    Dr = ds.Tables("Detalle").NewRow
                    Dr("Campo1") = dar("CODPROVEEDOR")
                    Dr("Campo2") = dar("DESPROVEEDOR")
                    Dr("Campo3") = dar("DESCOMPROBANTE")
                    Dr("Campo4") = dar("NUMCOMPRA")
                    ' A purchase with no FACTURAPAGAR rows puts DBNull into Numero1.
                    Dr("Numero1") = dar("NUMEROCUOTA")
                    Dr("Campo5") = dar("NUMMONEDA")
                    ' TOTALCOMPRA is copied in the purchase's own currency, with Campo5 naming
                    ' that currency, and no quote conversion is applied.
                    Dr("Numero2") = dar("TOTALCOMPRA")
                    ds.Tables("Detalle").Rows.Add(Dr)
                    Cont += 1
                End While
                Dr = ds.Tables("Cabecera").NewRow
                Dr("Campo1") = EmpDescripcion
                Dr("Campo2") = SucDescripcion
                Dr("Numero1") = Cont
                ds.Tables("Cabecera").Rows.Add(Dr)
            Catch
            Finally
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try
        Finally
            ser.Cerrar(cnn)
        End Try
        ' The returned object is the shared ds field, which the next call to this function or
        ' infOrdenDePagoEmitidas disposes and replaces.
        Return ds
    End Function
#End Region

End Class
