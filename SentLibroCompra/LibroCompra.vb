Imports BD.ABD
Imports System.Data.SqlClient

''' <summary>
''' Libro de compras: detalle de IVA de un comprobante con varios IVA (MAGICIVA).
''' </summary>
Public Class LibroCompra
    Dim sql As String
    Dim da As SqlDataAdapter
    Dim cnn As SqlConnection
    Dim ser As New BD.ABD
    Dim ds As DataSet

    ''' <summary>
    ''' Una fila por código de IVA del comprobante de compra codigo_compra, en la tabla "Table":
    ''' Importe (con IVA), Impuesto, codiva, NumIVA, DesIVA, CuentaDebe, CuentaHaber,
    ''' PORCENTAJEIVA y COHEFICIENTE. codigo_venta no se usa aquí (las ventas van por LibroVenta).
    ''' </summary>
    Public Function DsRecorrerDescripcionMIVA(ByVal codigo_compra As Object, ByVal codigo_venta As Object) As DataSet

        cnn = New SqlConnection
        cnn = ser.Abrir()

        sql = ""
        sql = "SELECT ISNULL(M.IMPORTE,0) AS Importe, ISNULL(M.IMPUESTO,0) AS Impuesto, I.CODIVA AS codiva, " & _
              "ISNULL(RTRIM(I.NUMIVA),'') AS NumIVA, ISNULL(RTRIM(I.DESIVA),'') AS DesIVA, I.CUENTADEBE AS CuentaDebe, " & _
              "I.CUENTAHABER AS CuentaHaber, I.PORCENTAJEIVA AS PORCENTAJEIVA, I.COHEFICIENTE AS COHEFICIENTE " & _
              "FROM MAGICIVA M, IVA I " & _
              "WHERE I.CODIVA = M.CODIVA AND M.CODCONCOMPRA = @codconcompra " & _
              "ORDER BY I.CODIVA"

        Try
            da = New SqlDataAdapter(sql, cnn)
            da.SelectCommand.Parameters.AddWithValue("@codconcompra", codigo_compra)
            ds = New DataSet
            da.Fill(ds)
            Return ds
        Finally
            cnn.Close()
        End Try
    End Function

End Class
