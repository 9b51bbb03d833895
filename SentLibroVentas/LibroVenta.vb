Imports BD.ABD
Imports System.Data.SqlClient

''' <summary>
''' Libro de ventas: detalle de IVA de un comprobante de venta con varios IVA (MAGICIVA).
''' </summary>
Public Class LibroVenta
    Dim sql As String
    Dim da As SqlDataAdapter
    Dim cnn As SqlConnection
    Dim ser As New BD.ABD
    Dim ds As DataSet

    ''' <summary>
    ''' Una fila por código de IVA del comprobante de venta codigo_venta, en la tabla "Table":
    ''' Importe (con IVA), Impuesto, codiva, NumIVA, DesIVA, CuentaDebe, CuentaHaber y la cuenta
    ''' haber del IVA en el plan (NUMPLANCUENTAH, DESPLANCUENTAH). codigo_compra no se usa aquí.
    ''' </summary>
    Public Function DsRecorrerDescripcionMIVA(ByVal codigo_compra As Object, ByVal codigo_venta As Object) As DataSet

        cnn = New SqlConnection
        cnn = ser.Abrir()

        sql = ""
        sql = "SELECT ISNULL(M.IMPORTE,0) AS Importe, ISNULL(M.IMPUESTO,0) AS Impuesto, I.CODIVA AS codiva, " & _
              "ISNULL(RTRIM(I.NUMIVA),'') AS NumIVA, ISNULL(RTRIM(I.DESIVA),'') AS DesIVA, I.CUENTADEBE AS CuentaDebe, " & _
              "I.CUENTAHABER AS CuentaHaber, I.PORCENTAJEIVA AS PORCENTAJEIVA, I.COHEFICIENTE AS COHEFICIENTE, " & _
              "ISNULL(RTRIM(P.NUMPLANCUENTA),'') AS NUMPLANCUENTAH, ISNULL(RTRIM(P.DESPLANCUENTA),'') AS DESPLANCUENTAH " & _
              "FROM MAGICIVA M INNER JOIN IVA I ON I.CODIVA = M.CODIVA " & _
              "LEFT JOIN PLANCUENTAS P ON P.CODPLANCUENTA = I.CUENTAHABER " & _
              "WHERE M.CODCONVENTAS = @codconventas " & _
              "ORDER BY I.CODIVA"

        Try
            da = New SqlDataAdapter(sql, cnn)
            da.SelectCommand.Parameters.AddWithValue("@codconventas", codigo_venta)
            ds = New DataSet
            da.Fill(ds)
            Return ds
        Finally
            cnn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Para los libros de ventas multicuenta: por cada código de IVA del comprobante de venta,
    ''' en la tabla "Table", IMPORTE (con IVA), PORCENTAJEIVA y COHEFICIENTE (IMPORTE /
    ''' COHEFICIENTE es la base gravada).
    ''' </summary>
    Public Function DsRecorrerDescripcionMIVAMC(ByVal codigo_compra As Object, ByVal codigo_venta As Object) As DataSet

        cnn = New SqlConnection
        cnn = ser.Abrir()

        sql = ""
        sql = "SELECT ISNULL(M.IMPORTE,0) AS IMPORTE, I.PORCENTAJEIVA AS PORCENTAJEIVA, I.COHEFICIENTE AS COHEFICIENTE " & _
              "FROM MAGICIVA M, IVA I " & _
              "WHERE I.CODIVA = M.CODIVA AND M.CODCONVENTAS = @codconventas " & _
              "ORDER BY I.CODIVA"

        Try
            da = New SqlDataAdapter(sql, cnn)
            da.SelectCommand.Parameters.AddWithValue("@codconventas", codigo_venta)
            ds = New DataSet
            da.Fill(ds)
            Return ds
        Finally
            cnn.Close()
        End Try
    End Function

End Class
