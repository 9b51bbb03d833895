Namespace Contabilidad
''' <summary>
''' Balances: el tipo elegido en ComboBox1 (sumas y saldos, impositivo, general, estado de resultados
''' o libro inventario) entre Fecha1 y Fecha2, niveles de cuenta desde y hasta, cuenta de resultado,
''' centro de costo y sucursal. cmdRango arma el balance con el informe de TalnoTec de ese tipo y lo
''' muestra en VerInformes.
''' </summary>
Public Class RangoBalances

    Private talnoTec As New TalnoTec.Informes
    Dim Direccion As String
    ''' <summary>
    ''' Currency codes looked up in Load from MONEDA1 and MONEDA2; every report call passes Mon1
    ''' twice and then Mon2, so Informe must not run before Load.
    ''' </summary>
    Dim Mon1, Mon2 As Integer

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Computed once when the form is built, and passed as the first report argument, or the
        ' second for the inventory book.
        Direccion = EsquemaInformes()
    End Sub

    ''' <summary>
    ''' ComboBox1 index 0 falls into the Case Else of Informe, so the form opens on the
    ''' sums-and-balances report.
    ''' </summary>
    Sub Texto()
        Me.ComboBox1.SelectedIndex = 0
        Me.CheckBox3.Checked = True
    End Sub
    ''' <summary>
    ''' Levels 1 to 5 are the default range sent as DesdeNivel and HastaNivel to the situation,
    ''' results and inventory reports; TextBox5 starts empty, so types 2 and 4 stop at cmdRango
    ''' until an account is typed.
    ''' </summary>
    Sub Limpiar()
        Me.Fecha1.Text = ""
        Me.Fecha2.Text = ""
        Me.TextBox3.Text = "1"
        Me.TextBox4.Text = "5"
        Me.TextBox5.Text = ""
    End Sub
    Private Sub RangoBalances_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AsignarEventos(Me)
        Texto()
        Limpiar()
        CargarSucursal(Me.ComboDS, Me.ComboHS)
        CargarCentroDeCostos(Me.ComboDCC, Me.ComboHCC)
        Mon1 = CodigoMoneda(MONEDA1)
        Mon2 = CodigoMoneda(MONEDA2)
    End Sub
    Private Sub cmdRango_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRango.Click
        ' Checks run in order: dates for every type, then, for types 2 and 4, that an account is
        ' typed, then that it exists.
        If Not FechasCorrectas(Me.Fecha1, Me.Fecha2) Then Exit Sub
        If (Me.ComboBox1.SelectedIndex = 2 Or Me.ComboBox1.SelectedIndex = 4) And Me.TextBox5.Text.Trim = "" Then
            Mensaje("Debe ingresar la Cuenta de Resultado")
            Me.TextBox5.Focus()
            Exit Sub
        End If
        ' A number that is not in the plan makes CuentaResultado 0, and Val turns any non-numeric
        ' result into 0 too, so both cases stop here.
        If (Me.ComboBox1.SelectedIndex = 2 Or Me.ComboBox1.SelectedIndex = 4) And Val(CuentaResultado()) = 0 Then
            Mensaje("La cuenta contable no existe, Verifique!!!")
            Me.TextBox5.Focus()
            Exit Sub
        End If
        MostrarInforme(Informe())
    End Sub
    ''' <summary>Codigo (CODPLANCUENTA) de la cuenta de numero TextBox5, que los balances piden; 0 si no existe.</summary>
    Private Function CuentaResultado() As Object
        ' Looks up the trimmed TextBox5 as NUMPLANCUENTA in PLANCUENTAS, passing EmpCodigo; for
        ' types 2 and 4 it runs twice per click, once in the check and once in Informe, where CStr
        ' turns the code into a string argument.
        Return funcion.Validar_Tabla("CODPLANCUENTA", "PLANCUENTAS", "NUMPLANCUENTA", Me.TextBox5.Text.Trim, EmpCodigo)
    End Function
    Friend Function Informe() As DataSet
        Dim Desde As String = Me.Fecha1.Text.Trim, Hasta As String = Me.Fecha2.Text.Trim
        Dim DCC As Long = Val(Me.ComboDCC.SelectedValue), HCC As Long = Val(Me.ComboHCC.SelectedValue)
        Dim DS As Long = Val(Me.ComboDS.SelectedValue), HS As Long = Val(Me.ComboHS.SelectedValue)
        Dim DesdeNivel As String = Me.TextBox3.Text.Trim, HastaNivel As String = Me.TextBox4.Text.Trim
        ' Only the results statement uses these: Ejercicio gets Desde and the two empty strings
        ' before that call, and the other types leave them empty.
        Dim Inicio As String = "", Fin As String = ""
        Select Case Me.ComboBox1.SelectedIndex
            ' The account-group constants go in a different order in each call (PATRIMONIO comes
            ' third here and sixth in the others), so match any change to the parameter list of
            ' the method being called.
            Case 1
                Return talnoTec.InfBalanceImpositivo(Direccion, EmpCodigo, EmpDescripcion, SucCodigo, SucDescripcion, Desde, Hasta, _
                                                     ACTIVO, PASIVO, PATRIMONIO, INGRESOS, EGRESOS, RESULTADOS, FUTURO1, FUTURO2, _
                                                     DCC, HCC, DS, HS, TAMANO4, 1, Mon1, Mon1, Mon2, 0)
            Case 2
                Return talnoTec.InfBalandeDeSituacion(Direccion, EmpCodigo, EmpDescripcion, SucCodigo, SucDescripcion, Desde, Hasta, _
                                                      ACTIVO, PASIVO, INGRESOS, EGRESOS, RESULTADOS, PATRIMONIO, FUTURO1, FUTURO2, DesdeNivel, HastaNivel, _
                                                      DCC, HCC, DS, HS, TAMANO4, CStr(CuentaResultado()), 1, Mon1, Mon1, Mon2, 0)
            Case 3
                Ejercicio(Desde, Inicio, Fin)
                Return talnoTec.InfEstadoDeResultados(Direccion, EmpCodigo, EmpDescripcion, SucCodigo, SucDescripcion, Desde, Hasta, _
                                                      ACTIVO, PASIVO, INGRESOS, EGRESOS, RESULTADOS, PATRIMONIO, FUTURO1, FUTURO2, Inicio, Fin, _
                                                      DesdeNivel, HastaNivel, DCC, HCC, DS, HS, TAMANO4)
            Case 4
                Return talnoTec.InfLibroInventario(False, Direccion, EmpCodigo, EmpDescripcion, SucCodigo, SucDescripcion, Desde, Hasta, _
                                                   ACTIVO, PASIVO, INGRESOS, EGRESOS, RESULTADOS, PATRIMONIO, FUTURO1, FUTURO2, DesdeNivel, HastaNivel, _
                                                   DCC, HCC, DS, HS, TAMANO4, CStr(CuentaResultado()), "1", 0, Mon1, Mon1, Mon2, 0)
            ' Index 0, and any unlisted index such as -1 with nothing selected, builds the
            ' sums-and-balances report, which takes no level range.
            Case Else
                Return talnoTec.InfBalanceSumasSaldo(Direccion, EmpCodigo, EmpDescripcion, SucCodigo, SucDescripcion, Desde, Hasta, _
                                                     ACTIVO, PASIVO, INGRESOS, EGRESOS, RESULTADOS, PATRIMONIO, _
                                                     DCC, HCC, DS, HS, TAMANO4, 0, Mon1, Mon1, Mon2, 0)
        End Select
    End Function
    Private Sub cmdCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCerrar.Click
        Me.Close()
    End Sub
End Class
End Namespace
