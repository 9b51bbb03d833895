Namespace Contabilidad
''' <summary>
''' Control de asientos: el criterio marcado en CheckedListBox1 (numero de asiento, fecha de asiento o
''' fecha de grabacion), el rango TextBox1..TextBox2 y, por numero, el periodo Fecha1..Fecha2. El menu
''' marca y elige el primer criterio y vacia las cajas antes de mostrarlo. cmdRango arma el informe
''' (TalnoTec.InfControlDeAsientos) y lo muestra en VerInformes.
''' </summary>
Public Class RangoControlDeAsientos

    Private talnoTec As New TalnoTec.Informes
    Dim Direccion As String
    Dim Mon1, Mon2 As Integer

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Direccion = EsquemaInformes()
    End Sub

    Private Sub RangoControlDeAsientos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AsignarEventos(Me)
        Me.Fecha1.Text = ""
        Me.Fecha2.Text = ""
        CargarSucursal(Me.ComboDS, Me.ComboHS)
        CargarCentroDeCostos(Me.ComboDCC, Me.ComboHCC)
        Mon1 = CodigoMoneda(MONEDA1)
        Mon2 = CodigoMoneda(MONEDA2)
    End Sub
    ''' <summary>Un solo criterio queda marcado: el que se acaba de marcar.</summary>
    Private Sub CheckedListBox1_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles CheckedListBox1.ItemCheck
        If e.NewValue = CheckState.Checked Then
            For i As Integer = 0 To Me.CheckedListBox1.Items.Count - 1
                If i <> e.Index Then Me.CheckedListBox1.SetItemChecked(i, False)
            Next
        End If
    End Sub
    ''' <summary>Criterio elegido: 1 numero de asiento, 2 fecha de asiento, 3 fecha de grabacion.</summary>
    Friend Function Criterio() As Short
        If Me.CheckedListBox1.CheckedIndices.Count > 0 Then Return CShort(Me.CheckedListBox1.CheckedIndices(0) + 1)
        Return CShort(Me.CheckedListBox1.SelectedIndex + 1)
    End Function
    Private Sub cmdRango_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRango.Click
        If Criterio() < 1 Then
            Mensaje("Debe marcar un criterio")
            Exit Sub
        End If
        If Criterio() = 1 Then
            If Me.TextBox1.Text.Trim = "" Or Me.TextBox2.Text.Trim = "" Then
                Mensaje("Debe ingresar el rango de asientos")
                Me.TextBox1.Focus()
                Exit Sub
            End If
            If Not FechasCorrectas(Me.Fecha1, Me.Fecha2) Then Exit Sub
        ElseIf Not FechasCorrectas(Me.TextBox1, Me.TextBox2) Then
            Exit Sub
        End If
        MostrarInforme(Informe())
    End Sub
    Friend Function Informe() As DataSet
        Return talnoTec.InfControlDeAsientos(Direccion, EmpCodigo, EmpDescripcion, SucCodigo, SucDescripcion, Criterio(), _
                                             Me.TextBox1.Text.Trim, Me.TextBox2.Text.Trim, _
                                             Me.ComboDCC.SelectedValue, Me.ComboHCC.SelectedValue, Me.ComboDS.SelectedValue, Me.ComboHS.SelectedValue, _
                                             TAMANO4, Me.Fecha1.Text.Trim, Me.Fecha2.Text.Trim, 0, Mon1, Mon1, Mon2, 0)
    End Function
    Private Sub cmdCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCerrar.Click
        Me.Close()
    End Sub
End Class
End Namespace
