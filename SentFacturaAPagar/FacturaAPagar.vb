' Records, rewrites, deletes and reads purchase invoices in SQL Server: the COMPRAS header, its
' COMPRASDETALLE lines, branch stock in PRODUCTOSUCURSAL, product costs in PRODUCTOS and payment
' installments in FACTURAPAGAR. Each write method gets a connection from ser.Abrir, starts a
' transaction named "ComprobanteCompras", runs every statement through one SqlCommand bound to it,
' and commits only after the last statement. Any exception rolls back and yields 0 or False, and
' Finally closes the connection. Amounts coming from grid rows as text such as "1.234,56" are
' turned into "1234.56" and parsed by Numero. The read methods return a filled DataSet, or a
' SqlDataReader whose closing also closes its connection.
Imports BD
Imports System.Data.SqlClient
Imports Funcion

''' <summary>
''' Connection, command, reader, SQL text and timestamp live in instance fields that every method
''' reassigns, so each call starts from fresh values and no state is kept between calls beyond the
''' fields themselves.
''' </summary>
Public Class FacturaAPagar
    Private sql As String

    Private cmd As SqlCommand
    Private dr As SqlDataReader
    Private da As SqlDataAdapter
    Private cnn As SqlConnection
    ''' <summary>
    ''' Source of every connection; drDetalle and drfacpag replace it with a new ABD before opening
    ''' theirs.
    ''' </summary>
    Private ser As BD.ABD = New BD.ABD
    ''' <summary>
    ''' Supplies MaximoMas1, which insertar uses to choose the new purchase code.
    ''' </summary>
    Private max As Funcion.Funcion = New Funcion.Funcion
    Private sentFuncion As Funcion.Funcion = New Funcion.Funcion
    Private sentFuncion2 As Funcion.Cadenas = New Funcion.Cadenas
    Private codA As Long
    ''' <summary>
    ''' Only ever assigned 0, so every COSTOPROMEDIO written by insertar and Modificar is 0.
    ''' </summary>
    Private costo_promedio As Decimal
    Private ds As DataSet
    Private myTrans As SqlTransaction
    ''' <summary>
    ''' One timestamp per write call, pasted into the FECGRA of every row that call writes, so all
    ''' rows of one operation share the same value.
    ''' </summary>
    Private strFecha As String
    Private fecha As DateTime
    Private b As DateTime
    '==insertar COMPRAS

    Public Function insertar(ByVal codcompras As Long, ByVal codigo_moneda As Long, _
                             ByVal codigo_usuario As Long, ByVal codigo_empresa As Long, _
                             ByVal codigo_sucursal As Integer, ByVal codigo_proveedor As Long, _
                             ByVal codigo_comprobante As Integer, ByVal numero_compra As String, _
                             ByVal fecha_compra As Date, ByVal cotizacion1 As String, _
                             ByVal cotizacion2 As String, ByVal total_exenta As String, _
                             ByVal total_gravada As String, ByVal total_iva As String, _
                             ByVal total_compra As String, ByVal total_descuento As String, ByVal numresponsable As String, _
                             ByVal detalles As DataTable, ByVal detpaganza As DataTable) As Long

        ' Writes a new purchase: header, one detail line per detalles row, stock per line, cost
        ' shift per product, then one installment per detpaganza row, all in one transaction. It
        ' returns the new purchase code, or 0 on any failure. The codcompras argument is ignored
        ' because it is overwritten below. BeginTransaction needs an open connection, so Abrir
        ' must return one already opened.
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir()

        Dim cmd As SqlCommand = cnn.CreateCommand

        ' The code is computed on the connection before the transaction starts, from CODCOMPRA of
        ' COMPRAS.
        codcompras = max.MaximoMas1("CODCOMPRA", "COMPRAS", cnn)
        costo_promedio = 0
        ' A 0 result is replaced by 1, so no header is ever written with code 0.
        If codcompras = 0 Then
            codcompras = 1
        End If

        b = Now
        ' The time is written in the sortable ISO form, which SQL Server reads the same whatever
        ' the culture, and it is pasted into FECGRA as a literal. fecha_compra is pasted in the
        ' thread's culture.
        strFecha = b.ToString("s")

        Dim x As Integer

        Dim myTrans As SqlTransaction = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "ComprobanteCompras")

        cmd.Connection = cnn
        cmd.Transaction = myTrans

        Try
            sql = ""
            ' Numeric codes are pasted as literals, while text and amounts go through parameters.
            ' RES_CODEMPRESA receives codigo_empresa a second time, pairing the responsible number
            ' with the buying company. A Nothing numero_compra or numresponsable is stored as an
            ' empty string.
            sql = "INSERT INTO COMPRAS(" & _
                    "CODCOMPRA, CODMONEDA, CODUSUARIO, CODEMPRESA, " & _
                    "CODSUCURSAL, CODPROVEEDOR, CODCOMPROBANTE, NUMCOMPRA, " & _
                    "FECHACOMPRA, NUMRESPONSABLE, RES_CODEMPRESA, COTIZACION1, COTIZACION2, " & _
                    "TOTALEXENTA, TOTALGRAVADA, TOTALIVA, TOTALCOMPRA,TOTALDESCUENTO, " & _
                    "FECGRA)  VALUES (" & CStr(codcompras) & ", " & _
                     CStr(codigo_moneda) & ", " & CStr(codigo_usuario) & ", " & _
                     CStr(codigo_empresa) & ", " & CStr(codigo_sucursal) & ", " & _
                     CStr(codigo_proveedor) & ", " & CStr(codigo_comprobante) & ", " & _
                     "@numcompra, '" & CStr(fecha_compra) & "', @numresponsable, " & _
                    codigo_empresa & ", @cotizacion1, @cotizacion2, @totalexenta, " & _
                     "@totalgravada, @totaliva, @totalcompra, " & _
                    "@totaldescuento, '" & strFecha & "')"

            cmd.CommandText = sql
            cmd.Parameters.AddWithValue("@numcompra", If(numero_compra, ""))
            cmd.Parameters.AddWithValue("@numresponsable", If(numresponsable, ""))
            ' Header amounts go straight to Numero without the dot and comma swap used for the
            ' lines, so they must already be in invariant form. For example, "1234.56" parses, but
            ' "1.234,56" throws, which rolls everything back and returns 0.
            cmd.Parameters.AddWithValue("@cotizacion1", Numero(cotizacion1))
            cmd.Parameters.AddWithValue("@cotizacion2", Numero(cotizacion2))
            cmd.Parameters.AddWithValue("@totalexenta", Numero(total_exenta))
            cmd.Parameters.AddWithValue("@totalgravada", Numero(total_gravada))
            cmd.Parameters.AddWithValue("@totaliva", Numero(total_iva))
            cmd.Parameters.AddWithValue("@totalcompra", Numero(total_compra))
            cmd.Parameters.AddWithValue("@totaldescuento", Numero(total_descuento))
            cmd.ExecuteNonQuery()
            ' Cleared so the detail loop can add its own parameter names.
            cmd.Parameters.Clear()

            Dim precio As String
            Dim cotizacion As String
            Dim porIva As String
            ' In each line, cantidad, costo and poriva arrive as text with dots as thousands
            ' separators and a comma as the decimal sign. Dots are dropped and the comma becomes a
            ' dot, so "1.234,5" becomes "1234.5" and then 1234.5. A value already written as
            ' "12.5" would become "125". Despite their names, precio holds the quantity and
            ' cotizacion holds the unit cost.
            For x = 0 To detalles.Rows.Count - 1
                precio = CType(detalles.Rows(x)("cantidad"), String)
                precio = precio.Replace(".", "")
                precio = precio.Replace(",", ".")
                cotizacion = CType(detalles.Rows(x)("costo"), String)
                cotizacion = cotizacion.Replace(".", "")
                cotizacion = cotizacion.Replace(",", ".")
                porIva = CType(detalles.Rows(x)("poriva"), String)
                porIva = porIva.Replace(".", "")
                porIva = porIva.Replace(",", ".")
                sql = ""
                sql = "INSERT INTO COMPRASDETALLE(" & _
                          "CODPRODUCTO, CODCOMPRA, COSTOPROMEDIO, CANTIDADCOMPRA, " & _
                          "IVA, COSTOUNITARIO, FECGRA)  VALUES (@codproducto, " & _
                           codcompras & "," & costo_promedio & ", @cantidad, @iva, @costo" & _
                           ", '" & strFecha & "')"
                cmd.CommandText = sql
                ' Cleared on each pass because the same parameter names are added again for every
                ' line.
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@codproducto", detalles.Rows(x)("Codproducto"))
                cmd.Parameters.AddWithValue("@cantidad", Numero(precio))
                cmd.Parameters.AddWithValue("@iva", Numero(porIva))
                cmd.Parameters.AddWithValue("@costo", Numero(cotizacion))
                cmd.ExecuteNonQuery()
            Next

            'una vez terminado el insert de comprasdetalle inserto o modifico la productosucursal
            Dim existe As Integer

            ' A second pass over the same lines adds the purchased quantity to the stock of
            ' codigo_sucursal. Because it runs inside the transaction, a product listed twice is
            ' inserted for its first line and found and updated for its second.
            For x = 0 To detalles.Rows.Count - 1
                'entro a fijarme si existe, pues puede haber un empresa q dependa una sucursal de otra empresa
                sql = ""
                ' Returns a row only when the product already has stock data in this branch.
                sql = "select isnull(codproducto,0) as existe from productosucursal where codsucursal = " & CType(codigo_sucursal, String) & " and codproducto = @codproducto"
                cmd.CommandText = sql
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@codproducto", detalles.Rows(x)("Codproducto"))
                dr = cmd.ExecuteReader()
                existe = 0
                Try
                    ' When no row exists, Read returns False and reading the column throws, so the
                    ' Catch leaves existe at 0. The comparison of the Object column with 0 relies
                    ' on late binding.
                    dr.Read()
                    If (dr("existe") = 0) Then
                        existe = 0
                    Else
                        existe = 1
                    End If
                Catch
                    'No hay Filas, solo no dar error ponemos existe = 0, ya el dr.read es falso
                Finally
                    ' The reader must be closed before the same connection runs the next command,
                    ' since only one reader may be open on it.
                    dr.close()
                End Try

                precio = CStr(detalles.Rows(x)("cantidad"))
                precio = precio.Replace(".", "")
                precio = precio.Replace(",", ".")

                'de acuerdo a la condicion de exsitencia
                If existe = 0 Then
                    'INSERT
                    sql = ""
                    sql = "INSERT INTO PRODUCTOSUCURSAL(" & _
                      "CODPRODUCTO, CODSUCURSAL, CANTIDAD, FECGRA) VALUES (" & _
                      "@codproducto, " & codigo_sucursal & ", @cantidad, '" & strFecha & "')"
                Else
                    'UPDATE
                    sql = ""
                    sql = "UPDATE PRODUCTOSUCURSAL SET CANTIDAD = CANTIDAD + @cantidad WHERE CODSUCURSAL = " & codigo_sucursal & " AND CODPRODUCTO = @codproducto"

                End If
                cmd.CommandText = sql
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@codproducto", detalles.Rows(x)("Codproducto"))
                cmd.Parameters.AddWithValue("@cantidad", Numero(precio))
                cmd.ExecuteNonQuery()
            Next
            ' Uses the Ultimocosto column of each line, not costo. The SET reads ULTIMOCOSTO
            ' before it changes, so the old cost moves to COSTOANTERIOR. If a product appears on
            ' two lines, it is shifted twice and ends with COSTOANTERIOR equal to its first line's
            ' value.
            For x = 0 To detalles.Rows.Count - 1
                precio = CType(detalles.Rows(x)("Ultimocosto"), String)
                precio = precio.Replace(".", "")
                precio = precio.Replace(",", ".")
                'funcion que actualiza el costo anterior del productos
                sql = ""
                sql = "UPDATE PRODUCTOS SET COSTOANTERIOR = ULTIMOCOSTO, ULTIMOCOSTO = @costo WHERE CODPRODUCTO = @codproducto"
                cmd.CommandText = sql
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@costo", Numero(precio))
                cmd.Parameters.AddWithValue("@codproducto", detalles.Rows(x)("Codproducto"))
                cmd.ExecuteNonQuery()

            Next

            ' One installment per detpaganza row. @importe fills both IMPORTECUOTA and SALDOCUOTA,
            ' so each installment starts with its full amount unpaid. Vencimiento is sent as the
            ' text Convert.ToString produces, and the server converts it to the column's type.
            For x = 0 To detpaganza.Rows.Count - 1
                precio = CType(detpaganza.Rows(x)("importe"), String)
                precio = precio.Replace(".", "")
                precio = precio.Replace(",", ".")
                sql = ""
                sql = "INSERT INTO FACTURAPAGAR(CODCOMPRA, NUMEROCUOTA, CODUSUARIO, CODEMPRESA, FECHAVCTO, " & _
                      "IMPORTECUOTA, SALDOCUOTA, FECGRA) VALUES (" & CStr(codcompras) & ", " & _
                       "@cuota, " & codigo_usuario & ", " & codigo_empresa & ", " & _
                       "@vencimiento, @importe, @importe, '" & _
                       strFecha & "')"

                cmd.CommandText = sql
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@cuota", detpaganza.Rows(x)("cuota"))
                cmd.Parameters.AddWithValue("@vencimiento", Convert.ToString(detpaganza.Rows(x)("vencimiento")))
                cmd.Parameters.AddWithValue("@importe", Numero(precio))
                cmd.ExecuteNonQuery()

            Next

            ' Commit happens only after every statement succeeded, so a failure at any step leaves
            ' none of the rows written.
            myTrans.Commit()

            Return codcompras
        Catch ex As Exception
            Try
                ' Every failure path returns 0, whether the rollback succeeds or throws a
                ' SqlException, so callers can only tell success by a nonzero code.
                myTrans.Rollback("ComprobanteCompras")
            Catch ex2 As SqlException

                If Not myTrans.Connection Is Nothing Then

                    Return 0
                End If
            End Try
            Return 0
        Finally
            ' Runs after the Return as well, so the connection is closed on every exit.
            cnn.Close()
        End Try
    End Function

    Public Function eliminar(ByVal cod_compra As Long, ByVal codigo_sucursal As Long, _
                             ByVal detalles As DataTable, ByVal detpaganza As DataTable) As Boolean
        ' Reverses a purchase: subtracts the quantities of the caller's detalles rows from
        ' codigo_sucursal's stock, then deletes installments, detail lines and header. It relies
        ' on the caller's rows and branch rather than the stored ones. It leaves PRODUCTOS costs
        ' as they are and returns True on commit, False on any failure.
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir()

        Dim cmd As SqlCommand = cnn.CreateCommand

        Dim myTrans As SqlTransaction = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "ComprobanteCompras")

        Dim x As Integer

        cmd.Connection = cnn
        cmd.Transaction = myTrans
        Try
            'Eliminamos de la tabla productosucursal
            'esto es primero
            For x = 0 To detalles.Rows.Count - 1
                sql = ""
                sql = "UPDATE PRODUCTOSUCURSAL SET CANTIDAD = CANTIDAD - @cantidad WHERE CODSUCURSAL = " & CStr(codigo_sucursal) & " AND CODPRODUCTO = @codproducto"
                cmd.CommandText = sql
                cmd.Parameters.Clear()
                ' The Cantidad text goes through Cadenas.Reemplazar with the same dot-drop and
                ' comma-to-dot arguments the other loops pass to String.Replace. The result is
                ' sent as a string parameter, so the server converts it to CANTIDAD's type.
                cmd.Parameters.AddWithValue("@cantidad", Cadenas.Reemplazar(Cadenas.Reemplazar(CType(detalles.Rows(x)("Cantidad"), String), ".", ""), ",", "."))
                cmd.Parameters.AddWithValue("@codproducto", detalles.Rows(x)("Codproducto"))
                cmd.ExecuteNonQuery()
            Next


            ' When the caller passes an empty detpaganza, the existing FACTURAPAGAR rows of this
            ' purchase are not deleted.
            If detpaganza.Rows.Count > 0 Then
                'Borramos el detalle de los pagares
                sql = ""
                sql = "DELETE FROM FACTURAPAGAR WHERE CODCOMPRA = " & CStr(cod_compra) & ""

                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
            End If


            'Borramos el detalle de compra y la compra
            sql = ""
            ' The detail lines are removed before the header row they refer to through CODCOMPRA.
            sql = "DELETE FROM comprasdetalle WHERE codcompra = " & CStr(cod_compra) & ""
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            sql = ""
            sql = "DELETE FROM compras WHERE CODCOMPRA = " & CStr(cod_compra) & ""
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            myTrans.Commit()
            Return True
        Catch ex As Exception
            Try
                myTrans.Rollback("ComprobanteCompras")
            Catch ex2 As SqlException
                If Not myTrans.Connection Is Nothing Then
                    Return False
                End If
            End Try
            Return False
        Finally
            cnn.Close()
        End Try
    End Function

    Public Function Modificar(ByVal cod_compra As Long, ByVal codigo_moneda As Long, _
                             ByVal codigo_usuario As Long, ByVal codigo_empresa As Long, _
                             ByVal codigo_sucursal As Integer, ByVal codigo_proveedor As Long, _
                             ByVal codigo_comprobante As Integer, ByVal numero_compra As String, _
                             ByVal fecha_compra As Date, ByVal cotizacion1 As String, _
                             ByVal cotizacion2 As String, ByVal total_exenta As String, _
                             ByVal total_gravada As String, ByVal total_iva As String, _
                             ByVal total_compra As String, ByVal total_descuento As String, _
                             ByVal numresponsable As String, ByVal detalles As DataTable, _
                             ByVal detpaganza As DataTable, ByVal tipofactura As Boolean) As Boolean

        ' Rewrites an existing purchase in one transaction. It reverses the stock of the stored
        ' lines at their stored branch, deletes those lines and updates the header. It then
        ' reinserts lines from detalles with their stock and cost changes, and replaces all
        ' installments with detpaganza. It returns True on commit and False on any failure.
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir()

        Dim cmd As SqlCommand = cnn.CreateCommand

        Dim myTrans As SqlTransaction = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "ComprobanteCompras")
        Dim x As Integer

        cmd.Connection = cnn
        cmd.Transaction = myTrans

        b = Now
        strFecha = b.ToString("s")

        Try
            sql = ""
            ' The stored lines are copied into an in-memory table because the reader must be
            ' closed before the stock updates can run on this connection.
            sql = "select * from comprasdetalle where codcompra = " & CStr(cod_compra) & ""
            cmd.CommandText = sql
            dr = cmd.ExecuteReader

            Dim col3 As DataColumn
            Dim col2 As DataColumn
            Dim col1 As DataColumn
            'Creamos la tabla
            Dim tabla As DataTable = New DataTable("detanterior")
            col1 = New DataColumn("Lin", GetType(Long))
            col2 = New DataColumn("CodProducto", GetType(Long))
            col3 = New DataColumn("Cantidad", GetType(String))
            'agregamos las columnas a la table
            tabla.Columns.Add(col1)
            tabla.Columns.Add(col3)
            tabla.Columns.Add(col2)

            Dim n_linea As Integer
            Dim drow As DataRow
            Dim contador As Integer

            ' Lin numbers the rows 1, 2, 3 from the current row count. Each row is added first and
            ' then filled through index n_linea - 1, which is that same row. CANTIDADCOMPRA is
            ' stored as text in the String column.
            While dr.Read
                'Actualizamos el contador de linea
                n_linea = tabla.Rows.Count + 1
                drow = tabla.NewRow()
                drow.Item("Lin") = n_linea
                tabla.Rows.Add(drow)
                tabla.Rows(n_linea - 1)("Codproducto") = dr("Codproducto")
                tabla.Rows(n_linea - 1)("Cantidad") = dr("Cantidadcompra")
            End While

            dr.Close()

            'caso de que la compra se inserto de factura
            'Recorremos la tabla detanterior
            For contador = 0 To tabla.Rows.Count - 1
                sql = ""
                ' Stock is taken from the branch stored in COMPRAS, read before the header is
                ' updated below.
                sql = "UPDATE PRODUCTOSUCURSAL SET CANTIDAD = CANTIDAD - @cantidad WHERE CODSUCURSAL = (SELECT CODSUCURSAL FROM COMPRAS WHERE CODCOMPRA = " & CStr(cod_compra) & ") AND CODPRODUCTO = @codproducto"
                cmd.CommandText = sql
                cmd.Parameters.Clear()
                ' Only a comma is turned into a dot, since this text comes from a stored number
                ' rather than a grid. For example, "2,5" becomes "2.5", while "2.5" passes
                ' unchanged.
                cmd.Parameters.AddWithValue("@cantidad", Cadenas.Reemplazar(CType(tabla.Rows(contador)("Cantidad"), String), ",", "."))
                cmd.Parameters.AddWithValue("@codproducto", tabla.Rows(contador)("Codproducto"))
                cmd.ExecuteNonQuery()
            Next


            sql = ""
            ' Runs after the stock reversal, which needed these rows, and before the new lines are
            ' inserted.
            sql = "DELETE FROM comprasdetalle WHERE codcompra = " & CStr(cod_compra) & ""
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            Dim precio As String
            Dim cotizacion As String
            Dim porIva As String

            sql = ""
            ' NUMRESPONSABLE, RES_CODEMPRESA and CODEMPRESA are left as stored. If the branch
            ' changes from 1 to 2, the earlier loop removed the old quantities from branch 1 and
            ' the loop below adds the new ones to branch 2.
            sql = "UPDATE COMPRAS SET CODMONEDA = " & CStr(codigo_moneda) & ", " & _
                  "CODUSUARIO = " & CStr(codigo_usuario) & ", " & _
                  "CODSUCURSAL = " & CStr(codigo_sucursal) & ", " & _
                  "CODPROVEEDOR = " & CStr(codigo_proveedor) & ", " & _
                  "CODCOMPROBANTE = " & CStr(codigo_comprobante) & ", " & _
                  "NUMCOMPRA = @numcompra, " & _
                  "FECHACOMPRA = '" & CStr(fecha_compra) & "', " & _
                  "COTIZACION1 = @cotizacion1, " & _
                  "COTIZACION2 = @cotizacion2, " & _
                  "TOTALEXENTA = @totalexenta, " & _
                  "TOTALGRAVADA = @totalgravada, " & _
                  "TOTALIVA = @totaliva, " & _
                  "TOTALCOMPRA = @totalcompra, " & _
                  "TOTALDESCUENTO = @totaldescuento, " & _
                  "FECGRA = '" & strFecha & "' WHERE CODCOMPRA = " & CStr(cod_compra) & ""

            cmd.CommandText = sql
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@numcompra", If(numero_compra, ""))
            cmd.Parameters.AddWithValue("@cotizacion1", Numero(cotizacion1))
            cmd.Parameters.AddWithValue("@cotizacion2", Numero(cotizacion2))
            cmd.Parameters.AddWithValue("@totalexenta", Numero(total_exenta))
            cmd.Parameters.AddWithValue("@totalgravada", Numero(total_gravada))
            cmd.Parameters.AddWithValue("@totaliva", Numero(total_iva))
            cmd.Parameters.AddWithValue("@totalcompra", Numero(total_compra))
            cmd.Parameters.AddWithValue("@totaldescuento", Numero(total_descuento))
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()

            ' Same line insertion as in insertar, under the existing purchase code and the new
            ' timestamp.
            For x = 0 To detalles.Rows.Count - 1
                precio = CType(detalles.Rows(x)("cantidad"), String)
                precio = precio.Replace(".", "")
                precio = precio.Replace(",", ".")
                cotizacion = CType(detalles.Rows(x)("costo"), String)
                cotizacion = cotizacion.Replace(".", "")
                cotizacion = cotizacion.Replace(",", ".")
                porIva = CType(detalles.Rows(x)("poriva"), String)
                porIva = porIva.Replace(".", "")
                porIva = porIva.Replace(",", ".")
                sql = ""
                sql = "INSERT INTO COMPRASDETALLE(" & _
                          "CODPRODUCTO, CODCOMPRA, COSTOPROMEDIO, CANTIDADCOMPRA, " & _
                          "IVA, COSTOUNITARIO, FECGRA)  VALUES (@codproducto, " & _
                           cod_compra & "," & costo_promedio & ", @cantidad, @iva, @costo" & _
                           ", '" & strFecha & "')"
                cmd.CommandText = sql
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@codproducto", detalles.Rows(x)("Codproducto"))
                cmd.Parameters.AddWithValue("@cantidad", Numero(precio))
                cmd.Parameters.AddWithValue("@iva", Numero(porIva))
                cmd.Parameters.AddWithValue("@costo", Numero(cotizacion))
                cmd.ExecuteNonQuery()
            Next


            'una vez terminado el insert de comprasdetalle inserto o modifico la productosucursal
            Dim existe As Integer

            ' Adds the new quantities to codigo_sucursal, inserting a stock row where the product
            ' has none yet in that branch.
            For x = 0 To detalles.Rows.Count - 1
                'entro a fijarme si existe, pues puede haber un empresa q dependa una sucursal de otra empresa
                sql = ""
                sql = "select isnull(codproducto,0) as existe from productosucursal where codsucursal = " & CType(codigo_sucursal, String) & " and codproducto = @codproducto"
                cmd.CommandText = sql
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@codproducto", detalles.Rows(x)("Codproducto"))
                dr = cmd.ExecuteReader()

                existe = 0
                Try
                    dr.Read()
                    If (dr("existe") = 0) Then
                        existe = 0
                    Else
                        existe = 1
                    End If
                Catch
                    'No hay Filas, solo no dar error ponemos existe = 0, ya el dr.read es falso
                Finally
                    dr.close()
                End Try

                precio = CStr(detalles.Rows(x)("cantidad"))
                precio = precio.Replace(".", "")
                precio = precio.Replace(",", ".")

                'de acuerdo a la condicion de exsitencia
                If existe = 0 Then
                    'INSERT
                    sql = ""
                    sql = "INSERT INTO PRODUCTOSUCURSAL(" & _
                      "CODPRODUCTO, CODSUCURSAL, CANTIDAD, FECGRA) VALUES (" & _
                      "@codproducto, " & codigo_sucursal & ", @cantidad, '" & strFecha & "')"
                Else
                    'UPDATE
                    sql = ""
                    sql = "UPDATE PRODUCTOSUCURSAL SET CANTIDAD = CANTIDAD + @cantidad WHERE CODSUCURSAL = " & codigo_sucursal & " AND CODPRODUCTO = @codproducto"
                End If

                cmd.CommandText = sql
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@codproducto", detalles.Rows(x)("Codproducto"))
                cmd.Parameters.AddWithValue("@cantidad", Numero(precio))
                cmd.ExecuteNonQuery()
            Next

            ' Here the cost comes from the costo column, whereas insertar reads Ultimocosto. Each
            ' save shifts the cost again, so saving the same purchase twice leaves COSTOANTERIOR
            ' equal to this purchase's own cost.
            For x = 0 To detalles.Rows.Count - 1
                'x tb entro y le actualizo el costo anterior en el producto correspondiente
                precio = CType(detalles.Rows(x)("costo"), String)
                precio = precio.Replace(".", "")
                precio = precio.Replace(",", ".")

                sql = ""
                sql = "UPDATE PRODUCTOS SET COSTOANTERIOR = ULTIMOCOSTO, ULTIMOCOSTO = @costo WHERE CODPRODUCTO = @codproducto"
                cmd.CommandText = sql
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@costo", Numero(precio))
                cmd.Parameters.AddWithValue("@codproducto", detalles.Rows(x)("Codproducto"))
                cmd.ExecuteNonQuery()
            Next
            cmd.Parameters.Clear()
            'borra detalle de pagaras
            sql = ""
            ' All installments are always removed and rebuilt from detpaganza, so an empty table
            ' leaves the purchase with none.
            sql = "DELETE FROM FACTURAPAGAR WHERE CODCOMPRA = " & CStr(cod_compra) & ""

            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            For x = 0 To detpaganza.Rows.Count - 1
                precio = CType(detpaganza.Rows(x)("importe"), String)
                precio = precio.Replace(".", "")
                precio = precio.Replace(",", ".")
                sql = ""
                sql = "INSERT INTO FACTURAPAGAR(CODCOMPRA, NUMEROCUOTA, CODUSUARIO, CODEMPRESA, FECHAVCTO, " & _
                      "IMPORTECUOTA, SALDOCUOTA, FECGRA) VALUES (" & CStr(cod_compra) & ", " & _
                       "@cuota, " & codigo_usuario & ", " & codigo_empresa & ", " & _
                       "@vencimiento, @importe, @importe, '" & _
                       strFecha & "')"

                cmd.CommandText = sql
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@cuota", detpaganza.Rows(x)("cuota"))
                cmd.Parameters.AddWithValue("@vencimiento", Convert.ToString(detpaganza.Rows(x)("vencimiento")))
                cmd.Parameters.AddWithValue("@importe", Numero(precio))
                cmd.ExecuteNonQuery()

            Next
            myTrans.Commit()

            Return True
        Catch ex As Exception
            Try
                myTrans.Rollback("ComprobanteCompras")
            Catch ex2 As SqlException
                If Not myTrans.Connection Is Nothing Then
                    Return False
                End If
            End Try
            Return False
        Finally
            cnn.Close()
        End Try
    End Function

    Public Function DsRecorrerCodigo(ByVal codigo_empresa As Long) As DataSet

        ' Returns one table holding the purchase codes of one company. With no ORDER BY, row order
        ' is whatever the server gives.
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir()
        da = New SQLClient.SqlDataAdapter

        sql = ""
        sql = "select codcompra from compras where codempresa = " & CStr(codigo_empresa) & ""

        da = New SqlClient.SqlDataAdapter(sql, cnn)
        ds = New DataSet
        da.Fill(ds)
        cnn.Close()
        Return ds
    End Function

    Public Function DsRecorrerDescripcion(ByVal codigo_de_busqueda As Long, _
                                          ByVal codigo_empresa As Long) As DataSet

        ' Returns at most one joined row for a purchase of the given company. All joins are inner,
        ' so the row is missing if any linked supplier, currency, branch, comprobante type or
        ' responsible is absent. The responsible is matched on both its number and RES_CODEMPRESA.
        ' The supplier name is built as "surname, name".
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir()
        da = New SQLClient.SqlDataAdapter

        sql = ""
        sql = "select c.codcompra, c.codproveedor, c.codmoneda, c.codcomprobante, c.codsucursal, " & _
              "c.fechacompra, c.totalexenta, c.totalgravada, c.totaliva, c.totaldescuento, " & _
              "c.totalcompra, c.cotizacion1, c.cotizacion2, c.numcompra, c.fecgra, " & _
              "rtrim(R.NUMRESPONSABLE) as NUMRESPONSABLE, rtrim(R.DESRESPONSABLE) AS DESRESPONSABLE, rtrim(p.numproveedor) as numproveedor, " & _
              "(rtrim(p.apellido)+', ' + rtrim(p.nombre)) as nombreproveedor, rtrim(m.nummoneda) as nummoneda, " & _
              "rtrim(m.desmoneda) as desmoneda, rtrim(s.numsucursal) as numsucursal, " & _
              "rtrim(s.dessucursal) as dessucursal, rtrim(tc.numtipocompro) as " & _
              "numtipocompro, rtrim(tc.descomprobante)as descomprobante from " & _
              "compras c, proveedor p, moneda m, sucursal s, tipocomprobante tc, responsable r " & _
              "where(c.codcompra = " & CStr(codigo_de_busqueda) & " And c.codempresa = " & CStr(codigo_empresa) & _
              " And c.codproveedor = p.codproveedor) and c.codmoneda = m.codmoneda and c.codcomprobante = " & _
              "tc.codcomprobante and c.numresponsable = r.numresponsable and c.res_codempresa = r.codempresa " & _
              "and c.codsucursal = s.codsucursal"

        da = New SqlClient.SqlDataAdapter(sql, cnn)
        ds = New DataSet
        da.Fill(ds)
        cnn.Close()
        Return ds
    End Function

    Public Function drDetalle(ByVal codigo_compra As Long) As SqlClient.SqlDataReader

        ' The reader is opened with CloseConnection, so the caller must close it to release the
        ' connection. A null COSTOPROMEDIO is returned as 0 and a null description as an empty
        ' string.
        ser = New ABD
        cnn = ser.Abrir()

        sql = ""
        sql = "select c.codcompra, c.codproducto, c.cantidadcompra, isnull(c.costopromedio,0) as costopromedio, " & _
              "c.iva, c.fecgra, c.costounitario, rtrim(p.codigobarra) as codigobarra, isnull(rtrim(p.desproducto),'') " & _
              "as desproducto, p.codmoneda, p.codiva from comprasdetalle c, productos p where " & _
              "c.codcompra = " & CStr(codigo_compra) & " and c.codproducto = " & _
              "p.codproducto"
        Try
            cmd = New SqlClient.SqlCommand(sql, cnn)
            dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            Return dr
        Finally

        End Try
    End Function

    Public Function drfacpag(ByVal codigo_compra As Long) As SqlClient.SqlDataReader

        ' The aliases cuota, importe and vencimiento are the column names insertar and Modificar
        ' read from detpaganza. The reader closes its connection when the caller closes it.
        ser = New ABD
        cnn = ser.Abrir()

        sql = ""
        sql = "select f.codcompra, f.numerocuota as cuota, f.importecuota as importe," & _
             " f.fechavcto as vencimiento from facturapagar f where f.codcompra = " & CStr(codigo_compra) & " "
        Try
            cmd = New SqlClient.SqlCommand(sql, cnn)
            dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            Return dr
        Finally

        End Try
    End Function

    'Productos
    Public Function Productos_Datos(ByVal codigo_de_producto As Long, ByVal codigo_empresa As Long) As DataSet

        ' Returns one row for the product of the given company. Each lookup code is resolved
        ' through a scalar subquery filtered by @empre, then trimmed, cast to varchar(40) and
        ' wrapped in isnull, so a missing lookup gives '' or 0 instead of NULL. Each subquery must
        ' match at most one row, or SQL Server raises an error.
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir()
        da = New SQLClient.SqlDataAdapter

        sql = ""
        sql = "DECLARE @empre numeric(9) " & _
              "set @empre = " & codigo_empresa & " " & _
              "SELECT P.CODPRODUCTO, RTRIM(P.DESPRODUCTO) AS DESPRODUCTO, P.CODFAMILIA, P.CODLINEA, P.CODRUBRO, " & _
              "P.CODIVA, P.CODMEDIDA, P.CODMONEDA, P.CODESTADOPRODUCTO, isnull(P.CUENTAMERCADERIA,0)AS CODCUENTAMERCADERIA , " & _
              "isnull(P.CUENTAVENTA,0) AS CODCUENTAVENTA, isnull(P.CUENTACOSTO,0) as CODCUENTACOSTO, " & _
              "RTRIM(P.CODIGOBARRA) AS CODIGOBARRA, P.COSTOANTERIOR, isnull(P.STOCKMINIMO,0) as STOCKMINIMO, " & _
              "isnull(P.STOCKMAXIMO,0) AS STOCKMAXIMO , P.FECHAINGRESO, " & _
              "ISNULL(RTRIM(P.CODIGOORIGINAL),'') AS CODIGOORIGINAL, " & _
              "isnull(P.PORCENCOMI,0) AS PORCENCOMI,P.ULTIMOCOSTO, isnull(rtrim(cast((SELECT RTRIM(F.NUMFAMILIA) AS NUMFAMILIA " & _
              "FROM FAMILIA F WHERE P.CODFAMILIA = F.CODFAMILIA AND F.CODEMPRESA = @EMPRE) AS VARCHAR(40))),'') AS NUMFAMILIA, " & _
              "isnull(rtrim(cast((SELECT RTRIM(F.DESFAMILIA) AS DESFAMILIA FROM FAMILIA F WHERE P.CODFAMILIA = F.CODFAMILIA AND F.CODEMPRESA = @EMPRE)" & _
              " AS VARCHAR(40))),'') AS DESFAMILIA, " & _
              "isnull(rtrim(cast((SELECT RTRIM(L.NUMLINEA) AS NUMLINEA FROM LINEA L WHERE P.CODLINEA = L.CODLINEA AND " & _
              "L.CODEMPRESA = @EMPRE) AS VARCHAR(40))),'') AS NUMLINEA, " & _
              "isnull(rtrim(cast((SELECT RTRIM(L.DESLINEA) AS DESLINEA FROM LINEA L WHERE P.CODLINEA = L.CODLINEA AND " & _
              "L.CODEMPRESA = @EMPRE) AS VARCHAR(40))),'') AS DESLINEA, " & _
              "isnull(rtrim(cast((SELECT RTRIM(R.NUMRUBRO) AS NUMRUBRO FROM RUBRO R WHERE P.CODRUBRO = R.CODRUBRO AND " & _
              "R.CODEMPRESA = @EMPRE) AS VARCHAR(40))),'') AS NUMRUBRO, " & _
              "isnull(rtrim(cast((SELECT RTRIM(R.DESRUBRO) AS DESRUBRO FROM RUBRO R WHERE P.CODRUBRO = R.CODRUBRO AND " & _
              "R.CODEMPRESA = @EMPRE) AS VARCHAR(40))),'') AS DESRUBRO, " & _
              "isnull(rtrim(cast((SELECT RTRIM(I.NUMIVA) AS NUMIVA FROM IVA I WHERE P.CODIVA = I.CODIVA AND " & _
              "I.CODEMPRESA = @EMPRE) AS VARCHAR(40))),'') AS NUMIVA, " & _
              "isnull(rtrim(cast((SELECT RTRIM(I.DESIVA) AS DESIVA FROM IVA I WHERE P.CODIVA = I.CODIVA AND " & _
              "I.CODEMPRESA = @EMPRE) AS VARCHAR(40))),'') AS DESIVA, " & _
              "isnull((SELECT ISNULL(I.PORCENTAJEIVA,0) AS PORCENTAJEIVA FROM IVA I WHERE P.CODIVA = I.CODIVA " & _
              "AND I.CODEMPRESA = @EMPRE),0) AS PORCENTAJEIVA, " & _
              "isnull((SELECT ISNULL(I.COHEFICIENTE,0) AS COHEFICIENTEIVA FROM IVA I WHERE P.CODIVA = I.CODIVA " & _
              "AND I.CODEMPRESA = @EMPRE),0) AS COHEFICIENTEIVA, " & _
              "isnull(rtrim(cast((SELECT RTRIM(M.NUMMONEDA) AS NUMMONEDA FROM MONEDA M WHERE P.CODMONEDA = " & _
              "M.CODMONEDA AND M.CODEMPRESA = @EMPRE) AS VARCHAR(40))),'') AS NUMMONEDA, " & _
              "isnull(rtrim(cast((SELECT RTRIM(M.DESMONEDA) AS DESMONEDA FROM MONEDA M WHERE P.CODMONEDA = " & _
              "M.CODMONEDA AND M.CODEMPRESA = @EMPRE) AS VARCHAR(40))),'') AS DESMONEDA, " & _
              "isnull(rtrim(cast((SELECT RTRIM(U.NUMMEDIDA) AS NUMMEDIDA FROM UNIDADMEDIDA U WHERE " & _
              "P.CODMEDIDA = U.CODMEDIDA AND U.CODEMPRESA = @EMPRE) AS VARCHAR(40))),'') AS NUMMEDIDA, " & _
              "isnull(rtrim(cast((SELECT RTRIM(U.DESMEDIDA) AS DESMEDIDA FROM UNIDADMEDIDA U WHERE " & _
              "P.CODMEDIDA = U.CODMEDIDA AND U.CODEMPRESA = @EMPRE) AS VARCHAR(40))),'') AS DESMEDIDA, " & _
              "isnull(rtrim(cast((SELECT RTRIM(E.NUMESTADOPRODUCTO) AS NUMESTADPRODUCTO FROM ESTADOPRODUCTO E " & _
              "WHERE P.CODESTADOPRODUCTO = E.CODESTADOPRODUCTO AND E.CODEMPRESA = @EMPRE) AS VARCHAR(40))),'') AS NUMESTADOPRODUCTO, " & _
              "isnull(rtrim(cast((SELECT RTRIM(E.DESESTADOPRODUCTO) AS DESESTADPRODUCTO FROM ESTADOPRODUCTO E " & _
              "WHERE P.CODESTADOPRODUCTO = E.CODESTADOPRODUCTO AND E.CODEMPRESA = @EMPRE) AS VARCHAR(40))),'') AS DESESTADOPRODUCTO, " & _
              "isnull(rtrim(cast((SELECT RTRIM(D.NUMDESCUENTO) AS NUMDESCUENTO FROM DESCUENTOPRODUCTO D " & _
              "WHERE P.CODDESCUENTO = D.CODDESCUENTO AND D.CODEMPRESA = @EMPRE) AS VARCHAR(40))),'') AS NUMDESCUENTO, " & _
              "isnull((SELECT ISNULL(D.PORCENTAJEDESCUENTO,0) AS PORCENTAJEDESCUENTO FROM " & _
              "DESCUENTOPRODUCTO D WHERE P.CODDESCUENTO = D.CODDESCUENTO AND D.CODEMPRESA = @EMPRE),0) AS PORCENTAJEDESCUENTO, " & _
              "isnull(rtrim(cast((SELECT RTRIM(PLA.NUMPLANCUENTA) AS CUENTA1 FROM PLANCUENTAS PLA " & _
              "WHERE P.CUENTAMERCADERIA = PLA.CODPLANCUENTA AND PLA.CODEMPRESA = @EMPRE) as varchar(40))),'') AS NUMCTAMER, " & _
              "isnull(rtrim(cast((SELECT RTRIM(PLA.DESPLANCUENTA) AS DESCUENTA1 FROM PLANCUENTAS PLA " & _
              "WHERE P.CUENTAMERCADERIA = PLA.CODPLANCUENTA AND PLA.CODEMPRESA = @EMPRE) as varchar(40))),'') AS DESCTAMER, " & _
              "isnull(rtrim(cast((SELECT RTRIM(PLA.NUMPLANCUENTA) AS CUENTA2 FROM PLANCUENTAS PLA " & _
              "WHERE P.CUENTAVENTA = PLA.CODPLANCUENTA AND PLA.CODEMPRESA = @EMPRE) as varchar(40))),'') AS NUMCTAVTA, " & _
              "isnull(rtrim(cast((SELECT RTRIM(PLA.DESPLANCUENTA) AS DESCUENTA2 FROM PLANCUENTAS PLA " & _
              "WHERE P.CUENTAVENTA = PLA.CODPLANCUENTA AND PLA.CODEMPRESA = @EMPRE) as varchar(40))),'') AS DESCTAVTA, " & _
              "isnull(rtrim(cast((SELECT RTRIM(PLA.NUMPLANCUENTA) AS CUENTA3 FROM PLANCUENTAS PLA " & _
              "WHERE P.CUENTACOSTO = PLA.CODPLANCUENTA AND PLA.CODEMPRESA = @EMPRE) as varchar(40))),'') AS NUMCTACOSTO, " & _
              "isnull(rtrim(cast((SELECT RTRIM(PLA.DESPLANCUENTA) AS DESCUENTA3 FROM PLANCUENTAS PLA " & _
              "WHERE P.CUENTACOSTO = PLA.CODPLANCUENTA AND PLA.CODEMPRESA = @EMPRE) as varchar(40))),'') AS DESCTACOSTO " & _
              "FROM PRODUCTOS AS P " & _
              "WHERE P.CODPRODUCTO = " & CStr(codigo_de_producto) & " AND P.CODEMPRESA = " & CStr(codigo_empresa) & ""

        da = New SqlClient.SqlDataAdapter(sql, cnn)
        ds = New DataSet
        da.Fill(ds)
        cnn.Close()
        Return ds

    End Function

    ''' <summary>
    ''' Parses with the invariant culture and NumberStyles.Float, which allows a sign, a dot
    ''' decimal, an exponent and surrounding spaces, but no thousands separators. For example,
    ''' "1234.5" gives 1234.5, "1e3" gives 1000, and "1,234.5" or "" throw. Inside the write
    ''' methods, such an exception leads to rollback.
    ''' </summary>
    Private Function Numero(ByVal valor As String) As Decimal
        Return Decimal.Parse(valor, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture)
    End Function
End Class
