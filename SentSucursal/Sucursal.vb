''' <summary>
''' Sucursales de la empresa (tabla SUCURSAL), para los combos de los formularios de rango.
''' </summary>
Public Class Sucursal

#Region " Declaraciones "
    Dim sql As String
    Dim cmd As SqlCommand
    Dim da As SqlDataAdapter
    Dim cnn As SqlConnection
    Dim ser As New BD.ABD
#End Region

    ''' <summary>
    ''' DataSet con la tabla "Table" (DESSUCURSAL, CODSUCURSAL, NUMSUCURSAL) de las sucursales de
    ''' la empresa, ordenadas por numero.
    ''' </summary>
    Public Function ComBoSucursal(ByVal codigo_empresa As Long) As DataSet
        Dim ds As New DataSet
        cnn = ser.Abrir
        Try
            sql = "SELECT RTRIM(DESSUCURSAL) AS DESSUCURSAL, CODSUCURSAL, NUMSUCURSAL FROM SUCURSAL WHERE CODEMPRESA = @CODEMPRESA ORDER BY NUMSUCURSAL"
            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@CODEMPRESA", codigo_empresa)
            da = New SqlDataAdapter(cmd)
            da.Fill(ds)
        Finally
            ser.Cerrar(cnn)
        End Try
        Return ds
    End Function

End Class
