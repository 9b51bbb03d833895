' Builds in-memory detail tables for entries and reads grouped purchase totals that have no entry
' yet. MakeTable, MakeTable2 and MakeTable3 create the three shared DataTables, and each must run
' before its matching MakeDataSet method, because the table fields start as Nothing.
' CrearDataTable copies the rows of one entry number from detAsiento into detAsiento2. The two
' reader functions build the same filtered, grouped query over CONCOMPRAS, one keyed on CUENTAD
' and one on CUENTAH. Each returns an open SqlDataReader on the shared connection field cnn.
Imports System.Data.SqlClient
Imports Funcion
Imports BD
Imports SentLibroVentas
Imports SentLibroCompra
Imports SentAsientos


Partial Public Class Generar
    ''' <summary>
    ''' Holds the query text built by the reader functions; it is a shared field, so each call
    ''' overwrites the text left by the previous one.
    ''' </summary>
    Dim sql As String
    Dim sqltemp As String

    Dim dar, dar2, dar3 As SqlDataReader
    ''' <summary>
    ''' Each reader call replaces this with the connection from ABD.Abrir; the SqlDataReader it
    ''' returns needs this connection to stay open while it is read.
    ''' </summary>
    Dim cnn As New SqlConnection
    Dim cnn2 As New SqlConnection
    Dim cnn3 As New SqlConnection
    Dim cmd, cmd2, cmd3 As SqlCommand
    Dim ds As New DataSet
    Dim dr As SqlDataReader
    Dim sentFuncion As New Funcion.Funcion
    Dim sentFuncion2 As New Funcion.Cadenas
    Dim sentAsientos As New sentAsientos.Asientos
    Dim SentLibroCompra As New SentLibroCompra.LibroCompra
    Dim SentLibroVenta As New sentLibroVentas.LibroVenta

    'Tablas de detalles de asientos temporales antes de generar asiento
    Dim detAsiento, detAsiento2, detAsiento3 As DataTable
    Dim CanAsientos As Long
    Dim a(9999999) As String ' proximo numero
    Dim OrdenCuenta As String
    Dim Orden As Long
    Dim nroAsientosRevertidos(9999999) As String
    Dim asientoinicio As Long
    Dim asientofin As Long
    ''' <summary>
    ''' Calling this again replaces detAsiento and drops its rows. Columns are added in the order
    ''' Asientos, Lin, Cuenta, Descripcion, Debe, Haber, Comentario, Eliminado, CodCuenta,
    ''' CodCentro, so CodCuenta and CodCentro sit last; access by name is unaffected, but access by
    ''' index sees this order.
    ''' </summary>
    Private Sub MakeTable() 'crea tabla temporal
        detAsiento = New DataTable("detAsiento")
        Dim column As DataColumn = New DataColumn("Asientos", GetType(Long))
        Dim column2 As DataColumn = New DataColumn("Lin", GetType(Long))
        Dim column3 As DataColumn = New DataColumn("Cuenta", GetType(Long))
        Dim column4 As DataColumn = New DataColumn("CodCuenta", GetType(Long))
        Dim column5 As DataColumn = New DataColumn("Descripcion", GetType(String))
        Dim column6 As DataColumn = New DataColumn("Debe", GetType(String))
        Dim column7 As DataColumn = New DataColumn("Haber", GetType(String))
        Dim column8 As DataColumn = New DataColumn("Comentario", GetType(String))
        Dim column9 As DataColumn = New DataColumn("Eliminado", GetType(Short))
        Dim column10 As DataColumn = New DataColumn("CodCentro", GetType(Long))
        detAsiento.Columns.Add(column)
        detAsiento.Columns.Add(column2)
        detAsiento.Columns.Add(column3)
        detAsiento.Columns.Add(column5)
        detAsiento.Columns.Add(column6)
        detAsiento.Columns.Add(column7)
        detAsiento.Columns.Add(column8)
        detAsiento.Columns.Add(column9)
        detAsiento.Columns.Add(column4)
        detAsiento.Columns.Add(column10)
    End Sub
    ''' <summary>
    ''' Lin is the row count plus one, so the first row gets 1, the second 2, and so on. The row is
    ''' appended first and then filled through index n - 1, which is the appended row. Cuenta
    ''' arrives as a String for a Long column, so text that does not convert to a number fails on
    ''' assignment. CodCentro defaults to 1 when omitted.
    ''' </summary>
    Private Sub MakeDataSet(ByVal Asiento As Long, ByVal Cuenta As String, ByVal Descripcion As String, ByVal Debe As String, ByVal Haber As String, ByVal Comentario As String,
                            ByVal Codigo_Cuenta As Long, Optional ByVal Codigo_Centro As Long = 1)
        Dim n As Integer = detAsiento.Rows.Count + 1
        Dim NewrowT As DataRow = detAsiento.NewRow
        NewrowT("Lin") = n
        detAsiento.Rows.Add(NewrowT)
        detAsiento.Rows(n - 1)("Asientos") = Asiento
        detAsiento.Rows(n - 1)("Cuenta") = Cuenta
        detAsiento.Rows(n - 1)("Descripcion") = Descripcion
        detAsiento.Rows(n - 1)("Debe") = Debe
        detAsiento.Rows(n - 1)("Haber") = Haber
        detAsiento.Rows(n - 1)("Comentario") = Comentario
        detAsiento.Rows(n - 1)("Eliminado") = 0
        detAsiento.Rows(n - 1)("CodCuenta") = Codigo_Cuenta
        detAsiento.Rows(n - 1)("CodCentro") = Codigo_Centro
    End Sub
    ''' <summary>
    ''' Uses the same column layout as detAsiento, so CrearDataTable can copy a row field for field.
    ''' Calling this again empties detAsiento2.
    ''' </summary>
    Private Sub MakeTable2() 'crea tabla temporal
        detAsiento2 = New DataTable("detAsiento")
        Dim column As DataColumn = New DataColumn("Asientos", GetType(Long))
        Dim column2 As DataColumn = New DataColumn("Lin", GetType(Long))
        Dim column3 As DataColumn = New DataColumn("Cuenta", GetType(Long))
        Dim column4 As DataColumn = New DataColumn("CodCuenta", GetType(Long))
        Dim column5 As DataColumn = New DataColumn("Descripcion", GetType(String))
        Dim column6 As DataColumn = New DataColumn("Debe", GetType(String))
        Dim column7 As DataColumn = New DataColumn("Haber", GetType(String))
        Dim column8 As DataColumn = New DataColumn("Comentario", GetType(String))
        Dim column9 As DataColumn = New DataColumn("Eliminado", GetType(Short))
        Dim column10 As DataColumn = New DataColumn("CodCentro", GetType(Long))
        detAsiento2.Columns.Add(column)
        detAsiento2.Columns.Add(column2)
        detAsiento2.Columns.Add(column3)
        detAsiento2.Columns.Add(column5)
        detAsiento2.Columns.Add(column6)
        detAsiento2.Columns.Add(column7)
        detAsiento2.Columns.Add(column8)
        detAsiento2.Columns.Add(column9)
        detAsiento2.Columns.Add(column4)
        detAsiento2.Columns.Add(column10)
    End Sub
    ''' <summary>
    ''' Works like MakeDataSet, except that Codigo_Centro is required. Lin is numbered within
    ''' detAsiento2, so a copied row gets the next line number here, not its Lin from detAsiento.
    ''' </summary>
    Private Sub MakeDataSet2(ByVal Asiento As Long, ByVal Cuenta As String, ByVal Descripcion As String, ByVal Debe As String, ByVal Haber As String, ByVal Comentario As String,
                            ByVal Codigo_Cuenta As Long, Codigo_Centro As Long)
        Dim n As Integer = detAsiento2.Rows.Count + 1
        Dim NewrowT As DataRow = detAsiento2.NewRow
        NewrowT("Lin") = n
        detAsiento2.Rows.Add(NewrowT)
        detAsiento2.Rows(n - 1)("Asientos") = Asiento
        detAsiento2.Rows(n - 1)("Cuenta") = Cuenta
        detAsiento2.Rows(n - 1)("Descripcion") = Descripcion
        detAsiento2.Rows(n - 1)("Debe") = Debe
        detAsiento2.Rows(n - 1)("Haber") = Haber
        detAsiento2.Rows(n - 1)("Comentario") = Comentario
        detAsiento2.Rows(n - 1)("Eliminado") = 0
        detAsiento2.Rows(n - 1)("CodCuenta") = Codigo_Cuenta
        detAsiento2.Rows(n - 1)("CodCentro") = Codigo_Centro
    End Sub

    ''' <summary>
    ''' Builds a separate six-column table, with a currency code, two rate values and a centre code
    ''' for each row. Unlike the other two tables, it has no Lin column.
    ''' </summary>
    Private Sub MakeTable3() 'crea tabla temporal
        detAsiento3 = New DataTable("detBoletas")
        Dim column As DataColumn = New DataColumn("Boletas", GetType(Long))
        Dim column2 As DataColumn = New DataColumn("Actual", GetType(Long))
        Dim column3 As DataColumn = New DataColumn("Moneda", GetType(Long))
        Dim column4 As DataColumn = New DataColumn("Cotizacion1", GetType(Decimal))
        Dim column5 As DataColumn = New DataColumn("Cotizacion2", GetType(Decimal))
        Dim column6 As DataColumn = New DataColumn("Centro", GetType(Long))
        detAsiento3.Columns.Add(column)
        detAsiento3.Columns.Add(column2)
        detAsiento3.Columns.Add(column3)
        detAsiento3.Columns.Add(column4)
        detAsiento3.Columns.Add(column5)
        detAsiento3.Columns.Add(column6)

    End Sub

    ''' <summary>
    ''' Appends one row and fills it through index n - 1; Codigo_De_Compra is stored in the Boletas
    ''' column.
    ''' </summary>
    Private Sub MakeDataSet3(ByVal Codigo_De_Compra As Long, ByVal Actual As Long, ByVal Moneda As Long,
                            ByVal Cotizacion1 As Decimal, Cotizacion2 As Decimal, ByVal Centro As Long)
        Dim n As Integer = detAsiento3.Rows.Count + 1
        Dim NewrowT As DataRow = detAsiento3.NewRow
        detAsiento3.Rows.Add(NewrowT)
        detAsiento3.Rows(n - 1)("Boletas") = Codigo_De_Compra
        detAsiento3.Rows(n - 1)("Actual") = Actual
        detAsiento3.Rows(n - 1)("Moneda") = Moneda
        detAsiento3.Rows(n - 1)("Cotizacion1") = Cotizacion1
        detAsiento3.Rows(n - 1)("Cotizacion2") = Cotizacion2
        detAsiento3.Rows(n - 1)("Centro") = Centro
    End Sub

    ''' <summary>
    ''' Scans detAsiento in order and appends each row whose Asientos equals Actual to detAsiento2.
    ''' detAsiento2 is not cleared first, so calling again without MakeTable2 adds to the earlier
    ''' rows. It returns the shared table, not a copy. Example: with detAsiento rows for entries 1,
    ''' 2, 1, Actual = 1, and an empty detAsiento2, two rows are added, with Lin 1 and 2.
    ''' </summary>
    Public Function CrearDataTable(ByVal Actual As Long) As DataTable
        Dim dr As DataTable
        For i As Integer = 1 To detAsiento.Rows.Count
            If detAsiento.Rows(i - 1)("Asientos") = Actual Then
                MakeDataSet2(Actual, detAsiento.Rows(i - 1)("Cuenta"), detAsiento.Rows(i - 1)("Descripcion"), detAsiento.Rows(i - 1)("Debe"), detAsiento.Rows(i - 1)("Haber"), detAsiento.Rows(i - 1)("Comentario"), detAsiento.Rows(i - 1)("CodCuenta"), detAsiento.Rows(i - 1)("CodCentro"))
            End If

        Next i

        Return detAsiento2
    End Function

#Region "LEER TABLAS TEMPORALES LIBRO DE COMPRAS"
    ''' <summary>
    ''' Sums the amount columns of CONCOMPRAS rows for the company that have CODIVA set and
    ''' CODASIENTO null, skipping ACCION 1 and 2. It groups by centre, document type, currency,
    ''' CUENTAD, both rates and both comments, so each result row is one total per distinct
    ''' combination.
    ''' </summary>
    Public Function LeerLibroComprasDebe(ByVal UsuCodigo As Long, ByVal EmpCodigo As Long, ByVal Fecha_Comprobante_Desde As String, ByVal Fecha_Comprobante_Hasta As String, ByVal Numero_Comprobante_Desde As Long, ByVal Numero_Comprobante_Hasta As Long, ByVal Codigo_Proveedor As Long, ByVal todos As Boolean, ByVal agruparCC As Boolean, ByVal agruparTC As Boolean, ByVal agruparM As Boolean, ByVal agruparFC As Boolean, ByVal generarUNO As Boolean, ByVal Codigo_De_Comprobante As Long) As SqlDataReader
        Dim Abd As New ABD
        cnn = Abd.Abrir
        sql = ""
        sql = " SELECT C.CODCENTRO, C.CODCOMPROBANTE, C.CODMONEDA, C.COTIZACION1, C.COTIZACION2, RTRIM(C.COMENTARIOD) AS COMENTARIOD, RTRIM(C.COMENTARIOH) AS COMENTARIOH,  C.CUENTAD,  
 SUM(C.IMPORTEEXENTA)   AS IMPORTEEXENTA, 
 SUM(C.IMPORTEGRABADA)  AS IMPORTEGRABADA, 
 SUM(C.IMPORTEIVA)      AS IMPORTEIVA,  
 SUM(C.IMPORTERETENCION)AS IMPORTERETENCION,  
 SUM(C.IMPORTEBASEIMPO) AS IMPORTEBASEIMPO 
 FROM CONCOMPRAS C  
 WHERE  C.ACCION <> 2 AND C.ACCION <> 1  AND C.CODIVA IS NOT NULL AND C.CODASIENTO IS NULL AND C.CODEMPRESA = " & EmpCodigo & " "

        ' The date filter applies only when both bounds are non-empty; a single bound is ignored.
        ' FECCOMPROBANTE is converted with style 103 (dd/mm/yyyy). The bounds are passed as text
        ' and CAST on the server, so they must be in a format the server's date settings accept.
        If Fecha_Comprobante_Desde <> "" And Fecha_Comprobante_Hasta <> "" Then
            sql = sql & " AND CONVERT(DATETIME, C.FECCOMPROBANTE, 103) BETWEEN " _
                & "(CAST(@FechaDesde AS DATETIME)) AND " _
            & "(CAST(@FechaHasta AS DATETIME))   "
        End If

        ' The number range applies only when both ends are non-zero, and BETWEEN includes both
        ' ends.
        If Numero_Comprobante_Desde <> 0 And Numero_Comprobante_Hasta <> 0 Then
            sql = sql & " AND C.NUMCOMPRA between " & Numero_Comprobante_Desde & " AND " & Numero_Comprobante_Hasta & ""
        End If


        If todos = False Then
            sql = sql & " AND C.CODPROVEEDOR = " & Codigo_Proveedor & " "
        End If

        ' Zero means every document type.
        If Codigo_De_Comprobante <> 0 Then
            sql = sql & " AND C.CODCOMPROBANTE = " & Codigo_De_Comprobante & " "
        End If

        sql = sql & " GROUP BY C.CODCENTRO, C.CODCOMPROBANTE, C.CODMONEDA, C.CUENTAD, C.COTIZACION1, C.COTIZACION2, C.COMENTARIOD, C.COMENTARIOH  "

        ' Each flag adds its key ahead of CUENTAD, which always ends the list, so every trailing
        ' comma is followed by a column. Example: with agruparCC and agruparM set, the clause is
        ' ORDER BY CODCENTRO, CODMONEDA, CUENTAD. All of these keys are in the GROUP BY.
        sql = sql & " ORDER BY "

        If agruparCC = True Then
            sql = sql & " CODCENTRO, "
        End If
        If agruparTC = True Then
            sql = sql & " CODCOMPROBANTE, "
        End If
        If agruparM = True Then
            sql = sql & " CODMONEDA, "
        End If
        If agruparFC = True Then
            sql = sql & " COTIZACION1, COTIZACION2, "
        End If

        sql = sql & " CUENTAD "
        ' The Finally block is empty, so any connection or query exception reaches the caller
        ' unchanged.
        Try
            cmd = New SqlCommand(sql, cnn)
            ' Parameters are added under the same condition as their placeholders; placeholders
            ' without values would make the command fail.
            If Fecha_Comprobante_Desde <> "" And Fecha_Comprobante_Hasta <> "" Then
                cmd.Parameters.AddWithValue("@FechaDesde", Fecha_Comprobante_Desde)
                cmd.Parameters.AddWithValue("@FechaHasta", Fecha_Comprobante_Hasta)
            End If
            ' The reader is returned still open; the caller reads it and closes it.
            dr = cmd.ExecuteReader

        Finally

        End Try
        Return dr
    End Function
    ''' <summary>
    ''' Mirrors LeerLibroComprasDebe but groups and orders by CUENTAH instead of CUENTAD, so the two
    ''' readers give the two sides of the same filtered purchases.
    ''' </summary>
    Public Function LeerLibroComprasHaber(ByVal UsuCodigo As Long, ByVal EmpCodigo As Long, ByVal Fecha_Comprobante_Desde As String, ByVal Fecha_Comprobante_Hasta As String, ByVal Numero_Comprobante_Desde As Long, ByVal Numero_Comprobante_Hasta As Long, ByVal Codigo_Proveedor As Long, ByVal todos As Boolean, ByVal agruparCC As Boolean, ByVal agruparTC As Boolean, ByVal agruparM As Boolean, ByVal agruparFC As Boolean, ByVal generarUNO As Boolean, ByVal Codigo_De_Comprobante As Long) As SqlDataReader
        Dim Abd As New ABD
        cnn = Abd.Abrir
        sql = ""
        sql = " SELECT C.CODCENTRO, C.CODCOMPROBANTE, C.CODMONEDA, C.COTIZACION1, C.COTIZACION2, RTRIM(C.COMENTARIOD) AS COMENTARIOD, RTRIM(C.COMENTARIOH) AS COMENTARIOH, C.CUENTAH,  
 SUM(C.IMPORTEEXENTA)   AS IMPORTEEXENTA, 
 SUM(C.IMPORTEGRABADA)  AS IMPORTEGRABADA, 
 SUM(C.IMPORTEIVA)      AS IMPORTEIVA,  
 SUM(C.IMPORTERETENCION)AS IMPORTERETENCION,  
 SUM(C.IMPORTEBASEIMPO) AS IMPORTEBASEIMPO 
 FROM CONCOMPRAS C  
 where  C.ACCION <> 2 AND C.ACCION <> 1  AND C.CODIVA IS NOT NULL AND C.CODASIENTO IS NULL AND C.CODEMPRESA = " & EmpCodigo & " "

        ' Same rule as the debit query: both bounds must be non-empty, and FECCOMPROBANTE is read
        ' as dd/mm/yyyy.
        If Fecha_Comprobante_Desde <> "" And Fecha_Comprobante_Hasta <> "" Then
            sql = sql & " AND CONVERT(DATETIME, C.FECCOMPROBANTE, 103) BETWEEN " _
                & "(CAST(@FechaDesde AS DATETIME)) AND " _
            & "(CAST(@FechaHasta AS DATETIME))   "
        End If

        If Numero_Comprobante_Desde <> 0 And Numero_Comprobante_Hasta <> 0 Then
            sql = sql & " AND C.NUMCOMPRA between " & Numero_Comprobante_Desde & " AND " & Numero_Comprobante_Hasta & ""
        End If


        If todos = False Then
            sql = sql & " AND C.CODPROVEEDOR = " & Codigo_Proveedor & " "
        End If

        If Codigo_De_Comprobante <> 0 Then
            sql = sql & " AND C.CODCOMPROBANTE = " & Codigo_De_Comprobante & " "
        End If

        sql = sql & " GROUP BY C.CODCENTRO, C.CODCOMPROBANTE, C.CODMONEDA, C.CUENTAH, C.COTIZACION1, C.COTIZACION2, C.COMENTARIOD, C.COMENTARIOH  "

        sql = sql & " ORDER BY "

        If agruparCC = True Then
            sql = sql & " CODCENTRO, "
        End If
        If agruparTC = True Then
            sql = sql & " CODCOMPROBANTE, "
        End If
        If agruparM = True Then
            sql = sql & " CODMONEDA, "
        End If
        If agruparFC = True Then
            sql = sql & " COTIZACION1, COTIZACION2, "
        End If

        ' CUENTAH always closes the ORDER BY, so each optional key's trailing comma is followed by
        ' a column.
        sql = sql & " CUENTAH "

        Try
            cmd = New SqlCommand(sql, cnn)
            If Fecha_Comprobante_Desde <> "" And Fecha_Comprobante_Hasta <> "" Then
                cmd.Parameters.AddWithValue("@FechaDesde", Fecha_Comprobante_Desde)
                cmd.Parameters.AddWithValue("@FechaHasta", Fecha_Comprobante_Hasta)
            End If
            ' The returned reader keeps cnn open until the caller closes it; a later reader call
            ' replaces the field with a new connection.
            dr = cmd.ExecuteReader

        Finally

        End Try
        Return dr
    End Function

#End Region

End Class
