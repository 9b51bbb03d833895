Namespace Contabilidad
''' <summary>
''' Rango del libro diario por numero de asiento, fecha de asiento o fecha de grabacion (ComboBox1),
''' con centro de costo y sucursal. cmdRango arma el diario (TalnoTec.InfLibroDiario) y lo muestra
''' en VerInformes.
''' </summary>
Public Class RangoLibroDiario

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
        Me.CheckBox3.Checked = True
    End Sub
    Sub Limpiar()
        Me.Fecha1.Text = ""
        Me.Fecha2.Text = ""
        Me.TextBox3.Text = ""
        Me.TextBox4.Text = ""
    End Sub
    Private Sub RangoLibroDiario_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AsignarEventos(Me)
        Texto()
        Limpiar()
        CargarSucursal(Me.ComboDS, Me.ComboHS)
        CargarCentroDeCostos(Me.ComboDCC, Me.ComboHCC)
        Mon1 = CodigoMoneda(MONEDA1)
        Mon2 = CodigoMoneda(MONEDA2)
    End Sub
    Private Sub cmdRango_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRango.Click
        If Me.ComboBox1.SelectedIndex = 0 Then
            ' Por numero de asiento los numeros van en Desde/Hasta y las fechas acotan el periodo.
            If Me.TextBox3.Text.Trim = "" Or Me.TextBox4.Text.Trim = "" Then
                Mensaje("Debe ingresar el rango de asientos")
                Me.TextBox3.Focus()
                Exit Sub
            End If
            If Not FechasCorrectas(Me.Fecha1, Me.Fecha2) Then Exit Sub
        ElseIf Not FechasCorrectas(Me.TextBox3, Me.TextBox4) Then
            Exit Sub
        End If
        MostrarInforme(Informe())
    End Sub
    ''' <summary>
    ''' Criterio 1: asientos TextBox3..TextBox4 entre Fecha1 y Fecha2. Criterio 2 y 3: TextBox3 y
    ''' TextBox4 son las fechas de asiento o de grabacion.
    ''' </summary>
    Friend Function Informe() As DataSet
        Dim Criterio As Short = CShort(Me.ComboBox1.SelectedIndex + 1)
        Dim DesdeFecha As String = Me.Fecha1.Text.Trim, HastaFecha As String = Me.Fecha2.Text.Trim
        If Criterio = 3 Then
            DesdeFecha = Me.TextBox3.Text.Trim
            HastaFecha = Me.TextBox4.Text.Trim
        End If
        Return talnoTec.InfLibroDiario(False, "1", Direccion, EmpCodigo, EmpDescripcion, SucCodigo, SucDescripcion, Criterio, _
                                       Me.TextBox3.Text.Trim, Me.TextBox4.Text.Trim, _
                                       Me.ComboDCC.SelectedValue, Me.ComboHCC.SelectedValue, Me.ComboDS.SelectedValue, Me.ComboHS.SelectedValue, _
                                       TAMANO4, DesdeFecha, HastaFecha, Me.CheckBox3.Checked, 0, Mon1, Mon1, Mon2, 0)
    End Function
    Private Sub cmdCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCerrar.Click
        Me.Close()
    End Sub
End Class
End Namespace
