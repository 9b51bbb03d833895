''' <summary>
''' Funciones comunes de acceso a tablas que usan las pantallas, los informes y las clases de
''' datos: busqueda de descripciones y codigos, maximos, periodo de la empresa, cotizaciones,
''' permisos de menu y colores.
''' Las funciones que las pantallas llaman sin calificar (Imports Funcion.Funcion) son Shared;
''' las que se llaman desde C# sobre una instancia son de instancia.
''' </summary>
Partial Public Class Funcion

    ''' <summary>
    ''' Ejecuta una consulta de un valor en una conexion propia.
    ''' </summary>
    Private Shared Function LeerValor(ByVal sql As String, ByVal ParamArray parametros() As SqlParameter) As Object
        Dim ser As New BD.ABD
        Dim cnn As SqlConnection = ser.Abrir
        Try
            Dim cmd As New SqlCommand(sql, cnn)
            For Each p As SqlParameter In parametros
                cmd.Parameters.Add(p)
            Next
            Dim dr As SqlDataReader = cmd.ExecuteReader()
            Dim valor As Object = Nothing
            If dr.Read Then
                ' El valor es el de la ultima columna: un llamador puede anteponer columnas.
                valor = dr.GetValue(dr.FieldCount - 1)
            End If
            dr.Close()
            If IsDBNull(valor) Then valor = Nothing
            Return valor
        Finally
            ser.Cerrar(cnn)
        End Try
    End Function

    ''' <summary>
    ''' Llena un DataSet (tabla "Table") en una conexion propia.
    ''' </summary>
    Private Shared Function LeerDataSet(ByVal sql As String, ByVal ParamArray parametros() As SqlParameter) As DataSet
        Dim ser As New BD.ABD
        Dim cnn As SqlConnection = ser.Abrir
        Try
            Dim da As New SqlDataAdapter(sql, cnn)
            For Each p As SqlParameter In parametros
                da.SelectCommand.Parameters.Add(p)
            Next
            Dim ds As New DataSet
            da.Fill(ds)
            Return ds
        Finally
            ser.Cerrar(cnn)
        End Try
    End Function

    ''' <summary>
    ''' Texto de un valor leido: Nothing da "", los textos van sin espacios finales.
    ''' </summary>
    Private Shared Function Texto(ByVal valor As Object) As String
        If valor Is Nothing Then Return ""
        Return CStr(valor).Trim
    End Function

#Region " Descripciones y validaciones de tablas "

    ''' <summary>
    ''' Devuelve el campo pedido de la fila de la tabla cuyo campoClave vale valor, para la empresa.
    ''' La consulta es SELECT (campo) FROM tabla WHERE campoClave = 'valor' AND CODEMPRESA = empresa,
    ''' en una sola linea: los llamadores agregan trozos de SQL a campo, tabla, campoClave y valor
    ''' (un "--" final anula el resto). Se devuelve la ultima columna; "" si no hay fila.
    ''' </summary>
    Public Shared Function Descripcion_Tabla(ByVal campo As String, ByVal tabla As String, ByVal campoClave As String, ByVal valor As Object, ByVal Codigo_Empresa As Object) As String
        Dim sql As String = "SELECT (" & campo & ") FROM " & tabla & " WHERE " & campoClave & " = '" & valor & "' AND CODEMPRESA = " & Codigo_Empresa
        Return Texto(LeerValor(sql))
    End Function

    ''' <summary>
    ''' Devuelve el campo de la fila cuyo campoClave vale valor, o 0 si no existe. Codigo_Empresa se
    ''' pega al final de la consulta y puede traer mas condiciones (" and asentable = 1").
    ''' </summary>
    Public Shared Function Validar_Tabla(ByVal campo As String, ByVal tabla As String, ByVal campoClave As String, ByVal valor As Object, ByVal Codigo_Empresa As Object) As Object
        Dim sql As String = "SELECT " & campo & " FROM " & tabla & " WHERE " & campoClave & " = '" & valor & "' AND CODEMPRESA = " & Codigo_Empresa
        Dim resultado As Object = LeerValor(sql)
        If resultado Is Nothing Then Return 0
        If TypeOf resultado Is String Then Return CStr(resultado).Trim
        Return resultado
    End Function

    ''' <summary>
    ''' Como Validar_Tabla, como texto: la cuenta de resultado ("0" si no existe).
    ''' </summary>
    Public Shared Function Validar_CuentaResultado(ByVal campo As String, ByVal tabla As String, ByVal campoClave As String, ByVal valor As String, ByVal Codigo_Empresa As String) As String
        Return CStr(Validar_Tabla(campo, tabla, campoClave, valor, Codigo_Empresa))
    End Function

    ''' <summary>
    ''' Marca ASENTABLE de la cuenta (1 = imputable), 0 si la cuenta no existe.
    ''' </summary>
    Public Shared Function Validar_CuentaAsentable(ByVal Codigo_Cuenta As Object, ByVal Codigo_Empresa As Object) As Integer
        Dim valor As Object = LeerValor("SELECT ASENTABLE FROM PLANCUENTAS WHERE CODPLANCUENTA = @CODPLANCUENTA AND CODEMPRESA = @CODEMPRESA", _
                                        New SqlParameter("@CODPLANCUENTA", CLng(Val(Codigo_Cuenta))), New SqlParameter("@CODEMPRESA", CLng(Val(Codigo_Empresa))))
        If valor Is Nothing Then Return 0
        Return CInt(valor)
    End Function

    ''' <summary>
    ''' DataSet con el campo pedido como NUMCODIGO de la fila cuyo campoClave vale valor.
    ''' </summary>
    Public Shared Function DsRecorrerTabla(ByVal campo As String, ByVal tabla As String, ByVal campoClave As String, ByVal valor As Object, ByVal Codigo_Empresa As Object) As DataSet
        Return LeerDataSet("SELECT " & campo & " AS NUMCODIGO FROM " & tabla & " WHERE " & campoClave & " = '" & valor & "' AND CODEMPRESA = " & Codigo_Empresa)
    End Function

    ''' <summary>
    ''' Filas de la tabla para una busqueda: CODIGO, NUMERO y DESCRIPCION de la empresa, ordenadas
    ''' por numero (tipo 1) o por descripcion (otro tipo); condicion se agrega al WHERE.
    ''' </summary>
    Public Shared Function Buscar(ByVal campoCodigo As String, ByVal campoNumero As String, ByVal campoDescripcion As String, ByVal tabla As String, ByVal Codigo_Empresa As Object, ByVal tipo As Integer, Optional ByVal condicion As String = "") As SqlDataReader
        Dim ser As New BD.ABD
        Dim cnn As SqlConnection = ser.Abrir
        Dim sql As String = "SELECT " & campoCodigo & " AS CODIGO, " & campoNumero & " AS NUMERO, " & campoDescripcion & " AS DESCRIPCION FROM " & tabla & _
                            " WHERE CODEMPRESA = " & Codigo_Empresa & " " & condicion & " ORDER BY " & IIf(tipo = 1, campoNumero, campoDescripcion)
        Dim cmd As New SqlCommand(sql, cnn)
        Return cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Filas de la tabla (codigo, numero, descripcion) de la empresa ordenadas por campoOrden: la
    ''' primera es la predeterminada.
    ''' </summary>
    Public Shared Function Predeterminado(ByVal campoCodigo As String, ByVal campoNumero As String, ByVal campoDescripcion As String, ByVal tabla As String, ByVal Codigo_Empresa As Object, ByVal campoOrden As String) As DataSet
        Return LeerDataSet("SELECT " & campoCodigo & ", " & campoNumero & ", " & campoDescripcion & " FROM " & tabla & " WHERE CODEMPRESA = @CODEMPRESA ORDER BY " & campoOrden, _
                           New SqlParameter("@CODEMPRESA", CLng(Val(Codigo_Empresa))))
    End Function

    ''' <summary>
    ''' Valida el numero escrito en caja contra la tabla: si existe deja el codigo en caja.Tag, la
    ''' descripcion en etiqueta y el boton habilitado, y devuelve "0"; si no, limpia y devuelve el
    ''' mensaje a mostrar. Una caja vacia devuelve "0".
    ''' </summary>
    Public Shared Function validacion_codigo_tabla_dependiente(ByVal boton As Button, ByVal caja As TextBox, ByVal etiqueta As Label, ByVal campoCodigo As String, ByVal tabla As String, ByVal campoDescripcion As String, ByVal campoNumero As String, ByVal Codigo_Empresa As Object) As String
        If caja.Text.Trim = "" Then
            caja.Tag = Nothing
            etiqueta.Text = ""
            Return "0"
        End If
        Dim ds As DataSet = LeerDataSet("SELECT " & campoCodigo & ", " & campoDescripcion & " FROM " & tabla & " WHERE " & campoNumero & " = @NUMERO AND CODEMPRESA = " & Codigo_Empresa, _
                                        New SqlParameter("@NUMERO", caja.Text.Trim))
        If ds.Tables(0).Rows.Count > 0 Then
            caja.Tag = ds.Tables(0).Rows(0).Item(0)
            etiqueta.Text = Texto(IIf(IsDBNull(ds.Tables(0).Rows(0).Item(1)), Nothing, ds.Tables(0).Rows(0).Item(1)))
            boton.Enabled = True
            Return "0"
        End If
        caja.Tag = Nothing
        etiqueta.Text = ""
        boton.Enabled = False
        Return "Codigo inexistente"
    End Function

#End Region

#Region " Maximos y consultas sueltas "

    ''' <summary>
    ''' MAX(campo) + 1 de la tabla en la conexion del llamador (1 si la tabla esta vacia); 0 si la
    ''' consulta falla, que los llamadores toman como "sin codigo".
    ''' </summary>
    Public Function MaximoMas1(ByVal campo As String, ByVal tabla As String, ByVal cnn As SqlConnection) As Long
        Try
            Dim cmd As New SqlCommand("SELECT ISNULL(MAX(" & campo & "), 0) + 1 FROM " & tabla, cnn)
            Return CLng(cmd.ExecuteScalar())
        Catch ex As SqlException
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' MAX(campo) de la tabla en una conexion propia; 0 si la tabla esta vacia.
    ''' </summary>
    Public Shared Function Maximo(ByVal campo As String, ByVal tabla As String) As Long
        Dim valor As Object = LeerValor("SELECT MAX(" & campo & ") FROM " & tabla)
        If valor Is Nothing Then Return 0
        Return CLng(valor)
    End Function

    ''' <summary>
    ''' Primer valor de la consulta; Nothing si no hay filas o el valor es nulo.
    ''' </summary>
    Public Shared Function ExecuteScalar(ByVal sql As String) As Object
        Dim ser As New BD.ABD
        Dim cnn As SqlConnection = ser.Abrir
        Try
            Dim cmd As New SqlCommand(sql, cnn)
            Dim valor As Object = cmd.ExecuteScalar()
            If IsDBNull(valor) Then Return Nothing
            Return valor
        Finally
            ser.Cerrar(cnn)
        End Try
    End Function

#End Region

#Region " Fechas "

    ''' <summary>
    ''' Nombre del mes (1 = "Enero"); de una fecha se toma su mes.
    ''' </summary>
    Public Shared Function textomes(ByVal mes As Object) As String
        If TypeOf mes Is Date Then mes = CDate(mes).Month
        Select Case CInt(Val(mes))
            Case 1 : Return "Enero"
            Case 2 : Return "Febrero"
            Case 3 : Return "Marzo"
            Case 4 : Return "Abril"
            Case 5 : Return "Mayo"
            Case 6 : Return "Junio"
            Case 7 : Return "Julio"
            Case 8 : Return "Agosto"
            Case 9 : Return "Septiembre"
            Case 10 : Return "Octubre"
            Case 11 : Return "Noviembre"
            Case 12 : Return "Diciembre"
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' Inicio del ejercicio de la empresa (CONPARAMETRO.INICIO) como dd/mm/aaaa.
    ''' </summary>
    Public Shared Function Periodo_Fecha_Inicio(ByVal Codigo_Empresa As Object) As String
        Return Texto(LeerValor("SELECT CONVERT(VARCHAR(10), INICIO, 103) FROM CONPARAMETRO WHERE CODEMPRESA = @CODEMPRESA", _
                               New SqlParameter("@CODEMPRESA", CLng(Val(Codigo_Empresa)))))
    End Function

    ''' <summary>
    ''' Fin del ejercicio de la empresa (CONPARAMETRO.FIN) como dd/mm/aaaa.
    ''' </summary>
    Public Shared Function Periodo_Fecha_Fin(ByVal Codigo_Empresa As Object) As String
        Return Texto(LeerValor("SELECT CONVERT(VARCHAR(10), FIN, 103) FROM CONPARAMETRO WHERE CODEMPRESA = @CODEMPRESA", _
                               New SqlParameter("@CODEMPRESA", CLng(Val(Codigo_Empresa)))))
    End Function

#End Region

#Region " Empresa, monedas e IVA "

    ''' <summary>
    ''' Datos de la empresa para los formularios de impuestos: RUC, FORMULARIONRO, NROORDEN2,
    ''' RUCCONTADOR y NOMCONTADOR. El lector cierra su conexion al cerrarse.
    ''' </summary>
    Public Shared Function DatosEmpresa(ByVal Codigo_Empresa As Object, ByVal Codigo_Sucursal As Object) As SqlDataReader
        Dim ser As New BD.ABD
        Dim cnn As SqlConnection = ser.Abrir
        Dim cmd As New SqlCommand("SELECT RUCCONTRIBUYENTE AS RUC, FORMULARIONRO, NROORDEN2, RUCCONTADOR, NOMCONTADOR FROM EMPRESA WHERE CODEMPRESA = @CODEMPRESA", cnn)
        cmd.Parameters.AddWithValue("@CODEMPRESA", CLng(Val(Codigo_Empresa)))
        Return cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Cotizacion de compra (FACTORCOBRO) y de venta (FACTORVENTA) de la moneda a la fecha (ultimo
    ''' movimiento de COTIZACION hasta esa fecha; 1 si no hay). La cotizacion 2 es la misma respecto
    ''' de la segunda moneda de la empresa por PRIORIDAD. Tabla "Table" con Cotizacion1Compra,
    ''' Cotizacion1Venta, Cotizacion2Compra y Cotizacion2Venta.
    ''' </summary>
    Public Shared Function Moneda_Cotizacion(ByVal Codigo_Empresa As Object, ByVal Codigo_Moneda As Object, ByVal Fecha As String) As DataSet
        Dim empresa As Long = CLng(Val(Codigo_Empresa))
        Dim dia As Date = CDate(Fecha)
        Dim cot1 As Decimal() = Cotizacion(empresa, CLng(Val(Codigo_Moneda)), dia)
        Dim cot2 As Decimal() = New Decimal() {1D, 1D}
        Dim monedas As DataSet = LeerDataSet("SELECT CODMONEDA FROM MONEDA WHERE CODEMPRESA = @CODEMPRESA ORDER BY PRIORIDAD", New SqlParameter("@CODEMPRESA", empresa))
        If monedas.Tables(0).Rows.Count > 1 Then
            cot2 = Cotizacion(empresa, CLng(monedas.Tables(0).Rows(1).Item("CODMONEDA")), dia)
        End If
        Dim ds As New DataSet
        Dim tabla As DataTable = ds.Tables.Add("Table")
        tabla.Columns.Add("Cotizacion1Compra", GetType(Decimal))
        tabla.Columns.Add("Cotizacion1Venta", GetType(Decimal))
        tabla.Columns.Add("Cotizacion2Compra", GetType(Decimal))
        tabla.Columns.Add("Cotizacion2Venta", GetType(Decimal))
        tabla.Rows.Add(cot1(0), cot1(1), _
                       If(cot2(0) = 0, 0D, Math.Round(cot1(0) / cot2(0), 6)), _
                       If(cot2(1) = 0, 0D, Math.Round(cot1(1) / cot2(1), 6)))
        Return ds
    End Function

    ''' <summary>
    ''' {compra, venta} de la moneda a la fecha; {1, 1} sin movimiento.
    ''' </summary>
    Private Shared Function Cotizacion(ByVal empresa As Long, ByVal moneda As Long, ByVal dia As Date) As Decimal()
        Dim ds As DataSet = LeerDataSet("SELECT FACTORCOBRO, FACTORVENTA FROM COTIZACION WHERE CODEMPRESA = @CODEMPRESA AND CODMONEDA = @CODMONEDA " & _
                                        "AND FECHAMOVIMIENTO < @HASTA ORDER BY FECHAMOVIMIENTO DESC", _
                                        New SqlParameter("@CODEMPRESA", empresa), New SqlParameter("@CODMONEDA", moneda), _
                                        New SqlParameter("@HASTA", dia.Date.AddDays(1)))
        If ds.Tables(0).Rows.Count = 0 Then Return New Decimal() {1D, 1D}
        Dim fila As DataRow = ds.Tables(0).Rows(0)
        Return New Decimal() {IIf(IsDBNull(fila("FACTORCOBRO")), 0D, fila("FACTORCOBRO")), IIf(IsDBNull(fila("FACTORVENTA")), 0D, fila("FACTORVENTA"))}
    End Function

    ''' <summary>
    ''' Prepara la tabla de totales de IVA por codigo: Codigo, Impuesto, Importe, NumIVA,
    ''' Descripcion, CuentaDebe y CuentaHaber.
    ''' </summary>
    Public Shared Function MakeTableMIVA(ByVal tabla As DataTable) As DataTable
        If tabla Is Nothing Then tabla = New DataTable
        tabla.Columns.Add("Codigo", GetType(Long))
        tabla.Columns.Add("Impuesto", GetType(Decimal))
        tabla.Columns.Add("Importe", GetType(Decimal))
        tabla.Columns.Add("NumIVA", GetType(String))
        tabla.Columns.Add("Descripcion", GetType(String))
        tabla.Columns.Add("CuentaDebe", GetType(String))
        tabla.Columns.Add("CuentaHaber", GetType(String))
        Return tabla
    End Function

#End Region

#Region " Permisos de menu "

    ''' <summary>
    ''' Cantidad de permisos del usuario sobre el modulo (DESMODULO) del sistema (NUMSISTEMAS) en
    ''' la empresa; 0 = acceso denegado.
    ''' </summary>
    Public Function Entrar_OpciondeMenu(ByVal Codigo_Usuario As Long, ByVal Modulo As String, ByVal Codigo_Empresa As Long, ByVal Numero_Sistema As String) As Long
        Dim valor As Object = LeerValor("SELECT COUNT(*) FROM MODULOUSUARIO MU INNER JOIN MODULOS M ON M.CODMODULO = MU.CODMODULO " & _
                                        "INNER JOIN SISTEMAS S ON S.CODSISTEMAS = M.CODSISTEMAS " & _
                                        "WHERE MU.CODUSUARIO = @CODUSUARIO AND MU.CODEMPRESA = @CODEMPRESA AND M.DESMODULO = @MODULO AND S.NUMSISTEMAS = @NUMSISTEMAS", _
                                        New SqlParameter("@CODUSUARIO", Codigo_Usuario), New SqlParameter("@CODEMPRESA", Codigo_Empresa), _
                                        New SqlParameter("@MODULO", Modulo), New SqlParameter("@NUMSISTEMAS", Numero_Sistema))
        If valor Is Nothing Then Return 0
        Return CLng(valor)
    End Function

    ''' <summary>
    ''' Lee la fila de permisos (INSERTAR, MODIFICAR, ELIMINAR, CONSULTAR, REPORTE) del usuario
    ''' sobre el modulo, con las tablas que da el llamador. Nothing si no tiene.
    ''' </summary>
    Private Shared Function LeerPermisos(ByVal Modulo As String, ByVal Numero_Sistema As String, ByVal Codigo_Usuario As Long, ByVal Tabla_Modulos As String, ByVal Tabla_Usuario As String, ByVal Tabla_Sistemas As String, ByVal Tabla_ModuloUsuario As String, ByVal Codigo_Empresa As Long) As DataRow
        Dim ds As DataSet = LeerDataSet("SELECT MU.INSERTAR, MU.MODIFICAR, MU.ELIMINAR, MU.CONSULTAR, MU.REPORTE FROM " & Tabla_ModuloUsuario & " MU " & _
                                        "INNER JOIN " & Tabla_Modulos & " M ON M.CODMODULO = MU.CODMODULO " & _
                                        "INNER JOIN " & Tabla_Sistemas & " S ON S.CODSISTEMAS = M.CODSISTEMAS " & _
                                        "INNER JOIN " & Tabla_Usuario & " U ON U.CODUSUARIO = MU.CODUSUARIO AND U.CODEMPRESA = MU.CODEMPRESA " & _
                                        "WHERE MU.CODUSUARIO = @CODUSUARIO AND MU.CODEMPRESA = @CODEMPRESA AND M.DESMODULO = @MODULO AND S.NUMSISTEMAS = @NUMSISTEMAS", _
                                        New SqlParameter("@CODUSUARIO", Codigo_Usuario), New SqlParameter("@CODEMPRESA", Codigo_Empresa), _
                                        New SqlParameter("@MODULO", Modulo), New SqlParameter("@NUMSISTEMAS", Numero_Sistema))
        If ds.Tables(0).Rows.Count = 0 Then Return Nothing
        Return ds.Tables(0).Rows(0)
    End Function

    Private Shared Function Marca(ByVal fila As DataRow, ByVal columna As String) As Boolean
        If fila Is Nothing OrElse IsDBNull(fila(columna)) Then Return False
        Return CInt(fila(columna)) = 1
    End Function

    ''' <summary>
    ''' Habilita el boton del informe segun el permiso REPORTE. Devuelve False si el usuario no
    ''' tiene permisos sobre el modulo.
    ''' </summary>
    Public Function Otorgarpermisos_reportes(ByVal Modulo As String, ByVal Numero_Sistema As String, ByVal Codigo_Usuario As Long, ByVal Tabla_Modulos As String, ByVal Tabla_Usuario As String, ByVal Tabla_Sistemas As String, ByVal Tabla_ModuloUsuario As String, ByRef cmdReporte As Button, ByVal Codigo_Empresa As Long) As Boolean
        Dim fila As DataRow = LeerPermisos(Modulo, Numero_Sistema, Codigo_Usuario, Tabla_Modulos, Tabla_Usuario, Tabla_Sistemas, Tabla_ModuloUsuario, Codigo_Empresa)
        If cmdReporte IsNot Nothing Then cmdReporte.Enabled = Marca(fila, "REPORTE")
        Return fila IsNot Nothing
    End Function

    ''' <summary>
    ''' Habilita los botones de una pantalla de mantenimiento: navegacion y busqueda con CONSULTAR,
    ''' nuevo con INSERTAR, modificar con MODIFICAR y eliminar con ELIMINAR. Devuelve False si el
    ''' usuario no tiene permisos sobre el modulo.
    ''' </summary>
    Public Function Otorgarpermisos_sin_reporte(ByVal Modulo As String, ByVal Numero_Sistema As String, ByVal Codigo_Usuario As Long, ByVal Tabla_Modulos As String, ByVal Tabla_Usuario As String, ByVal Tabla_Sistemas As String, ByVal Tabla_ModuloUsuario As String, _
                                                ByRef cmdAnterior As Button, ByRef cmdPrimero As Button, ByRef cmdSiguiente As Button, ByRef cmdUltimo As Button, _
                                                ByRef cmdEliminar As Button, ByRef cmdBuscar As Button, ByRef cmdNuevo As Button, ByRef cmdModificar As Button, ByVal Codigo_Empresa As Long) As Boolean
        Dim fila As DataRow = LeerPermisos(Modulo, Numero_Sistema, Codigo_Usuario, Tabla_Modulos, Tabla_Usuario, Tabla_Sistemas, Tabla_ModuloUsuario, Codigo_Empresa)
        Dim consultar As Boolean = Marca(fila, "CONSULTAR")
        For Each b As Button In New Button() {cmdAnterior, cmdPrimero, cmdSiguiente, cmdUltimo, cmdBuscar}
            If b IsNot Nothing Then b.Enabled = consultar
        Next
        If cmdNuevo IsNot Nothing Then cmdNuevo.Enabled = Marca(fila, "INSERTAR")
        If cmdModificar IsNot Nothing Then cmdModificar.Enabled = Marca(fila, "MODIFICAR")
        If cmdEliminar IsNot Nothing Then cmdEliminar.Enabled = Marca(fila, "ELIMINAR")
        Return fila IsNot Nothing
    End Function

#End Region

#Region " Colores "

    ' Los colores de configuracion (CONCOLOR1..4) son enteros RGB: rojo en el byte bajo.
    Public Shared Function ColorRed(ByVal color As Object) As Integer
        Return CInt(CLng(Val(color)) And &HFF)
    End Function

    Public Shared Function ColorGreen(ByVal color As Object) As Integer
        Return CInt((CLng(Val(color)) \ &H100) And &HFF)
    End Function

    Public Shared Function ColorBlue(ByVal color As Object) As Integer
        Return CInt((CLng(Val(color)) \ &H10000) And &HFF)
    End Function

#End Region

End Class
