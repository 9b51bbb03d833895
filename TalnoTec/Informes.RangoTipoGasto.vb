Imports System.Data.SqlClient
Imports BD.ABD
Imports Funcion.Funcion

Partial Public Class Informes

#Region "Detalle Tipo Gasto"

    ''' <summary>
    ''' Builds a report DataSet for one company that lists each expense type with its detail lines
    ''' and linked accounts, followed by one header row.
    ''' </summary>
    Public Function InfRangoTipoGasto(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal desdeTipo As String, _
                                      ByVal hastaTipo As String, ByVal condiciones As String) As DataSet

        Dim ds As New DataSet
        ' The XML file at Direccion must define the Detalle and Cabecera tables with the Campo
        ' columns filled below, and any rows it already holds are kept.
        ds.ReadXml(Direccion)

        cnn = ser.Abrir

        sql = ""

        ' The left joins keep an expense type with no detail lines as one row with empty detail
        ' and account fields. condiciones is appended as raw SQL after the company filter, so it
        ' must be empty or start with an operator such as AND.
        sql = " SELECT " & vbCrLf & _
              " RTRIM(TG.NUMTIPOGASTO) AS NUMTIPOGASTO, " & vbCrLf & _
              " RTRIM(TG.DESTIPOGASTO) AS DESTIPOGASTO, " & vbCrLf & _
              " RTRIM(ISNULL(TGD.NUMTIPOGASTODET,'')) AS NUMTIPOGASTODET, " & vbCrLf & _
              " RTRIM(ISNULL(TGD.DESTIPOGASTODET,'')) AS DESTIPOGASTODET, " & vbCrLf & _
              " ISNULL(CONVERT(VARCHAR(25),RTRIM(PL.NUMPLANCUENTA)),'') AS NUMPLANCUENTA, " & vbCrLf & _
              " RTRIM(ISNULL(PL.DESPLANCUENTA,'')) AS DESPLANCUENTA, " & vbCrLf & _
              " CASE WHEN TGD.PREDETERMINADO = 1 THEN 'Si' " & vbCrLf & _
              " ELSE 'No' END AS PREDETERMINADO " & vbCrLf & _
              " FROM TIPOGASTO TG " & vbCrLf & _
              " LEFT OUTER JOIN TIPOGASTODET TGD  ON TG.CODTIPOGASTO = TGD.CODTIPOGASTO " & vbCrLf & _
              " LEFT OUTER JOIN PLANCUENTAS PL ON TGD.CODPLANCUENTA = PL.CODPLANCUENTA " & vbCrLf & _
              " WHERE TG.CODEMPRESA = " & EmpCodigo & " " & condiciones & " "

        Try
            cmd = New SqlCommand(sql, cnn)
            ' A timeout of zero lets the query run without a time limit.
            cmd.CommandTimeout = 0
            dar = cmd.ExecuteReader
            Dim dw As DataRow
            Try
                Do While dar.Read

                    dw = ds.Tables("Detalle").NewRow

                    dw.Item("Campo1") = dar("NUMTIPOGASTO")
                    dw.Item("Campo2") = dar("DESTIPOGASTO")
                    dw.Item("Campo3") = dar("NUMTIPOGASTODET")
                    dw.Item("Campo4") = dar("DESTIPOGASTODET")
                    dw.Item("Campo5") = dar("NUMPLANCUENTA")
                    dw.Item("Campo6") = dar("DESPLANCUENTA")
                    dw.Item("Campo7") = dar("PREDETERMINADO")

                    ds.Tables("Detalle").Rows.Add(dw)

                Loop

                ' The header row is added once, even when the query returns no rows. desdeTipo and
                ' hastaTipo are only shown here, because the query does not use them.
                dw = ds.Tables("Cabecera").NewRow
                dw.Item("Campo1") = EmpDescripcion
                dw.Item("Campo2") = desdeTipo
                dw.Item("Campo3") = hastaTipo
                ds.Tables("Cabecera").Rows.Add(dw)

            Finally
                ' The reader and connection are closed even when copying a row fails.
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

End Class
