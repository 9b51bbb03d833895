''' <summary>
''' Centros de costo de la empresa (tabla CENTROCOSTO), para los combos de los formularios de rango.
''' </summary>
Public Class CentroCostos

#Region " Declaraciones "
    Dim sql As String
    Dim cmd As SqlCommand
    Dim da As SqlDataAdapter
    Dim cnn As SqlConnection
    Dim ser As New BD.ABD
#End Region

    ''' <summary>
    ''' DataSet con la tabla "Table" (DESCENTRO, CODCENTRO, NUMCENTRO) de los centros de la
    ''' empresa, ordenados por numero.
    ''' </summary>
    Public Function ComBoCentroDeCostos(ByVal codigo_empresa As Long) As DataSet
        Dim ds As New DataSet
        cnn = ser.Abrir
        Try
            sql = "SELECT RTRIM(DESCENTRO) AS DESCENTRO, CODCENTRO, NUMCENTRO FROM CENTROCOSTO WHERE CODEMPRESA = @CODEMPRESA ORDER BY NUMCENTRO"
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
