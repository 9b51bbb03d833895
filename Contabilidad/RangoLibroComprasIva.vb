Namespace Contabilidad
''' <summary>
''' Libro de compras IVA ("Libro de Compras"): compras del periodo Fecha1..Fecha2, con las devoluciones
''' de ventas del mismo periodo, por comprobante, centro de costo y sucursal. cmdRango arma el libro
''' (TalnoTec.InfRangoLibroComprasIvaConDevolucionVentas) y lo muestra en VerInformes.
''' </summary>
Public Class RangoLibroComprasIva

    Private talnoTec As New TalnoTec.Informes
    Dim Direccion As String
    Dim Mon1 As Integer

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Direccion = EsquemaInformes()
    End Sub

    Sub Limpiar()
        Me.Fecha1.Text = ""
        Me.Fecha2.Text = ""
        Me.TextBox3.Text = ""
        Me.TextBox4.Text = ""
    End Sub
    Private Sub RangoLibroComprasIva_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AsignarEventos(Me)
        Limpiar()
        CargarSucursal(Me.ComboDS, Me.ComboHS)
        CargarCentroDeCostos(Me.ComboDCC, Me.ComboHCC)
        Mon1 = CodigoMoneda(MONEDA1)
    End Sub
    Private Sub cmdRango_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRango.Click
        If Not FechasCorrectas(Me.Fecha1, Me.Fecha2) Then Exit Sub
        MostrarInforme(Informe())
    End Sub
    ''' <summary>
    ''' El informe recibe sus filtros como condiciones SQL: las fechas van como 'yyyyMMdd' (ya
    ''' validadas), los comprobantes con las comillas dobladas, los codigos como numeros.
    ''' </summary>
    Friend Function Condiciones(ByVal Fecha As String, ByVal Sucursal As String, ByVal Comprobante As String, ByVal Centro As String) As String
        Dim texto As String = " AND " & Fecha & " >= '" & Format(CDate(Me.Fecha1.Text), "yyyyMMdd") & "'" & _
                              " AND " & Fecha & " < '" & Format(DateAdd(DateInterval.Day, 1, CDate(Me.Fecha2.Text)), "yyyyMMdd") & "'"
        If Comprobante <> "" And Me.TextBox3.Text.Trim <> "" Then texto &= " AND " & Comprobante & " >= '" & Me.TextBox3.Text.Trim.Replace("'", "''") & "'"
        If Comprobante <> "" And Me.TextBox4.Text.Trim <> "" Then texto &= " AND " & Comprobante & " <= '" & Me.TextBox4.Text.Trim.Replace("'", "''") & "'"
        If Centro <> "" And Val(Me.ComboDCC.SelectedValue) <> 0 And Val(Me.ComboHCC.SelectedValue) <> 0 Then
            texto &= " AND " & Centro & " BETWEEN " & Val(Me.ComboDCC.SelectedValue) & " AND " & Val(Me.ComboHCC.SelectedValue)
        End If
        If Val(Me.ComboDS.SelectedValue) <> 0 And Val(Me.ComboHS.SelectedValue) <> 0 Then
            texto &= " AND " & Sucursal & " BETWEEN " & Val(Me.ComboDS.SelectedValue) & " AND " & Val(Me.ComboHS.SelectedValue)
        End If
        Return texto
    End Function
    Friend Function Informe() As DataSet
        Dim ruc As String = funcion.Descripcion_Tabla("RUCCONTRIBUYENTE", "EMPRESA", "CODEMPRESA", EmpCodigo, EmpCodigo)
        Return talnoTec.InfRangoLibroComprasIvaConDevolucionVentas(False, "1", Direccion, EmpCodigo, EmpDescripcion, ruc, _
                                                                   Condiciones("COM.FECCOMPROBANTE", "COM.CODSUCURSAL", "COM.NUMCOMPROBANTE", "COM.CODCENTRO"), _
                                                                   Condiciones("DV.FECHADEVOLUCION", "DV.CODSUCURSAL", "", ""), _
                                                                   CANDECIMALESIMPORTE, Mon1, 1)
    End Function
    Private Sub cmdCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCerrar.Click
        Me.Close()
    End Sub
End Class
End Namespace
