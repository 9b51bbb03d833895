Namespace Contabilidad
''' <summary>
''' Rango de los libros de compras que el menu abre con su titulo: "Libro de Compras MIVA",
''' "Libro de Compras - Tipo de Gasto", "Control de Libro de Compras Multi Cuentas" y "Libro Mayor
''' Compendio". El titulo decide que campos se ven y que informe de TalnoTec arma cmdRango; el
''' informe se muestra en VerInformes.
''' </summary>
Public Class RangoLibroCompras

    Private talnoTec As New TalnoTec.Informes
    Dim Direccion As String
    ''' <summary>
    ''' Set in Load from MONEDA1 and MONEDA2; each report call passes Mon1 twice and then Mon2.
    ''' </summary>
    Dim Mon1, Mon2 As Integer

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Direccion = EsquemaInformes()
    End Sub

    ''' <summary>
    ''' ComboBox1 index 0 becomes Nulo 0 and ComboBox3 index 0 becomes Filtro 1; CheckBox3 is read
    ''' only by the MIVA book, and CheckBox2 only by the type-of-expense and control books.
    ''' </summary>
    Sub Texto()
        Me.ComboBox1.SelectedIndex = 0
        Me.ComboBox3.SelectedIndex = 0
        Me.CheckBox2.Checked = True
        Me.CheckBox3.Checked = True
        Me.CheckBox4.Checked = False
    End Sub
    Sub Limpiar()
        ' Hidden boxes are emptied too, so a field the title hides reaches the report as "" or,
        ' through Val, as 0.
        For Each caja As Control In New Control() {Me.Fecha1, Me.Fecha2, Me.TextBox3, Me.TextBox4, Me.TextBox5, Me.TextBox6, Me.TextBox7, Me.TextBox8, Me.TextBox9, Me.TextBox10}
            caja.Text = ""
        Next
    End Sub
    ''' <summary>
    ''' El libro MIVA pide solo fechas; el de tipo de gasto, libro y folio (en TextBox3 y TextBox4);
    ''' el control, los rangos de comprobante, compra y grabacion; el compendio, ademas, las cuentas.
    ''' </summary>
    Private Sub RangoLibroCompras_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Titles are matched as exact strings, so a title that matches none gets the MIVA layout
        ' here and the Case Else report in Informe.
        Dim rangos As Boolean = Me.Text = "Control de Libro de Compras Multi Cuentas" Or Me.Text = "Libro Mayor Compendio"
        For Each campo As Control In New Control() {Me.Label5, Me.Label6, Me.Label7, Me.Label8, Me.TextBox5, Me.TextBox6, Me.TextBox7, Me.TextBox8}
            campo.Visible = rangos
        Next
        For Each campo As Control In New Control() {Me.Label13, Me.Label14, Me.TextBox9, Me.TextBox10}
            ' The second = compares, so a box is visible only when the title is exactly the
            ' compendium's.
            campo.Visible = Me.Text = "Libro Mayor Compendio"
        Next
        ' The type-of-expense book keeps TextBox3 and TextBox4 but relabels them; the two range
        ' titles keep them with their designer labels; every other title hides them.
        If Me.Text = "Libro de Compras - Tipo de Gasto" Then
            Me.Label3.Text = "Libro"
            Me.Label4.Text = "Folio"
        ElseIf Not rangos Then
            For Each campo As Control In New Control() {Me.Label3, Me.Label4, Me.TextBox3, Me.TextBox4}
                campo.Visible = False
            Next
        End If
        ' Styling runs after the layout and touches every top-level control, visible or not.
        AsignarEventos(Me)
        Texto()
        Limpiar()
        CargarSucursal(Me.ComboDS, Me.ComboHS)
        CargarCentroDeCostos(Me.ComboDCC, Me.ComboHCC)
        Mon1 = CodigoMoneda(MONEDA1)
        Mon2 = CodigoMoneda(MONEDA2)
    End Sub
    Private Sub cmdRango_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRango.Click
        ' Only the dates are validated; the numeric and text ranges go to the report as typed.
        If Not FechasCorrectas(Me.Fecha1, Me.Fecha2) Then Exit Sub
        MostrarInforme(Informe())
    End Sub
    Friend Function Informe() As DataSet
        Dim Desde As String = Me.Fecha1.Text.Trim, Hasta As String = Me.Fecha2.Text.Trim
        Dim DCC As Long = Val(Me.ComboDCC.SelectedValue), HCC As Long = Val(Me.ComboHCC.SelectedValue)
        Dim DS As Long = Val(Me.ComboDS.SelectedValue), HS As Long = Val(Me.ComboHS.SelectedValue)
        ' Nulo is the 0-based ComboBox1 index and Filtro the 1-based ComboBox3 index: the third
        ' ComboBox3 item gives Filtro 3.
        Dim Nulo As Integer = Me.ComboBox1.SelectedIndex, Filtro As Integer = Me.ComboBox3.SelectedIndex + 1
        Select Case Me.Text
            Case "Libro de Compras - Tipo de Gasto"
                ' Here libro and folio go as trimmed strings, while the control and compendium
                ' calls pass TextBox3 and TextBox4 through Val, so "12a" becomes 12 and "" becomes
                ' 0.
                Return talnoTec.InfLibroCompra2MIVA(Direccion, EmpCodigo, EmpDescripcion, SucCodigo, SucDescripcion, Desde, Hasta, Nulo, _
                                                    Me.TextBox3.Text.Trim, Me.TextBox4.Text.Trim, Me.CheckBox2.Checked, Filtro, Me.CheckBox4.Checked, _
                                                    DCC, HCC, DS, HS, TAMANO4, CANDECIMALESIMPORTE, 1, Mon1, Mon1, Mon2)
            Case "Control de Libro de Compras Multi Cuentas"
                Return talnoTec.InfLibroCompraControlMCuenta(Direccion, EmpCodigo, EmpDescripcion, SucCodigo, SucDescripcion, Desde, Hasta, _
                                                             Val(Me.TextBox3.Text), Val(Me.TextBox4.Text), Val(Me.TextBox5.Text), Val(Me.TextBox6.Text), _
                                                             Me.TextBox7.Text.Trim, Me.TextBox8.Text.Trim, Nulo, Me.CheckBox2.Checked, Filtro, Me.CheckBox4.Checked, _
                                                             DCC, HCC, DS, HS, TAMANO4, CANDECIMALESIMPORTE, 0, Mon1, Mon1, Mon2)
            Case "Libro Mayor Compendio"
                ' Empty account bounds widen to "0" and "9" as strings, so a typed "1.1" with an
                ' empty upper box becomes "1.1" to "9".
                Dim CuentaDesde As String = Me.TextBox9.Text.Trim, CuentaHasta As String = Me.TextBox10.Text.Trim
                If CuentaDesde = "" Then CuentaDesde = "0"
                If CuentaHasta = "" Then CuentaHasta = "9"
                ' Unlike the other calls, the account bounds come between SucCodigo and
                ' SucDescripcion, and this report takes no check box and no CANDECIMALESIMPORTE.
                Return talnoTec.InfMayorCompendio(Direccion, EmpCodigo, EmpDescripcion, SucCodigo, CuentaDesde, CuentaHasta, SucDescripcion, Desde, Hasta, _
                                                  Val(Me.TextBox3.Text), Val(Me.TextBox4.Text), Val(Me.TextBox5.Text), Val(Me.TextBox6.Text), _
                                                  Me.TextBox7.Text.Trim, Me.TextBox8.Text.Trim, Nulo, DCC, HCC, DS, HS, TAMANO4, 0, Mon1, Mon1, Mon2)
            ' Reached by the MIVA title and by any title that no Case above matches.
            Case Else
                ' "Libro de Compras MIVA".
                Return talnoTec.InfLibroCompraMIVA(Direccion, EmpCodigo, EmpDescripcion, SucCodigo, SucDescripcion, Desde, Hasta, Nulo, _
                                                   Me.CheckBox3.Checked, Filtro, Me.CheckBox4.Checked, DCC, HCC, DS, HS, TAMANO4, _
                                                   CANDECIMALESIMPORTE, 0, 0, Mon1, Mon1, Mon2)
        End Select
    End Function
    Private Sub cmdCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCerrar.Click
        Me.Close()
    End Sub
End Class
End Namespace
