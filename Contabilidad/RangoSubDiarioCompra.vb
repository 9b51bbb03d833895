Namespace Contabilidad
''' <summary>
''' Subdiario de compras (TalnoTec.InfSubDiarioCompraMIMC) ("Rango SubDiario Compra Multicuenta"): por numero, fecha de comprobante, fecha de grabacion o proveedor
''' (ComboBox2), anulados o no (ComboBox1), orden (ComboBox3), centro de costo y sucursal. cmdRango
''' arma el subdiario y lo muestra en VerInformes.
''' </summary>
Public Class RangoSubDiarioCompra

    Private talnoTec As New TalnoTec.Informes
    Dim Direccion As String
    Dim Mon1, Mon2 As Integer

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Direccion = EsquemaInformes()
    End Sub

    Sub Texto()
        Me.ComboBox1.SelectedIndex = 0
        Me.ComboBox2.SelectedIndex = 1
        Me.ComboBox3.SelectedIndex = 0
    End Sub
    Sub Limpiar()
        For Each caja As Control In New Control() {Me.Fecha1, Me.Fecha2, Me.TextBox3, Me.TextBox4, Me.TextBox5, Me.TextBox6, Me.TextBox7}
            caja.Text = ""
        Next
    End Sub
    Private Sub RangoSubDiarioCompra_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AsignarEventos(Me)
        Texto()
        Limpiar()
        CargarSucursal(Me.ComboDS, Me.ComboHS)
        CargarCentroDeCostos(Me.ComboDCC, Me.ComboHCC)
        Mon1 = CodigoMoneda(MONEDA1)
        Mon2 = CodigoMoneda(MONEDA2)
    End Sub
    ''' <summary>
    ''' Por fecha de grabacion bastan TextBox5 y TextBox6; los demas criterios acotan por la fecha de
    ''' comprobante, el primero ademas por numero y el ultimo por proveedor.
    ''' </summary>
    Private Sub cmdRango_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRango.Click
        If Me.ComboBox2.SelectedIndex = 2 Then
            If Not FechasCorrectas(Me.TextBox5, Me.TextBox6) Then Exit Sub
        ElseIf Not FechasCorrectas(Me.Fecha1, Me.Fecha2) Then
            Exit Sub
        End If
        If Me.ComboBox2.SelectedIndex = 3 And Val(Codigo()) = 0 Then
            Mensaje("El Código no existe...Verifique!!!")
            Me.TextBox7.Focus()
            Exit Sub
        End If
        MostrarInforme(Informe())
    End Sub
    ''' <summary>Codigo (CODPROVEEDOR) del proveedor de numero TextBox7; 0 si no existe.</summary>
    Private Function Codigo() As Object
        If Me.TextBox7.Text.Trim = "" Then Return 0
        Return funcion.Validar_Tabla("CODPROVEEDOR", "PROVEEDOR", "NUMPROVEEDOR", Me.TextBox7.Text.Trim, EmpCodigo)
    End Function
    Friend Function Informe() As DataSet
        Return talnoTec.InfSubDiarioCompraMIMC(Direccion, EmpCodigo, EmpDescripcion, SucCodigo, SucDescripcion, CShort(Me.ComboBox2.SelectedIndex + 1), _
                                           Val(Me.TextBox3.Text), Val(Me.TextBox4.Text), Me.TextBox5.Text.Trim, Me.TextBox6.Text.Trim, _
                                           Me.Fecha1.Text.Trim, Me.Fecha2.Text.Trim, Val(Codigo()), Me.ComboBox1.SelectedIndex, Me.ComboBox3.SelectedIndex, 1, False, _
                                           Me.ComboDCC.SelectedValue, Me.ComboHCC.SelectedValue, Me.ComboDS.SelectedValue, Me.ComboHS.SelectedValue, _
                                           TAMANO4, 0, Mon1, Mon1, Mon2, 0)
    End Function
    Private Sub cmdCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCerrar.Click
        Me.Close()
    End Sub
End Class
End Namespace
