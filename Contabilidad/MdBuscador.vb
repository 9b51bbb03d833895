Imports System.Data.SqlClient

Namespace Contabilidad

''' <summary>
''' Busqueda general sobre una tabla: arma la consulta, muestra las filas en BuscarCodigo y deja
''' lo elegido en Campo_clave_tablas ("0" si no se eligio nada), Campo_numero_tablas y
''' Campo_descripcion_tablas. La consulta se arma juntando los textos tal como llegan: los
''' llamadores ponen joins y condiciones enteras en la tabla o en la condicion, y una tabla que
''' termina en "---" deja como comentario todo lo que sigue (el filtro por empresa y el orden).
''' </summary>
Public Module MdBuscador

    Public Campo_clave_tablas As String = "0"
    Public Campo_numero_tablas As String = ""
    Public Campo_descripcion_tablas As String = ""

    ''' <summary>
    ''' Consulta de la busqueda: CODIGO, NUMERO, DESCRIPCION y las columnas extra (expresion y
    ''' titulo, de a pares) de la tabla, con la condicion seguida del codigo de empresa ("CODEMPRESA = "
    ''' si no viene condicion), ordenadas por numero.
    ''' </summary>
    Public Function ArmarConsulta(ByVal nombre_tabla As String, ByVal campo_descripcion As String, ByVal campo_clave As String, _
                                  ByVal campo_numero As String, ByVal condicion As String, ByVal codigo_empresa As Long, _
                                  ByVal ParamArray columnas() As String) As String
        Dim extras As String = ""
        Dim i As Integer
        For i = 0 To columnas.Length - 2 Step 2
            If columnas(i).Trim <> "" Then
                extras &= ", " & columnas(i) & " AS [" & columnas(i + 1) & "]"
            End If
        Next
        If condicion.Trim = "" Then condicion = "CODEMPRESA = "
        Return "SELECT " & campo_clave & " AS CODIGO, " & campo_numero & " AS NUMERO, " & campo_descripcion & " AS DESCRIPCION" & extras & _
               " FROM " & nombre_tabla & " WHERE " & condicion & " " & codigo_empresa & " ORDER BY 2"
    End Function

    ''' <summary>
    ''' Busqueda con hasta tres columnas extra (argumentos 9 a 14, expresion y titulo). Los
    ''' argumentos 7, 8 y 15 a 17 no cambian la busqueda.
    ''' </summary>
    Public Sub Buscar_Tabla(ByVal nombre_tabla As String, ByVal campo_descripcion As String, ByVal campo_clave As String, _
                            ByVal campo_numero As String, ByVal titulo As String, ByVal condicion As String, _
                            ByVal libre1 As String, ByVal libre2 As String, _
                            ByVal columna1 As String, ByVal titulo1 As String, ByVal columna2 As String, ByVal titulo2 As String, _
                            ByVal columna3 As String, ByVal titulo3 As String, _
                            ByVal libre3 As String, ByVal libre4 As String, ByVal libre5 As String)
        Mostrar(titulo, ArmarConsulta(nombre_tabla, campo_descripcion, campo_clave, campo_numero, condicion, EmpCodigo, _
                                      columna1, titulo1, columna2, titulo2, columna3, titulo3))
    End Sub

    ''' <summary>
    ''' Busqueda con hasta cinco columnas extra (argumentos 7 a 16, expresion y titulo).
    ''' </summary>
    Public Sub Buscar_Tabla_Ultimo(ByVal nombre_tabla As String, ByVal campo_descripcion As String, ByVal campo_clave As String, _
                                   ByVal campo_numero As String, ByVal titulo As String, ByVal condicion As String, _
                                   ByVal columna1 As String, ByVal titulo1 As String, ByVal columna2 As String, ByVal titulo2 As String, _
                                   ByVal columna3 As String, ByVal titulo3 As String, ByVal columna4 As String, ByVal titulo4 As String, _
                                   ByVal columna5 As String, ByVal titulo5 As String)
        Mostrar(titulo, ArmarConsulta(nombre_tabla, campo_descripcion, campo_clave, campo_numero, condicion, EmpCodigo, _
                                      columna1, titulo1, columna2, titulo2, columna3, titulo3, columna4, titulo4, columna5, titulo5))
    End Sub

    ''' <summary>
    ''' Deja el resultado de una eleccion: codigo, numero y descripcion ("0", "" y "" si no hubo).
    ''' </summary>
    Public Sub Asignar(ByVal elegido As Boolean, ByVal resultado As Parametros)
        If elegido AndAlso resultado.CodBuscar IsNot Nothing AndAlso resultado.CodBuscar.Trim <> "" Then
            Campo_clave_tablas = resultado.CodBuscar.Trim
            Campo_numero_tablas = If(resultado.NumBuscar, "").Trim
            Campo_descripcion_tablas = If(resultado.DesBuscar, "").Trim
        Else
            Campo_clave_tablas = "0"
            Campo_numero_tablas = ""
            Campo_descripcion_tablas = ""
        End If
    End Sub

    Private Sub Mostrar(ByVal titulo As String, ByVal sql As String)
        Dim ser As New BD.ABD
        Dim cnn As SqlConnection = ser.Abrir
        Dim frm As New BuscarCodigo
        Try
            Dim cmd As New SqlCommand(sql, cnn)
            frm.Cargar_Datos(cmd.ExecuteReader())
            frm.Text = titulo
            frm.ShowDialog()
            Asignar(frm.DialogResult = DialogResult.OK, frm.ResultadoBusqueda)
        Finally
            frm.Dispose()
            ser.Cerrar(cnn)
        End Try
    End Sub

End Module

End Namespace
