Imports System.Data.SqlClient
Imports BD
Imports Funcion


''' <summary>
''' Connection, command and result are kept in shared fields that every method overwrites, so one
''' instance should not serve two calls at the same time.
''' </summary>
Public Class Planes
    Private ser As New ABD
    Private max As New Funcion.Funcion
    Private sql As String
    Private cmd As SqlCommand
    Private ds As DataSet
    Private dr As SqlDataReader
    Private da As SqlDataAdapter
    Private cnn As SqlConnection
    Private codPlanes As Long
    Private strFecha As String
    Private fecha As DateTime
    Private b As DateTime

    '*********FUNCION PARA INSERTAR PLANES****************
    ''' <summary>
    ''' Procedimiento para Insertar los datos en la tabla "Planes"
    ''' </summary>
    ''' <funcion>Insertar(parametros...)</funcion>
    Public Function Insertar(ByVal codmodelo As Integer, ByVal numplancuentamod As Long, ByVal desplancuentamod As String, _
                              ByVal asentablemod As Integer, ByVal nivelcuentamod As Integer, _
                              ByVal subcuentamod As Long, ByVal usugra As Integer, Optional ByVal Descripcion_Sub_Cuenta As String = "#LINEA") As Long
        cnn = New SqlConnection
        cnn = ser.Abrir
        codPlanes = max.MaximoMas1("CODPLANCUENTAMOD", "PLANES", cnn)
        ' A zero from MaximoMas1 is replaced by 1, so a new row never gets code 0 and 0 stays free
        ' to signal failure.
        If codPlanes = 0 Then
            codPlanes = 1
        End If
        Try
            sql = ""
            ' "#LINEA" marks that no sub-account description was given; only then is
            ' DESSUBCUENTAMOD left out of the insert.
            If Descripcion_Sub_Cuenta = "#LINEA" Then
                ' TIPOCUENTAMOD is always stored as 0 here, and FECGRA takes the server clock
                ' through GETDATE().
                sql = "INSERT INTO PLANES(CODPLANCUENTAMOD, CODMODELO, NUMPLANCUENTAMOD, DESPLANCUENTAMOD, TIPOCUENTAMOD, ASENTABLEMOD, NIVELCUENTAMOD, SUBCUENTAMOD, USUGRA, FECGRA) " & _
                      " VALUES ('" & codPlanes & "', '" & codmodelo & "', '" & numplancuentamod & "',@desplancuentamod, 0,'" & asentablemod & "', '" & nivelcuentamod & "', '" & subcuentamod & "', '" & usugra & "', GETDATE() )"
            Else
                sql = "INSERT INTO PLANES(CODPLANCUENTAMOD, CODMODELO, NUMPLANCUENTAMOD, DESPLANCUENTAMOD, TIPOCUENTAMOD, ASENTABLEMOD, NIVELCUENTAMOD, SUBCUENTAMOD, USUGRA, FECGRA, DESSUBCUENTAMOD) " & _
                      " VALUES ('" & codPlanes & "', '" & codmodelo & "', '" & numplancuentamod & "',@desplancuentamod, 0,'" & asentablemod & "', '" & nivelcuentamod & "', '" & subcuentamod & "', '" & usugra & "', GETDATE(), @dessubcuentamod )"
            End If
            cmd = New SqlCommand(sql, cnn)
            ' Appending "" turns Nothing into an empty string, so the parameter always carries a
            ' string value.
            cmd.Parameters.AddWithValue("@desplancuentamod", desplancuentamod & "")
            ' This parameter is added on both paths; without "#LINEA" the stored value starts with
            ' a space, e.g. "Caja" is saved as " Caja".
            cmd.Parameters.AddWithValue("@dessubcuentamod", " " & Descripcion_Sub_Cuenta)
            cmd.ExecuteNonQuery()
            ' The new code is returned on success and 0 on any error, which never clashes with a
            ' real code.
            Return codPlanes
        Catch
            Return 0
        Finally
            cnn.Close()
            ser.Cerrar(cnn)
        End Try
    End Function

    ''' <summary>
    ''' Procedimiento para Eliminar los datos en la tabla "Planes"
    ''' </summary>
    ''' <funcion>Eliminar(parametros A ENVIAR...)</funcion>
    '*********FUNCION PARA ELIMINAR PLANES****************
    Public Function Eliminar(ByVal valor_de_la_clave_primaria As String) As Boolean
        cnn = ser.Abrir
        sql = ""

        Try
            sql = "DELETE FROM PLANES WHERE CODPLANCUENTAMOD = @codigo"
            cmd = New SqlCommand(sql, cnn)
            ' The result is True whenever no exception occurs, even if no row matched the key.
            cmd.Parameters.AddWithValue("@codigo", valor_de_la_clave_primaria.Trim)
            cmd.ExecuteNonQuery()

        Catch
            Return False
        Finally
            cnn.Close()
            ser.Cerrar(cnn)
        End Try
        Return True
    End Function

    '*********FUNCION PARA MODIFICAR PLANES****************
    ''' <summary>
    ''' Procedimiento para Modificar los datos en la tabla "Planes"
    ''' </summary>
    ''' <funcion>Modificar(parametros...)</funcion>
    Public Function Modificar(ByVal codcuenta As Long, ByVal codmodelo As Integer, ByVal numplancuentamod As Long, ByVal desplancuentamod As String, _
                          ByVal asentablemod As Integer, ByVal nivelcuentamod As Integer, ByVal subcuentamod As Long, ByVal usugra As Integer, Optional ByVal Descripcion_Sub_Cuenta As String = "#LINEA") As Boolean

        cnn = New SqlConnection
        cnn = ser.Abrir
        b = Now
        strFecha = CStr(b)
        Try
            sql = ""
            If Descripcion_Sub_Cuenta = "#LINEA" Then
                ' CODPLANCUENTAMOD is set to the value already used in the WHERE clause, so the
                ' key itself never changes.
                sql = "UPDATE PLANES SET CODPLANCUENTAMOD='" & codcuenta & "', CODMODELO = '" & codmodelo & "', NUMPLANCUENTAMOD = '" & numplancuentamod & " ', DESPLANCUENTAMOD = @desplancuentamod, " & _
                " ASENTABLEMOD = '" & asentablemod & " ', NIVELCUENTAMOD = '" & nivelcuentamod & " ' , " & " SUBCUENTAMOD = '" & subcuentamod & " ', " & _
                " USUGRA = '" & usugra & " ', FECGRA = GETDATE() WHERE CODPLANCUENTAMOD ='" & codcuenta & "'"
            Else
                sql = "UPDATE PLANES SET CODPLANCUENTAMOD='" & codcuenta & "', CODMODELO = '" & codmodelo & "', NUMPLANCUENTAMOD = '" & numplancuentamod & " ', DESPLANCUENTAMOD = @desplancuentamod, " & _
                " ASENTABLEMOD = '" & asentablemod & " ', NIVELCUENTAMOD = '" & nivelcuentamod & " ' , " & " SUBCUENTAMOD = '" & subcuentamod & " ', " & _
                " USUGRA = '" & usugra & " ', FECGRA = GETDATE(), DESSUBCUENTAMOD = @dessubcuentamod WHERE CODPLANCUENTAMOD ='" & codcuenta & "'"
            End If

            cmd = New SqlCommand(sql, cnn)
            ' A trailing space is added, e.g. "Caja" becomes "Caja "; DsRecorrerDescripcion strips
            ' it with RTRIM.
            cmd.Parameters.AddWithValue("@desplancuentamod", desplancuentamod & " ")
            ' Unlike Insertar, no leading space is added to the sub-account description here.
            cmd.Parameters.AddWithValue("@dessubcuentamod", Descripcion_Sub_Cuenta & "")
            cmd.ExecuteNonQuery()
            Return True
        Catch
            Return False
        Finally
            cnn.Close()
            ser.Cerrar(cnn)
        End Try
    End Function
    ''' <summary>
    ''' Procedimiento que recupera ( muestra ) los datos de la tabla "Modelo" (en un ComboBox)
    ''' </summary>
    ''' <retur>Un DataSet con el contenido de los datos ingresados en la tabla, de la base de datos</retur>
    ''' <remarks>Se utiliza en los formularios, en un COMBOBOX</remarks>
    Public Function ComBoBoxModelo() As DataSet
        cnn = New SqlConnection
        cnn = ser.Abrir
        da = New SqlDataAdapter
        ' DESMODELO is trimmed so the combo box shows names without padding.
        da = New SqlDataAdapter("SELECT CODMODELO, rtrim(DESMODELO) as DESMODELO FROM MODELO", cnn)
        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            cnn.Close()
            ser.Cerrar(cnn)
        End Try
        Return ds
    End Function
    ''' <summary>
    ''' Retorna un dataset con los resultados de la consutlta que lista todos los Codigos de Modelo para la busqueda en la grilla
    ''' </summary>
    ''' <funcion>Codigo_de_Modelo = ID del Modelo que se busca en las tablas relacionadas (Long).</funcion>
    ''' <retur>Retorna un dataset con los resultados de la consutlta que lista todos los Codigos de Modelo para la busqueda en la grilla</retur>
    Public Function DsRecorrerCodigo(ByVal Codigo_de_Modelo As Long) As DataSet
        cnn = New SqlConnection
        cnn = ser.Abrir
        da = New SqlDataAdapter
        ' Gives one row per account line of the model, or an empty table if the model has none.
        da = New SqlDataAdapter("SELECT CODPLANCUENTAMOD FROM PLANES WHERE CODMODELO = " & Codigo_de_Modelo & "", cnn)
        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            cnn.Close()
            ser.Cerrar(cnn)
        End Try
        Return ds
    End Function
    ''' <summary>
    ''' Retorna un dataset con los resultados de la consutlta que lista todas las Descripciones para la busqueda en la grilla
    ''' </summary>
    ''' <funcion>Codigo = Numero de Codigo de la tabla Planes que se busca en la tabla (Long)</funcion>
    ''' <retur>Retorna un dataset con los resultados de la consutlta que lista todas las Descripciones para la busqueda en la grilla</retur>
    Public Function DsRecorrerDescripcion(ByVal codigo_de_busqueda As Long) As DataSet
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir
        da = New SqlClient.SqlDataAdapter
        sql = ""
        ' RTRIM turns every column into text, so numbers and FECGRA come back as strings, not as
        ' numeric or DateTime values.
        sql = "SELECT RTRIM(CODPLANCUENTAMOD) as CODPLANCUENTAMOD, " & _
        " RTRIM(CODMODELO) as CODMODELO, " & _
        " RTRIM(NUMPLANCUENTAMOD) as NUMPLANCUENTAMOD, " & _
        " RTRIM(DESPLANCUENTAMOD) as DESPLANCUENTAMOD, " & _
        " RTRIM(TIPOCUENTAMOD) as TIPOCUENTAMOD, " & _
        " RTRIM(ASENTABLEMOD) as ASENTABLEMOD, " & _
        " RTRIM(NIVELCUENTAMOD) as NIVELCUENTAMOD, " & _
        " RTRIM(SUBCUENTAMOD) as SUBCUENTAMOD, " & _
        " RTRIM(DESSUBCUENTAMOD) as DESSUBCUENTAMOD, " & _
        " RTRIM(USUGRA) as USUGRA, " & _
        " RTRIM(FECGRA) as FECGRA " & _
        " FROM PLANES WHERE CODPLANCUENTAMOD = " & codigo_de_busqueda & ""
        da = New SqlDataAdapter(sql, cnn)
        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            cnn.Close()
        End Try
        Return ds
    End Function

End Class
