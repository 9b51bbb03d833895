Namespace Contabilidad
''' <summary>
''' Importar el plan de cuentas de la empresa como modelo: cmdImportar copia cada cuenta del plan
''' (PlanesCuenta.Completo) al modelo elegido en ComboBox1 (sentPlanes.Planes.Insertar, tabla PLANES).
''' </summary>
Public Class Importador

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub Importador_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sentPlanesCuenta As New PlanesCuenta
        AsignarEventos(Me)
        Me.ComboBox1.DataSource = sentPlanesCuenta.ComBoBoxModelo()
        Me.ComboBox1.DisplayMember = "Table.DESMODELO"
        Me.ComboBox1.ValueMember = "Table.CODMODELO"
    End Sub
    Private Sub cmdImportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImportar.Click
        If Me.ComboBox1.SelectedValue Is Nothing Then
            Mensaje("Debe elegir un Modelo")
            Me.ComboBox1.Focus()
            Exit Sub
        End If
        Mensaje(Importar(CInt(Me.ComboBox1.SelectedValue)) & " cuentas importadas al modelo " & Me.ComboBox1.Text)
    End Sub
    ''' <summary>
    ''' Copia las cuentas del plan de la empresa al modelo y devuelve cuantas grabo. Una cuenta sin
    ''' descripcion de subcuenta se graba sin ella ("#LINEA").
    ''' </summary>
    Friend Function Importar(ByVal CodigoModelo As Integer) As Integer
        Dim sentPlanesCuenta As New PlanesCuenta
        Dim sentPlanes As New sentPlanes.Planes
        Dim dr As SqlClient.SqlDataReader = sentPlanesCuenta.Completo(EmpCodigo)
        Dim cantidad As Integer = 0
        Try
            While dr.Read
                Dim subcuenta As String = CStr(dr("DESSUBCUENTA")).Trim
                If subcuenta = "" Then subcuenta = "#LINEA"
                If sentPlanes.Insertar(CodigoModelo, Val(dr("NUMPLANCUENTA")), CStr(dr("DESPLANCUENTA")).Trim, Val(dr("ASENTABLE") & ""), _
                                       Val(dr("NIVELCUENTA") & ""), Val(dr("SUBCUENTA") & ""), UsuCodigo, subcuenta) > 0 Then
                    cantidad += 1
                End If
            End While
        Finally
            dr.Close()
        End Try
        Return cantidad
    End Function
    Private Sub cmdCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCerrar.Click
        Me.Close()
    End Sub
End Class
End Namespace
