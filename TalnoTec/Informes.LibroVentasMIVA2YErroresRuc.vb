Imports System.Data.SqlClient

Partial Public Class Informes

    ''' <summary>
    ''' Libro de ventas con varios IVA para el informe InfLibroVentasMIVA_2 (la versión 2 del
    ''' diseño): los datos son los de InfLibroVentasMIVA, con los mismos argumentos.
    ''' </summary>
    Function InfLibroVentasMIVA_2(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String, ByVal Fecha_Desde As String, ByVal Fecha_Hasta As String, ByVal Nulo As Integer, ByVal MostrarCabecera As Boolean, ByVal Filtro_No_Generar As Integer _
                                    , ByVal Mostrar_Marca_No_Generar As Boolean, ByVal Desde_Centro_De_Costos As Long, ByVal Hasta_Centro_De_Costos As Long, ByVal Desde_Sucursal As Long, ByVal Hasta_Sucursal As Long, ByVal Tamano_Titulo As String, ByVal candecimales As Integer, Optional ByVal FactorCambio As Double = 0, Optional ByVal MonInforme As Integer = 1 _
                                    , Optional ByVal MonPrincipal As Integer = 0, Optional ByVal MonSecundaria As Integer = 0) As DataSet
        Return InfLibroVentasMIVA(Direccion, EmpCodigo, EmpDescripcion, SucCodigo, SucDescripcion, Fecha_Desde, Fecha_Hasta, Nulo, MostrarCabecera, Filtro_No_Generar, _
                                  Mostrar_Marca_No_Generar, Desde_Centro_De_Costos, Hasta_Centro_De_Costos, Desde_Sucursal, Hasta_Sucursal, Tamano_Titulo, candecimales, FactorCambio, MonInforme, _
                                  MonPrincipal, MonSecundaria)
    End Function

    ''' <summary>
    ''' Errores de RUC o de timbrado en los comprobantes del libro de compras (condicionCompra = 1,
    ''' CONCOMPRAS y PROVEEDOR) o del libro de ventas (condicionVenta = 1, CONVENTAS y CLIENTES)
    ''' entre desde y hasta (una fecha vacía no limita). Con condicionRuc = 1 lista los
    ''' comprobantes cuyo RUC falta, no tiene la forma número-dígito o cuyo dígito verificador no
    ''' corresponde; con condicionTimbrado = 1, los que no tienen timbrado o no es de 8 dígitos.
    ''' Los comprobantes del exterior (TIPODOCUMENTO 4) no llevan ni RUC ni timbrado.
    ''' Detalle: Campo1 fecha, Campo2 número, Campo3 nombre, Campo4 RUC, Campo5 timbrado,
    ''' Campo6 el error, Numero1 el total en moneda de la empresa. Cabecera: Campo1 empresa,
    ''' Campo2 su RUC, Campo3 "COMPRAS" o "VENTAS", Campo4 y Campo5 las fechas, Campo6 "RUC" o
    ''' "TIMBRADO", Numero1 la cantidad de errores.
    ''' </summary>
    Function InfIc(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal condicionRuc As Integer, ByVal condicionTimbrado As Integer, ByVal condicionCompra As Integer, ByVal condicionVenta As Integer, ByVal desde As String, ByVal hasta As String) As DataSet
        Dim dsIc As New DataSet
        dsIc.ReadXml(Direccion)

        Dim cnnIc As SqlConnection
        Dim serIc As New BD.ABD
        Dim cmdIc As SqlCommand
        Dim darIc As SqlDataReader
        Dim fila As DataRow
        Dim errorIc As String
        Dim cantidad As Long = 0

        sql = ""
        If condicionVenta = 1 Then
            sql = "SELECT C.FECCOMPROBANTE, RTRIM(ISNULL(C.NUMVENTA,'')) AS NUMERO, " & _
                  "RTRIM(ISNULL(P.APELLIDO,'')) + ' ' + RTRIM(ISNULL(P.NOMBRE,'')) AS NOMBRE, RTRIM(ISNULL(P.RUC,'')) AS RUC, " & _
                  "RTRIM(ISNULL(C.NROTIMBRADO,'')) AS TIMBRADO, " & _
                  "(ISNULL(C.IMPORTEEXENTA,0) + ISNULL(C.IMPORTEBASEIMPO,0) + ISNULL(C.IMPORTEIVA,0)) * ISNULL(C.COTIZACION1,1) AS IMPORTE " & _
                  "FROM CONVENTAS C INNER JOIN CLIENTES P ON P.CODCLIENTE = C.CODCLIENTE " & _
                  "WHERE C.CODEMPRESA = @CODEMPRESA AND ISNULL(C.ANULADO,0) = 0 AND ISNULL(C.TIPODOCUMENTO,1) <> 4 "
        Else
            sql = "SELECT C.FECCOMPROBANTE, RTRIM(ISNULL(C.NUMCOMPROBANTE,'')) AS NUMERO, " & _
                  "RTRIM(ISNULL(P.APELLIDO,'')) + ' ' + RTRIM(ISNULL(P.NOMBRE,'')) AS NOMBRE, RTRIM(ISNULL(P.RUC,'')) AS RUC, " & _
                  "RTRIM(ISNULL(C.NROTIMBRADO,'')) AS TIMBRADO, " & _
                  "(ISNULL(C.IMPORTEEXENTA,0) + ISNULL(C.IMPORTEBASEIMPO,0) + ISNULL(C.IMPORTEIVA,0)) * ISNULL(C.COTIZACION1,1) AS IMPORTE " & _
                  "FROM CONCOMPRAS C INNER JOIN PROVEEDOR P ON P.CODPROVEEDOR = C.CODPROVEEDOR " & _
                  "WHERE C.CODEMPRESA = @CODEMPRESA AND C.ACCION <> 1 AND ISNULL(C.TIPODOCUMENTO,1) <> 4 "
        End If
        If desde.Trim <> "" Then sql = sql & "AND C.FECCOMPROBANTE >= @desde "
        If hasta.Trim <> "" Then sql = sql & "AND C.FECCOMPROBANTE < @hasta "
        sql = sql & "ORDER BY C.FECCOMPROBANTE, NUMERO"

        cnnIc = serIc.Abrir
        Try
            cmdIc = New SqlCommand(sql, cnnIc)
            cmdIc.CommandTimeout = 0
            cmdIc.Parameters.AddWithValue("@CODEMPRESA", EmpCodigo)
            If desde.Trim <> "" Then cmdIc.Parameters.AddWithValue("@desde", CDate(desde).Date)
            ' Se incluye todo el último día.
            If hasta.Trim <> "" Then cmdIc.Parameters.AddWithValue("@hasta", CDate(hasta).Date.AddDays(1))
            darIc = cmdIc.ExecuteReader
            Try
                While darIc.Read
                    errorIc = ""
                    If condicionRuc = 1 Then errorIc = ErrorRuc(darIc("RUC"))
                    If errorIc = "" And condicionTimbrado = 1 Then errorIc = ErrorTimbrado(darIc("TIMBRADO"))
                    If errorIc <> "" Then
                        fila = dsIc.Tables("Detalle").NewRow
                        fila("Campo1") = Format(darIc("FECCOMPROBANTE"), "dd/MM/yyyy")
                        fila("Campo2") = darIc("NUMERO")
                        fila("Campo3") = darIc("NOMBRE")
                        fila("Campo4") = darIc("RUC")
                        fila("Campo5") = darIc("TIMBRADO")
                        fila("Campo6") = errorIc
                        fila("Numero1") = darIc("IMPORTE")
                        dsIc.Tables("Detalle").Rows.Add(fila)
                        cantidad = cantidad + 1
                    End If
                End While
            Finally
                darIc.Close()
            End Try

            fila = dsIc.Tables("Cabecera").NewRow
            fila("Campo1") = EmpDescripcion
            fila("Campo2") = Me.Funcion.Descripcion_Tabla("RUCCONTRIBUYENTE", "EMPRESA", "CODEMPRESA", EmpCodigo, EmpCodigo)
            fila("Campo3") = IIf(condicionVenta = 1, "VENTAS", "COMPRAS")
            fila("Campo4") = desde
            fila("Campo5") = hasta
            fila("Campo6") = IIf(condicionRuc = 1, "RUC", "TIMBRADO")
            fila("Numero1") = cantidad
            dsIc.Tables("Cabecera").Rows.Add(fila)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            serIc.Cerrar(cnnIc)
        End Try
        Return dsIc
    End Function

    ''' <summary>
    ''' "" si el RUC tiene la forma número-dígito (por ejemplo 80012345-6) y el dígito verificador
    ''' es el del número (módulo 11: pesos 2, 3 … 11 desde la derecha; resto mayor que 1 da
    ''' 11 - resto, si no 0); si no, el error.
    ''' </summary>
    Private Function ErrorRuc(ByVal ruc As String) As String
        Dim numero As String
        Dim total, peso, i As Integer
        ruc = Trim(ruc)
        If ruc = "" Then Return "Sin RUC"
        If ruc.Length < 3 OrElse ruc.Substring(ruc.Length - 2, 1) <> "-" Then Return "RUC sin dígito verificador"
        numero = ruc.Substring(0, ruc.Length - 2)
        If Not IsNumeric(Right(ruc, 1)) Or numero.Trim = "" Then Return "RUC mal escrito"
        peso = 2
        For i = numero.Length - 1 To 0 Step -1
            If Not Char.IsDigit(numero(i)) Then Return "RUC mal escrito"
            total = total + (Asc(numero(i)) - 48) * peso
            peso = peso + 1
            If peso > 11 Then peso = 2
        Next
        If total Mod 11 > 1 Then total = 11 - total Mod 11 Else total = 0
        If CStr(total) <> Right(ruc, 1) Then Return "Dígito verificador incorrecto"
        Return ""
    End Function

    ''' <summary>"" si el timbrado tiene 8 dígitos; si no, el error.</summary>
    Private Function ErrorTimbrado(ByVal timbrado As String) As String
        timbrado = Trim(timbrado)
        If timbrado = "" Or timbrado = "0" Then Return "Sin timbrado"
        If timbrado.Length <> 8 Or Not timbrado.All(AddressOf Char.IsDigit) Then Return "Timbrado incorrecto"
        Return ""
    End Function

End Class
