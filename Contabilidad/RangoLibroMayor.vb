Namespace Contabilidad
''' <summary>
''' Rango del libro mayor: fechas, cuentas desde y hasta, orden de los movimientos, saldo anterior,
''' centro de costo y sucursal. cmdMostrar arma el mayor (TalnoTec.InfLibroMayor) dentro del
''' ejercicio de la empresa y lo muestra en VerInformes.
''' </summary>
Public Class RangoLibroMayor

    Private talnoTec As New TalnoTec.Informes
    Dim Direccion As String
    ''' <summary>Codigos de las monedas MONEDA1 y MONEDA2.</summary>
    Dim Mon1, Mon2 As Integer

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Direccion = EsquemaInformes()
    End Sub

    Sub Texto()
        Me.ComboBox1.SelectedIndex = 0
        Me.CheckBox1.Checked = True
        Me.CheckBox2.Checked = False
        Me.CheckBox3.Checked = True
    End Sub
    Sub Limpiar()
        Me.Fecha1.Text = ""
        Me.Fecha2.Text = ""
        Me.TextBox3.Text = ""
        Me.TextBox4.Text = ""
    End Sub
    Private Sub RangoLibroMayor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AsignarEventos(Me)
        Texto()
        Limpiar()
        CargarSucursal(Me.ComboDS, Me.ComboHS)
        CargarCentroDeCostos(Me.ComboDCC, Me.ComboHCC)
        Mon1 = CodigoMoneda(MONEDA1)
        Mon2 = CodigoMoneda(MONEDA2)
    End Sub
    Private Sub cmdMostrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMostrar.Click
        If Not FechasCorrectas(Me.Fecha1, Me.Fecha2) Then Exit Sub
        MostrarInforme(Informe())
    End Sub
    ''' <summary>
    ''' Sin cuenta desde se parte de la primera ("0"); sin cuenta hasta se llega a la ultima ("9").
    ''' CheckBox1 suma el saldo anterior a la fecha desde (arrastre 0).
    ''' </summary>
    Friend Function Informe() As DataSet
        Dim Inicio As String = "", Fin As String = ""
        Dim CuentaDesde As String = Me.TextBox3.Text.Trim, CuentaHasta As String = Me.TextBox4.Text.Trim
        If CuentaDesde = "" Then CuentaDesde = "0"
        If CuentaHasta = "" Then CuentaHasta = "9"
        Ejercicio(Me.Fecha1.Text.Trim, Inicio, Fin)
        Return talnoTec.InfLibroMayor(False, "1", Direccion, EmpCodigo, EmpDescripcion, SucCodigo, SucDescripcion, Me.Fecha1.Text.Trim, Me.Fecha2.Text.Trim, _
                                      ACTIVO, PASIVO, INGRESOS, EGRESOS, RESULTADOS, PATRIMONIO, FUTURO1, FUTURO2, CuentaDesde, CuentaHasta, Inicio, Fin, _
                                      Me.ComboDCC.SelectedValue, Me.ComboHCC.SelectedValue, Me.ComboDS.SelectedValue, Me.ComboHS.SelectedValue, _
                                      TAMANO4, Me.ComboBox1.SelectedIndex, IIf(Me.CheckBox1.Checked, 0, 1), True, True, Me.CheckBox3.Checked, _
                                      0, Mon1, Mon1, Mon2, 0, Me.CheckBox2.Checked)
    End Function
    Private Sub cmdCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCerrar.Click
        Me.Close()
    End Sub
End Class
End Namespace
