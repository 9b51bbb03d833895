Imports System.Data.SqlClient
Imports System.Windows.Forms

Partial Public Class Informes

    ''' <summary>
    ''' Builds report DataSets for several code tables (cheque, payment and credit types, coupon
    ''' states, co-debtors, branches, price priorities, prices and products). Each method loads a
    ''' layout from the XML file at Direccion, which must define "Detalle" and "Cabecera" tables. It
    ''' then runs one SQL query filtered by company, copies each result row into Detalle's generic
    ''' Campo/Numero columns, and finally adds a single Cabecera row holding the company description
    ''' and the row count. The connection comes from ser.Abrir and is closed in nested Finally
    ''' blocks. Every method assigns the same non-local sql, cmd, dar and cnn, so one call must
    ''' finish before another starts on the same object.
    ''' </summary>
    Public Function InfTipoCheque(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String, Optional ByVal desdecodigo As String = "", Optional ByVal hastacodigo As String = "", Optional ByVal menu As Long = 0) As DataSet
        'Tipos de Cheque

        Dim Ds As New DataSet
        ' ReadXml fills the DataSet from the layout file. If the file lacks a "Detalle" or
        ' "Cabecera" table, Tables(name) returns Nothing and the later NewRow calls throw.
        Ds.ReadXml(Direccion)
        Dim Dr As DataRow
        ' Counts the rows copied into Detalle. It is reported in the header's Numero1 because the
        ' data reader exposes no row count up front.
        Dim Total As Long
        'Abre la conexion
        cnn = ser.Abrir
        sql = ""
        ' EmpCodigo is a Long, so it is written into the text as plain digits (for 3 this gives
        ' "C.CODEMPRESA = 3"). The WHERE-clause join to USUARIO acts as an inner join, so a row
        ' whose CODUSUARIO has no USUARIO match does not appear in the report.
        sql = " SELECT RTRIM(C.NUMTIPOCHEQUE) AS NUMTIPOCHEQUE, RTRIM(C.DESTIPOCHEQUE) AS DESTIPOCHEQUE, RTRIM(C.FECGRA) AS FECGRA, RTRIM(U.DESUSUARIO) AS DESUSUARIO 
 FROM TIPOCHEQUE C, USUARIO U WHERE C.CODEMPRESA = " & EmpCodigo & " AND C.CODUSUARIO = U.CODUSUARIO "
        ' Only menu = 1 adds the code range. The default 0, or any other value, lists every row of
        ' the company.
        If menu = 1 Then
            sql = sql & " AND C.NUMTIPOCHEQUE >= @desdecodigo AND C.NUMTIPOCHEQUE <= @hastacodigo"
        End If
        Try
            cmd = New SqlCommand(sql, cnn)
            ' The two-argument If substitutes "" when a caller passes Nothing, so each parameter
            ' always carries a value. SqlClient rejects a referenced parameter whose value is
            ' Nothing. The parameters are added even when the text does not use them, which has no
            ' effect on the query.
            cmd.Parameters.AddWithValue("@desdecodigo", If(desdecodigo, ""))
            cmd.Parameters.AddWithValue("@hastacodigo", If(hastacodigo, ""))
            ' ExecuteReader returns a forward-only reader, so rows are copied one at a time while
            ' it stays open on cnn.
            dar = cmd.ExecuteReader
            Try
                Total = 0
                Do While dar.Read
                    ' Each reader row becomes one new Detalle row. Which source column lands in
                    ' which Campo is fixed by the order of these assignments and must match what
                    ' the layout expects.
                    Dr = Ds.Tables("Detalle").NewRow
                    Dr.Item("Campo1") = dar.Item("NUMTIPOCHEQUE")
                    Dr.Item("Campo2") = dar.Item("DESTIPOCHEQUE")
                    Dr.Item("Campo3") = dar.Item("FECGRA")
                    Dr.Item("Campo4") = dar.Item("DESUSUARIO")
                    Ds.Tables("Detalle").Rows.Add(Dr)
                    Total = Total + 1
                Loop
                ' The header row is built after the loop so Numero1 holds the final count. With
                ' zero matching rows it is still added, with Numero1 = 0.
                Dr = Ds.Tables("Cabecera").NewRow
                Dr.Item("Campo1") = EmpDescripcion
                Dr.Item("Numero1") = Total
                Ds.Tables("Cabecera").Rows.Add(Dr)
            Finally
                ' The reader is closed before the connection because it holds the connection open
                ' while active.
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try
        Finally
            ' The outer Finally also runs when SqlCommand creation or ExecuteReader throws, before
            ' any reader exists, so the connection is still released. Neither Try has a Catch, so
            ' a database error reaches the caller after this cleanup.
            ser.Cerrar(cnn)
        End Try
        Return Ds
    End Function

    ''' <summary>
    ''' Same flow as the cheque-type report, reading TIPOPAGO into Campo1 to Campo4 (code,
    ''' description, FECGRA, user description).
    ''' </summary>
    Public Function InfTipoPago(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String, Optional ByVal desdecodigo As String = "", Optional ByVal hastacodigo As String = "", Optional ByVal menu As Long = 0) As DataSet

        'tipos de pago

        Dim Ds As New DataSet
        Ds.ReadXml(Direccion)
        Dim Dr As DataRow
        Dim Total As Long
        'Abre la conexion
        cnn = ser.Abrir
        sql = ""
        sql = " SELECT RTRIM(C.NUMTIPOPAGO) AS NUMTIPOPAGO, RTRIM(C.DESTIPOPAGO) AS DESTIPOPAGO, RTRIM(C.FECGRA) AS FECGRA, RTRIM(U.DESUSUARIO) AS DESUSUARIO 
 FROM TIPOPAGO C, USUARIO U WHERE C.CODEMPRESA = " & EmpCodigo & " AND C.CODUSUARIO = U.CODUSUARIO "
        If menu = 1 Then
            ' Both bounds are inclusive, so a row equal to desdecodigo or hastacodigo is kept.
            sql = sql & " AND C.NUMTIPOPAGO >= @desdecodigo AND C.NUMTIPOPAGO <= @hastacodigo"
        End If
        Try
            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@desdecodigo", If(desdecodigo, ""))
            cmd.Parameters.AddWithValue("@hastacodigo", If(hastacodigo, ""))
            dar = cmd.ExecuteReader
            Try
                Total = 0
                Do While dar.Read
                    Dr = Ds.Tables("Detalle").NewRow
                    Dr.Item("Campo1") = dar.Item("NUMTIPOPAGO")
                    Dr.Item("Campo2") = dar.Item("DESTIPOPAGO")
                    Dr.Item("Campo3") = dar.Item("FECGRA")
                    Dr.Item("Campo4") = dar.Item("DESUSUARIO")
                    Ds.Tables("Detalle").Rows.Add(Dr)
                    Total = Total + 1
                Loop
                Dr = Ds.Tables("Cabecera").NewRow
                Dr.Item("Campo1") = EmpDescripcion
                Dr.Item("Numero1") = Total
                Ds.Tables("Cabecera").Rows.Add(Dr)
            Finally
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try
        Finally
            ser.Cerrar(cnn)
        End Try
        Return Ds
    End Function

    ''' <summary>
    ''' Same flow over TIPOCREDITO, with the same four Detalle columns and the same header row.
    ''' </summary>
    Public Function InfTipoCredito(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String, Optional ByVal desdecodigo As String = "", Optional ByVal hastacodigo As String = "", Optional ByVal menu As Long = 0) As DataSet
        'Tipos de Credito

        Dim Ds As New DataSet
        Ds.ReadXml(Direccion)
        Dim Dr As DataRow
        Dim Total As Long
        'Abre la conexion
        cnn = ser.Abrir
        sql = ""
        sql = " SELECT RTRIM(C.NUMTIPOCREDITO) AS NUMTIPOCREDITO, RTRIM(C.DESTIPOCREDITO) AS DESTIPOCREDITO, RTRIM(C.FECGRA) AS FECGRA, RTRIM(U.DESUSUARIO) AS DESUSUARIO 
 FROM TIPOCREDITO C, USUARIO U WHERE C.CODEMPRESA = " & EmpCodigo & " AND C.CODUSUARIO = U.CODUSUARIO "
        If menu = 1 Then
            ' With menu = 1, desdecodigo "2" and hastacodigo "5" keep codes 2 through 5. Passing
            ' the same value for both returns at most the rows with that single code.
            sql = sql & " AND C.NUMTIPOCREDITO >= @desdecodigo AND C.NUMTIPOCREDITO <= @hastacodigo"
        End If
        Try
            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@desdecodigo", If(desdecodigo, ""))
            cmd.Parameters.AddWithValue("@hastacodigo", If(hastacodigo, ""))
            dar = cmd.ExecuteReader
            Try
                Total = 0
                Do While dar.Read
                    Dr = Ds.Tables("Detalle").NewRow
                    Dr.Item("Campo1") = dar.Item("NUMTIPOCREDITO")
                    Dr.Item("Campo2") = dar.Item("DESTIPOCREDITO")
                    Dr.Item("Campo3") = dar.Item("FECGRA")
                    Dr.Item("Campo4") = dar.Item("DESUSUARIO")
                    Ds.Tables("Detalle").Rows.Add(Dr)
                    Total = Total + 1
                Loop
                Dr = Ds.Tables("Cabecera").NewRow
                Dr.Item("Campo1") = EmpDescripcion
                Dr.Item("Numero1") = Total
                Ds.Tables("Cabecera").Rows.Add(Dr)
            Finally
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try
        Finally
            ser.Cerrar(cnn)
        End Try
        Return Ds
    End Function

    ''' <summary>
    ''' Unlike the other methods, the bound defaults are " " and "ZZZZZZZZZZ". A call with menu = 1
    ''' that omits the bounds therefore compares against those two strings instead of two empty
    ''' strings.
    ''' </summary>
    Public Function InfEstadoCupon(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String, Optional ByVal desdecodigo As String = " ", Optional ByVal hastacodigo As String = "ZZZZZZZZZZ", Optional ByVal menu As Long = 0) As DataSet

        Dim Ds As New DataSet
        Ds.ReadXml(Direccion)
        Dim Dr As DataRow
        Dim Total As Long
        'Abre la conexion
        cnn = ser.Abrir
        sql = ""
        ' Same four-column shape as the type reports: code, description, FECGRA and the user
        ' description, all trimmed by RTRIM.
        sql = " SELECT RTRIM(C.NUMESTADOCUPON) AS NUMESTADOCUPON, RTRIM(C.DESESTADOCUPON) AS DESESTADOCUPON, RTRIM(C.FECGRA) AS FECGRA, RTRIM(U.DESUSUARIO) AS DESUSUARIO 
 FROM ESTADOCUPON C, USUARIO U WHERE C.CODEMPRESA = " & EmpCodigo & " AND C.CODUSUARIO = U.CODUSUARIO "
        If menu = 1 Then
            sql = sql & " AND C.NUMESTADOCUPON >= @desdecodigo AND C.NUMESTADOCUPON <= @hastacodigo"
        End If
        Try
            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@desdecodigo", If(desdecodigo, ""))
            cmd.Parameters.AddWithValue("@hastacodigo", If(hastacodigo, ""))
            dar = cmd.ExecuteReader
            Try
                Total = 0
                Do While dar.Read
                    Dr = Ds.Tables("Detalle").NewRow
                    Dr.Item("Campo1") = dar.Item("NUMESTADOCUPON")
                    Dr.Item("Campo2") = dar.Item("DESESTADOCUPON")
                    Dr.Item("Campo3") = dar.Item("FECGRA")
                    Dr.Item("Campo4") = dar.Item("DESUSUARIO")
                    Ds.Tables("Detalle").Rows.Add(Dr)
                    Total = Total + 1
                Loop
                Dr = Ds.Tables("Cabecera").NewRow
                Dr.Item("Campo1") = EmpDescripcion
                Dr.Item("Numero1") = Total
                Ds.Tables("Cabecera").Rows.Add(Dr)
            Finally
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try
        Finally
            ser.Cerrar(cnn)
        End Try
        Return Ds
    End Function

    ''' <summary>
    ''' Reads CODEUDORES with seven detail columns instead of four. The header row is still only the
    ''' company description and count.
    ''' </summary>
    Public Function InfCodeudores(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String, Optional ByVal desdecodigo As String = "", Optional ByVal hastacodigo As String = "", Optional ByVal menu As Long = 0) As DataSet

        Dim Ds As New DataSet
        Ds.ReadXml(Direccion)
        Dim Dr As DataRow
        Dim Total As Long
        'Abre la conexion
        cnn = ser.Abrir
        sql = ""
        sql = " SELECT RTRIM(C.CEDULA) AS CEDULA, RTRIM(C.NOMBRE) AS NOMBRE, RTRIM(C.APELLIDO) AS APELLIDO, 
 RTRIM(C.DIRECCION) AS DIRECCION, RTRIM(C.FECHANACIMIENTO) AS FECHANACIMIENTO, RTRIM(C.FECGRA) AS FECGRA, RTRIM(U.DESUSUARIO) AS DESUSUARIO 
 FROM CODEUDORES C, USUARIO U WHERE C.CODEMPRESA = " & EmpCodigo & " AND C.CODUSUARIO = U.CODUSUARIO "
        If menu = 1 Then
            ' The range applies to CEDULA, the first Detalle column, rather than a numeric code
            ' column.
            sql = sql & " AND C.CEDULA >= @desdecodigo AND C.CEDULA <= @hastacodigo"
        End If
        Try
            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@desdecodigo", If(desdecodigo, ""))
            cmd.Parameters.AddWithValue("@hastacodigo", If(hastacodigo, ""))
            dar = cmd.ExecuteReader
            Try
                Total = 0
                Do While dar.Read
                    Dr = Ds.Tables("Detalle").NewRow
                    ' Campo1 to Campo7 receive CEDULA, NOMBRE, APELLIDO, DIRECCION,
                    ' FECHANACIMIENTO, FECGRA and DESUSUARIO in that order.
                    Dr.Item("Campo1") = dar.Item("CEDULA")
                    Dr.Item("Campo2") = dar.Item("NOMBRE")
                    Dr.Item("Campo3") = dar.Item("APELLIDO")
                    Dr.Item("Campo4") = dar.Item("DIRECCION")
                    Dr.Item("Campo5") = dar.Item("FECHANACIMIENTO")
                    Dr.Item("Campo6") = dar.Item("FECGRA")
                    Dr.Item("Campo7") = dar.Item("DESUSUARIO")
                    Ds.Tables("Detalle").Rows.Add(Dr)
                    Total = Total + 1
                Loop
                Dr = Ds.Tables("Cabecera").NewRow
                Dr.Item("Campo1") = EmpDescripcion
                Dr.Item("Numero1") = Total
                Ds.Tables("Cabecera").Rows.Add(Dr)
            Finally
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try
        Finally
            ser.Cerrar(cnn)
        End Try
        Return Ds
    End Function

    ''' <summary>
    ''' Tamano_Titulo is a required parameter placed before the optional ones. Callers must supply
    ''' it positionally, and it ends up in the header's Numero15.
    ''' </summary>
    Public Function InfSucursal(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String, ByVal Tamano_Titulo As String, Optional ByVal desdecodigo As String = "", Optional ByVal hastacodigo As String = "", Optional ByVal menu As Long = 0) As DataSet

        'Sucursales

        Dim Ds As New DataSet
        Ds.ReadXml(Direccion)
        Dim Dr As DataRow
        Dim Total As Long
        'Abre la conexion
        cnn = ser.Abrir
        sql = ""
        ' Joins SUCURSAL to ZONA and USUARIO in the WHERE clause. A branch whose CODZONA has no
        ' ZONA row is left out of the report, as well as one without a matching user.
        sql = " SELECT RTRIM(C.NUMSUCURSAL) AS NUMSUCURSAL, RTRIM(C.DESSUCURSAL) AS DESSUCURSAL, RTRIM (C.DIRECCION) AS DIRECCION, RTRIM (C.TELEFONO) AS TELEFONO, 
RTRIM (Z.DESZONA) AS DESZONA, RTRIM(C.FECGRA) AS FECGRA, RTRIM(U.DESUSUARIO) AS DESUSUARIO 
 FROM SUCURSAL C, ZONA Z, USUARIO U WHERE C.CODEMPRESA = " & EmpCodigo & " AND C.CODUSUARIO = U.CODUSUARIO AND C.CODZONA = Z.CODZONA "
        If menu = 1 Then
            sql = sql & " AND C.NUMSUCURSAL >= @desdecodigo AND C.NUMSUCURSAL <= @hastacodigo"
        End If
        Try
            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@desdecodigo", If(desdecodigo, ""))
            cmd.Parameters.AddWithValue("@hastacodigo", If(hastacodigo, ""))
            dar = cmd.ExecuteReader
            Try
                Total = 0
                Do While dar.Read
                    Dr = Ds.Tables("Detalle").NewRow
                    Dr.Item("Campo1") = dar.Item("NUMSUCURSAL")
                    Dr.Item("Campo2") = dar.Item("DESSUCURSAL")
                    Dr.Item("Campo3") = dar.Item("DIRECCION")
                    Dr.Item("Campo4") = dar.Item("TELEFONO")
                    Dr.Item("Campo5") = dar.Item("DESZONA")
                    Dr.Item("Campo6") = dar.Item("FECGRA")
                    Dr.Item("Campo7") = dar.Item("DESUSUARIO")
                    Ds.Tables("Detalle").Rows.Add(Dr)
                    Total = Total + 1
                Loop
                Dr = Ds.Tables("Cabecera").NewRow
                Dr.Item("Campo1") = EmpDescripcion
                ' Val reads the leading number of the text: "16" gives 16, "12abc" gives 12, and
                ' "" or "abc" give 0. On 0 the string is set to 14, which Val then reads back as
                ' 14 for Numero15.
                If Val(Tamano_Titulo) = 0 Then Tamano_Titulo = 14
                Dr.Item("Numero15") = Val(Tamano_Titulo)
                Dr.Item("Numero1") = Total
                Ds.Tables("Cabecera").Rows.Add(Dr)
            Finally
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try
        Finally
            ser.Cerrar(cnn)
        End Try
        Return Ds
    End Function

    Function InfPrecioPrioridad(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String, Optional ByVal desdecodigo As String = "", Optional ByVal hastacodigo As String = "", Optional ByVal menu As Long = 0) As DataSet

        Dim Ds As New DataSet
        Ds.ReadXml(Direccion)
        Dim Dr As DataRow
        Dim Total As Long
        'Abre la conexion
        cnn = ser.Abrir
        sql = ""
        ' ORDEN is selected without RTRIM, so it reaches Campo3 in its column type rather than as
        ' trimmed text.
        sql = " SELECT RTRIM(C.NUMPRIORIDAD) AS NUMPRIORIDAD, RTRIM(C.DESPRIORIDAD) AS DESPRIORIDAD, C.ORDEN AS ORDEN, RTRIM(C.FECGRA) AS FECGRA, RTRIM(U.DESUSUARIO) AS DESUSUARIO 
 FROM PRECIOPRIORIDAD C, USUARIO U WHERE C.CODEMPRESA = " & EmpCodigo & " AND C.CODUSUARIO = U.CODUSUARIO "
        ' ORDER BY must follow every WHERE condition, so it is appended after the optional range
        ' in both branches. The result is the same ordering with or without the filter.
        If menu = 1 Then
            sql = sql & " AND C.NUMPRIORIDAD >= @desdecodigo AND C.NUMPRIORIDAD <= @hastacodigo"
            sql = sql & " ORDER BY CODPRIORIDAD "
        Else
            sql = sql & " ORDER BY CODPRIORIDAD "
        End If
        Try
            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@desdecodigo", If(desdecodigo, ""))
            cmd.Parameters.AddWithValue("@hastacodigo", If(hastacodigo, ""))
            dar = cmd.ExecuteReader
            Try
                Total = 0
                Do While dar.Read
                    Dr = Ds.Tables("Detalle").NewRow
                    Dr.Item("Campo1") = dar.Item("NUMPRIORIDAD")
                    Dr.Item("Campo2") = dar.Item("DESPRIORIDAD")
                    Dr.Item("Campo3") = dar.Item("ORDEN")
                    Dr.Item("Campo4") = dar.Item("FECGRA")
                    Dr.Item("Campo5") = dar.Item("DESUSUARIO")
                    Ds.Tables("Detalle").Rows.Add(Dr)
                    Total = Total + 1
                Loop
                Dr = Ds.Tables("Cabecera").NewRow
                Dr.Item("Campo1") = EmpDescripcion
                Dr.Item("Numero1") = Total
                Ds.Tables("Cabecera").Rows.Add(Dr)
            Finally
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try
        Finally
            ser.Cerrar(cnn)
        End Try
        Return Ds

    End Function

    ''' <summary>
    ''' Lists sale prices by joining PRECIO to its branch, product, client type, priority, currency
    ''' and user rows. Each PRECIO row that matches all six lookups becomes one Detalle row.
    ''' </summary>
    Function InfPrecios(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String, Optional ByVal desdecodigo As String = "", Optional ByVal hastacodigo As String = "", Optional ByVal menu As Long = 0) As DataSet

        Dim Ds As New DataSet
        Ds.ReadXml(Direccion)
        Dim Dr As DataRow
        Dim Total As Long
        'Abre la conexion
        cnn = ser.Abrir
        sql = ""
        ' FECGRA here comes from PRODUCTOS (P), not from the PRECIO row, and DESTIPOCLIENTE is not
        ' trimmed.
        sql = " SELECT RTRIM(S.DESSUCURSAL) AS DESSUCURSAL, RTRIM(P.DESPRODUCTO) AS DESPRODUCTO, TC.DESTIPOCLIENTE AS DESTIPOCLIENTE, 
RTRIM(PP.DESPRIORIDAD) AS DESPRIORIDAD, RTRIM(M.DESMONEDA) AS DESMONEDA, PR.PRECIOVENTA AS PRECIOVENTA, RTRIM(P.FECGRA) AS FECGRA, RTRIM(U.DESUSUARIO) AS DESUSUARIO 
FROM PRECIOPRIORIDAD PP, USUARIO U, PRECIO PR, PRODUCTOS P, MONEDA M, SUCURSAL S, TIPOCLIENTE TC 
WHERE PR.CODEMPRESA = " & EmpCodigo & " AND PR.CODUSUARIO = U.CODUSUARIO AND PR.CODTIPOCLIENTE = TC.CODTIPOCLIENTE 
AND S.CODSUCURSAL = PR.CODSUCURSAL AND PP.CODPRIORIDAD = PR.CODPRIORIDAD AND M.CODMONEDA = PR.CODMONEDA AND P.CODPRODUCTO = PR.CODPRODUCTO"
        If menu = 1 Then
            ' The range applies to the product code, so menu = 1 restricts the report to a span of
            ' products across every branch and priority.
            sql = sql & " AND P.CODPRODUCTO >= @desdecodigo AND P.CODPRODUCTO <= @hastacodigo"
            ' Ordering by branch and then product groups a product's prices within each branch in
            ' the listing.
            sql = sql & " ORDER BY PR.CODSUCURSAL, PR.CODPRODUCTO "
        Else
            sql = sql & " ORDER BY PR.CODSUCURSAL, PR.CODPRODUCTO "
        End If
        Try
            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@desdecodigo", If(desdecodigo, ""))
            cmd.Parameters.AddWithValue("@hastacodigo", If(hastacodigo, ""))
            dar = cmd.ExecuteReader
            Try
                Total = 0
                Do While dar.Read
                    Dr = Ds.Tables("Detalle").NewRow
                    Dr.Item("Campo1") = dar.Item("DESSUCURSAL")
                    Dr.Item("Campo2") = dar.Item("DESPRODUCTO")
                    Dr.Item("Campo3") = dar.Item("DESTIPOCLIENTE")
                    Dr.Item("Campo4") = dar.Item("DESPRIORIDAD")
                    Dr.Item("Campo5") = dar.Item("DESMONEDA")
                    ' PRECIOVENTA is copied as read, not trimmed or converted, so Campo6 receives
                    ' the column's original value.
                    Dr.Item("Campo6") = dar.Item("PRECIOVENTA")
                    Dr.Item("Campo7") = dar.Item("FECGRA")
                    Dr.Item("Campo8") = dar.Item("DESUSUARIO")
                    Ds.Tables("Detalle").Rows.Add(Dr)
                    Total = Total + 1
                Loop
                Dr = Ds.Tables("Cabecera").NewRow
                Dr.Item("Campo1") = EmpDescripcion
                Dr.Item("Numero1") = Total
                Ds.Tables("Cabecera").Rows.Add(Dr)
            Finally
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try
        Finally
            ser.Cerrar(cnn)
        End Try
        Return Ds

    End Function

    ''' <summary>
    ''' Reports products joined to twelve lookup tables. The caller can add extra SQL through
    ''' condiciones. existencia and costo choose whether stock and last cost fill Numero1 and
    ''' Numero2 of each detail row.
    ''' </summary>
    Function InfProductos(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String, Optional ByVal condiciones As String = "", Optional ByVal existencia As Long = 0, Optional ByVal costo As Long = 1) As DataSet
        Dim Ds As New DataSet
        Ds.ReadXml(Direccion)
        Dim Dr As DataRow
        cnn = ser.Abrir()
        sql = ""
        ' PRODUCTOACTIVO maps 1 to 'ACTIVO' and 0 to 'INACTIVO', and any other value to NULL.
        ' EXISTENCIA sums CANTIDAD over every PRODUCTOSUCURSAL row of the product, whatever the
        ' branch. ISNULL turns "no rows" into 0 (for example, quantities 5 and 3 give 8, and none
        ' gives 0).
        sql = "SELECT 
RTRIM (F.DESFAMILIA) AS DESFAMILIA, (L.DESLINEA) AS DESLINEA, (R.DESRUBRO) AS DESRUBRO, 
RTRIM(CO.DESCOLOR) AS DESCOLOR, RTRIM(TA.DESTALLE) AS DESTALLE, RTRIM(I.DESIVA) AS DESIVA, 
RTRIM(ME.DESMEDIDA) AS DESMEDIDA, RTRIM(M.DESMONEDA) AS DESMONEDA, 
RTRIM(E.DESESTADOPRODUCTO) AS DESESTADOPRODUCTO, RTRIM(D.PORCENTAJEDESCUENTO) AS DESCUENTO, 
RTRIM(P.CODIGOBARRA) AS CODIGOBARRA, RTRIM(P.DESPRODUCTO) AS DESPRODUCTO, 
RTRIM(P.FECHAINGRESO) AS FECHAINGRESO, RTRIM(U.DESUSUARIO) AS DESUSUARIO, P.ULTIMOCOSTO AS ULTIMOCOSTO, 
(SELECT CASE 
WHEN (SELECT PR.PRODUCTOACTIVO FROM PRODUCTOS PR WHERE P.CODPRODUCTO = PR.CODPRODUCTO ) = 1 THEN 'ACTIVO' 
WHEN (SELECT PR.PRODUCTOACTIVO FROM PRODUCTOS PR WHERE P.CODPRODUCTO = PR.CODPRODUCTO ) = 0 THEN 'INACTIVO' 
END AS ACTIVO) AS PRODUCTOACTIVO, ISNULL((SELECT SUM(PS.CANTIDAD) FROM PRODUCTOSUCURSAL PS WHERE PS.CODPRODUCTO = P.CODPRODUCTO),0) AS EXISTENCIA 
FROM USUARIO U, PRODUCTOS P, FAMILIA F, 
LINEA L, RUBRO R, COLOR CO, TALLE TA, IVA I, MONEDA M, UNIDADMEDIDA ME, 
ESTADOPRODUCTO E, DESCUENTOPRODUCTO D 
WHERE 
P.CODEMPRESA = " & EmpCodigo & " 
AND P.CODUSUARIO = U.CODUSUARIO 
AND P.CODFAMILIA = F.CODFAMILIA  
AND P.CODLINEA = L.CODLINEA 
AND P.CODRUBRO = R.CODRUBRO 
AND P.NUMCOLOR = CO.NUMCOLOR 
AND P.COL_CODEMPRESA = CO.CODEMPRESA 
AND P.NUMTALLE = TA.NUMTALLE 
AND P.TAL_CODEMPRESA = TA.CODEMPRESA 
AND P.CODIVA = I.CODIVA 
AND P.CODMEDIDA = ME.CODMEDIDA 
AND P.CODMONEDA = M.CODMONEDA 
AND P.CODESTADOPRODUCTO = E.CODESTADOPRODUCTO 
AND P.CODDESCUENTO = D.CODDESCUENTO "
        ' condiciones is appended verbatim after the fixed WHERE text, which ends in a space. It
        ' must therefore continue that clause, for example "AND P.CODFAMILIA = 2" or an ORDER BY.
        ' Text that is only whitespace is ignored.
        If condiciones.Trim.Length <> 0 Then sql = sql & condiciones
        Try
            cmd = New SqlCommand(sql, cnn)
            dar = cmd.ExecuteReader
            Try
                ' The local tot plays the role that Total has in the other methods.
                Dim tot As Long = 0
                Do While dar.Read
                    Dr = Ds.Tables("Detalle").NewRow
                    Dr.Item("Campo1") = dar.Item("CODIGOBARRA")
                    Dr.Item("Campo2") = dar.Item("DESFAMILIA")
                    Dr.Item("Campo3") = dar.Item("DESLINEA")
                    Dr.Item("Campo4") = dar.Item("DESRUBRO")
                    Dr.Item("Campo5") = dar.Item("DESCOLOR")
                    Dr.Item("Campo6") = dar.Item("DESTALLE")
                    Dr.Item("Campo7") = dar.Item("DESMONEDA")
                    Dr.Item("Campo8") = dar.Item("DESESTADOPRODUCTO")
                    Dr.Item("Campo9") = dar.Item("DESIVA")
                    Dr.Item("Campo10") = dar.Item("DESMEDIDA")
                    Dr.Item("Campo11") = dar.Item("DESPRODUCTO")
                    Dr.Item("Campo12") = dar.Item("PRODUCTOACTIVO")
                    Dr.Item("Campo13") = dar.Item("FECHAINGRESO")
                    Dr.Item("Campo14") = dar.Item("DESUSUARIO")
                    ' Stock is written only when existencia = 1. With the default 0, Numero1 of
                    ' the detail row is left unset.
                    If existencia = 1 Then Dr.Item("Numero1") = dar.Item("EXISTENCIA")
                    ' costo defaults to 1, so the last cost is included unless the caller passes
                    ' another value.
                    If costo = 1 Then Dr.Item("Numero2") = dar.Item("ULTIMOCOSTO")
                    Ds.Tables("Detalle").Rows.Add(Dr)
                    tot = tot + 1
                Loop
                Dr = Ds.Tables("Cabecera").NewRow
                Dr.Item("Campo1") = EmpDescripcion
                ' In the header, Numero1 is the product count, while in Detalle rows the same
                ' column name carries stock.
                Dr.Item("Numero1") = tot
                Ds.Tables("Cabecera").Rows.Add(Dr)
            Finally
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try
        Finally
            ser.Cerrar(cnn)
        End Try

        Return Ds
    End Function

End Class
