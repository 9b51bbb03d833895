''' <summary>
''' Acceso a la base de datos de la empresa. Cada parte abre y cierra sus conexiones por aqui.
''' La cadena de conexion es la del programa: la fija el inicio de cada programa (con los mismos
''' datos de servidor, catalogo, usuario y clave que dan MdlVariables.StrCon), asi que esta clase
''' no nombra servidor alguno.
''' </summary>
Public Class ABD

    Private Shared _CadenaConexion As String = ""

    ''' <summary>
    ''' Cadena de conexion de todas las instancias. La fija el inicio del programa.
    ''' </summary>
    Public Shared Property CadenaConexion() As String
        Get
            Return _CadenaConexion
        End Get
        Set(ByVal value As String)
            _CadenaConexion = value
        End Set
    End Property

    ''' <summary>
    ''' Devuelve una conexion nueva ya abierta.
    ''' </summary>
    Public Function Abrir() As SqlConnection
        Dim cnn As New SqlConnection(_CadenaConexion)
        cnn.Open()
        Return cnn
    End Function

    ''' <summary>
    ''' Abre la conexion del llamador. Si no trae cadena de conexion se le da la del programa;
    ''' si ya esta abierta se deja como esta.
    ''' </summary>
    Public Function Abrir(ByRef cnn As SqlConnection) As SqlConnection
        If cnn Is Nothing Then
            cnn = New SqlConnection(_CadenaConexion)
        End If
        If cnn.State = ConnectionState.Broken Then
            cnn.Close()
        End If
        If cnn.State = ConnectionState.Closed Then
            If cnn.ConnectionString = "" Then
                cnn.ConnectionString = _CadenaConexion
            End If
            cnn.Open()
        End If
        Return cnn
    End Function

    ''' <summary>
    ''' Cierra la conexion. Una conexion ya cerrada, nunca abierta o Nothing se deja pasar.
    ''' </summary>
    Public Sub Cerrar(ByRef cnn As SqlConnection)
        If cnn Is Nothing Then
            Exit Sub
        End If
        If cnn.State <> ConnectionState.Closed Then
            cnn.Close()
        End If
    End Sub

End Class
